' Copies video and picture files from a removable camera disk into dated folders under configured
' destinations, and can erase the camera afterwards. Settings are read from a per-user registry
' key into form fields. When that key is missing, defaults are written through the options dialog.
' The copy button runs ScanCamera twice over the selected drive: once only counting matches to
' size the progress bar, then again calling copyfile for each match. copyfile asks CreateDirectory
' for the day's folder, which also sets the process working directory that later relative file
' names rely on.
Imports Microsoft.Win32
Imports System.IO

Public Class frmMain
    Private VideoLocation As String
    Private PictureLocation As String
    Private VideoFolderFormat As String
    Private PictureFolderFormat As String
    Private VideoExtension As String
    Private PictureExtension As String
    ''' <summary>
    ''' When True, copied .MOD files get .MPG appended to their names after copying.
    ''' </summary>
    Private RenameMODFile As Boolean
    ''' <summary>
    ''' Drive root name taken from the disk list item key; set by the list selection handler and
    ''' used as the scan and erase root.
    ''' </summary>
    Private CameraRoot As String
    ''' <summary>
    ''' Matching files counted by ScanCamera; reset before each pass, so after a copy it holds the
    ''' second pass's count.
    ''' </summary>
    Private TotalFound As Integer
    ''' <summary>
    ''' Incremented only when the copied file is confirmed to exist at its destination; compared
    ''' with TotalFound to decide success.
    ''' </summary>
    Private TotalCopied As Integer
    Private Const TypeVideo = 1
    Private Const TypePicture = 2
    ''' <summary>
    ''' Passed as ScanCamera's ScanOnly argument: JustScan only counts matches, CopyFiles counts and
    ''' copies.
    ''' </summary>
    Const JustScan = True
    Const CopyFiles = False


    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        'set the form modal
        dlgOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reloads settings every time the form regains focus, so changes saved in the options dialog
    ''' show up once it closes. This also covers the first run, where Load only creates the defaults
    ''' and this later activation reads them.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        GetParameters()
    End Sub

    ''' <summary>
    ''' Lists only removable drives. A drive with no media still appears, labelled as empty, and is
    ''' rejected later by the ready check in the copy handler.
    ''' </summary>
    Private Sub getDrives()
        For Each USBdrive As System.IO.DriveInfo In My.Computer.FileSystem.Drives
            If (USBdrive.DriveType = IO.DriveType.Removable) Then
                Dim diskLabel
                If USBdrive.IsReady Then
                    diskLabel = " (" & USBdrive.VolumeLabel & ")"
                Else
                    diskLabel = " (no disk present)"
                End If
                ' The drive name is the item key, which the selection handler reads back through
                ' the item's Name.
                lvDiskList.Items.Add(USBdrive.Name, USBdrive.Name & diskLabel, 1)
            End If

        Next
    End Sub
   
    Private Sub lvDiskList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDiskList.SelectedIndexChanged
        ' With several items selected, the last one in the loop wins.
        For Each s As ListViewItem In lvDiskList.SelectedItems
            CameraRoot = s.name
        Next
        btnCopyFiles.Enabled = lvDiskList.SelectedItems.Count <> 0
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getDrives()
        GetParameters()
        btnCopyFiles.Enabled = lvDiskList.SelectedItems.Count <> 0
    End Sub

    ''' <summary>
    ''' Creates the settings key with default values when it is absent, using a throwaway options
    ''' dialog instance only for its default and save routines.
    ''' </summary>
    Private Sub SetupRegistry()
        Dim OptionsForm As New dlgOptions
        Dim AppKeyPath As String = "Software\Seltara\Digital Camera File Copy"
        Dim AppKey As RegistryKey = Registry.CurrentUser.OpenSubKey(AppKeyPath)

        If (AppKey Is Nothing) Then
            OptionsForm.SetDefaults(False)
            OptionsForm.WriteToRegistry()
        End If
        OptionsForm = Nothing
    End Sub

    ''' <summary>
    ''' Opens the same key path under the current user as SetupRegistry. When the key is missing,
    ''' defaults are written but the fields stay unset until the next call.
    ''' </summary>
    Private Sub GetParameters()
        Dim AppKeyPath As String
        AppKeyPath = "Software\Seltara\Digital Camera File Copy"

        Dim AppKey As RegistryKey = Registry.CurrentUser.OpenSubKey(AppKeyPath)
        If (AppKey Is Nothing) Then
            SetupRegistry()
        Else

            VideoLocation = AppKey.GetValue("VideoLocation")
            PictureLocation = AppKey.GetValue("PictureLocation")
            VideoExtension = AppKey.GetValue("VideoExtension")
            PictureExtension = AppKey.GetValue("PictureExtension")
            VideoFolderFormat = AppKey.GetValue("VideoFolderFormat")
            PictureFolderFormat = AppKey.GetValue("PictureFolderFormat")
            ' Registry values are converted implicitly to the field types; RenameMODFile relies on
            ' the stored value converting to Boolean.
            RenameMODFile = AppKey.GetValue("RenameMODFile")
            AppKey.Close()
            ' Shows the loaded settings read-only so the user can check destinations before
            ' copying.
            rtbSettings.Text = "Video folder location:" & vbCrLf & vbTab & VideoLocation & _
            vbCrLf & "Video folder name format:" & vbCrLf & vbTab & VideoFolderFormat & vbCrLf & _
            "Video file extensions:" & vbCrLf & vbTab & VideoExtension & vbCrLf & _
            "Picture folder location:" & vbCrLf & vbTab & PictureLocation & _
            vbCrLf & "Picture folder name format:" & vbCrLf & vbTab & PictureFolderFormat & vbCrLf & _
            "Picture file extensions:" & vbCrLf & vbTab & PictureExtension & _
            vbCrLf & "Rename .MOD files to .MPG:" & vbCrLf & vbTab & CStr(RenameMODFile) & vbCrLf

        End If
    End Sub

    ''' <summary>
    ''' Returns the full path of today's destination folder for the given type, creating it if
    ''' needed. Any unrecognised format falls back to year, month, day, giving eight digits with no
    ''' separators.
    ''' </summary>
    Private Function CreateDirectory(ByVal FolderType As Integer)
        Dim dtmToday As DateTime = DateTime.Now()
        Dim FolderFormat As String
        Dim RootLocation As String
        Dim FolderName As String

        If FolderType = TypeVideo Then
            FolderFormat = VideoFolderFormat
            RootLocation = VideoLocation
        Else
            FolderFormat = PictureFolderFormat
            RootLocation = PictureLocation
        End If

        Select Case FolderFormat
            Case "MMDDYYYY"
                FolderName = Format(dtmToday, "MM") & Format(dtmToday, "dd") & Format(dtmToday, "yyyy")
            Case "MMYYYY"
                FolderName = Format(dtmToday, "MM") & Format(dtmToday, "yyyy")
            Case "YYYYMMDD"
                FolderName = Format(dtmToday, "yyyy") & Format(dtmToday, "MM") & Format(dtmToday, "dd")
            Case "YYYYMM"
                FolderName = Format(dtmToday, "yyyy") & Format(dtmToday, "MM")
            Case Else
                FolderName = Format(dtmToday, "yyyy") & Format(dtmToday, "MM") & Format(dtmToday, "dd")
        End Select
        dtmToday = Nothing

        ' A failure to create the folder ends the process, since no file could be copied without
        ' it.
        If Not Directory.Exists(RootLocation & "\" & FolderName) Then
            Try
                Directory.CreateDirectory(RootLocation & "\" & FolderName)
            Catch ex As Exception
                MsgBox("An error occured while trying to create " & RootLocation & "\" & FolderName & "." & vbCrLf & "Program will will not continue." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Environment.Exit(0)
            End Try
        End If

        ' Changing the working directory is a side effect copyfile depends on: its renamed
        ' candidates are bare file names resolved against this folder.
        Directory.SetCurrentDirectory(RootLocation & "\" & FolderName)
        CreateDirectory = Directory.GetCurrentDirectory()

    End Function

    ''' <summary>
    ''' Checks that a ready drive is selected, counts files in a first pass to set the progress bar
    ''' maximum, then copies in a second pass and reports the totals.
    ''' </summary>
    Private Sub btnCopyFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyFiles.Click
        If lvDiskList.SelectedItems.Count = 0 Then
            MsgBox("Please select a camera disk first.", MsgBoxStyle.Critical, "No camera disk is selected")
            Exit Sub
        End If
        If Not (My.Computer.FileSystem.GetDriveInfo(CameraRoot).IsReady) Then
            MsgBox("The selected drive " & CameraRoot & " is not ready.", MsgBoxStyle.Critical, "Drive is not ready")
            Exit Sub
        End If

        TotalFound = 0
        TotalCopied = 0
        pbStatus.Value = 0

        lblStatus.Visible = True
        lblStatus.Text = "Scanning the camera..."
        Me.Refresh()

        ' Counting pass: nothing is copied, and TotalFound becomes the number of matching video
        ' plus picture files.
        ScanCamera(TypeVideo, CameraRoot, JustScan)
        ScanCamera(TypePicture, CameraRoot, JustScan)

        lblStatus.Text = CStr(TotalFound) & " files found on the camera. Preparing to copy..."
        Me.Refresh()
        pbStatus.Show()
        pbStatus.Refresh()
        pbStatus.Maximum = TotalFound
        lblStatus.Text = "Copying files..."
        lblStatus.Refresh()


        ' Reset so the copy pass recounts from zero and the final comparison uses counts from the
        ' same pass.
        TotalFound = 0
        ScanCamera(TypeVideo, CameraRoot, CopyFiles)
        pbStatus.Refresh()
        ScanCamera(TypePicture, CameraRoot, CopyFiles)

        lblStatus.Text = "Copying completed. " & CStr(TotalFound) & " files found and " & CStr(TotalCopied) & " files copied."
        lblStatus.Refresh()


        ' Erasing is offered only when the box is checked and every found file was confirmed
        ' copied; otherwise the camera is left untouched.
        If cbFormat.Checked = True Then
            If TotalCopied = TotalFound Then
                Dim ans As MsgBoxResult
                ans = MsgBox("Copying completed successfully. " & CStr(TotalFound) & " files found and " & CStr(TotalCopied) & " files copied." & vbCrLf & "Do you want to delete files from the camera?", MsgBoxStyle.YesNo, "File copy was successful!")
                If ans = MsgBoxResult.Yes Then
                    EraseCamera(CameraRoot)
                    MsgBox("All files have been erased from the camera.", MsgBoxStyle.Information, "Erase Successful")

                End If
            Else
                MsgBox("File copy was NOT successful. " & CStr(TotalFound) & " files found and " & CStr(TotalCopied) & " files copied." & vbCrLf & "Files will not be erased from the camera.", MsgBoxStyle.Critical, "File copy was NOT successful!")
            End If
        Else
            If TotalCopied = TotalFound Then
                MsgBox("Copying completed successfully. " & CStr(TotalFound) & " files found and " & CStr(TotalCopied) & " files copied.", MsgBoxStyle.Information, "File copy was successful!")
            Else
                MsgBox("File copy was NOT successful. " & CStr(TotalFound) & " files found and " & CStr(TotalCopied) & " files copied.", MsgBoxStyle.Critical, "File copy was NOT successful!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Walks a folder tree depth first, handling subfolders before the files of the current folder.
    ''' It counts or copies files whose extension is in the configured list for the type.
    ''' </summary>
    Private Sub ScanCamera(ByVal FileType As String, ByVal CurrentRoot As String, ByVal ScanOnly As Boolean)
        Dim FileExtension As String
        Dim currentDirectory As DirectoryInfo = New DirectoryInfo(CurrentRoot)
        ' Errors such as unreadable folders are skipped and scanning continues with the next
        ' statement.
        On Error Resume Next

        ' =======================================================
        'Scan each folder.  For each sub folder
        '  find if there is an expected file.
        '  and if found, copy the file to the expected folder.
        For Each folder As DirectoryInfo In currentDirectory.GetDirectories()
            ScanCamera(FileType, folder.FullName, ScanOnly)
        Next

        ' =======================================================
        'for each expected file in this root folder, copy to destination

        If FileType = TypeVideo Then
            FileExtension = VideoExtension
        Else
            FileExtension = PictureExtension
        End If

        Dim fiArr As FileInfo() = currentDirectory.GetFiles()
        Dim fri
        For Each fri In fiArr
            ' The extension is upper-cased and looked up as a substring of the configured list, so
            ' the list must hold upper-case entries. For example, with a list ".MOD.MPG", a file
            ' ending .mpg gives ".MPG", which is found at position 5 and counts.
            If Path.HasExtension(fri.fullname) And _
            InStr(FileExtension, UCase(Path.GetExtension(fri.fullname))) > 0 Then
                TotalFound += 1
                If ScanOnly <> True Then
                    copyfile(FileType, fri)
                End If

            End If
        Next fri

        currentDirectory = Nothing
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes files bottom-up across the whole tree under the root; the folders themselves are
    ''' kept. Any failure reports the file, or the root if listing failed before a file was reached,
    ''' and ends the process.
    ''' </summary>
    Private Sub EraseCamera(ByVal CurrentRoot As String)
        Dim currentDirectory As DirectoryInfo = New DirectoryInfo(CurrentRoot)
        ' =======================================================
        'Remove each folder and all of their files.
        For Each folder In currentDirectory.GetDirectories()
            EraseCamera(folder.FullName)
        Next


        Dim fi As FileInfo
        Try
            Dim fiArr As FileInfo() = currentDirectory.GetFiles()
            For Each fi In fiArr
                ' Read-only files are reset to Normal first because Delete fails on them.
                If (File.GetAttributes(fi.FullName) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                    File.SetAttributes(fi.FullName, FileAttributes.Normal)
                End If
                fi.Delete()
            Next fi
        Catch ex As Exception
            MsgBox("An error occured while trying to delete " & If(fi Is Nothing, CurrentRoot, fi.FullName) & "." & vbCrLf & _
                   "Program will will not continue. Please reformat the camera disk manually." & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "Erase was NOT Successful")
            currentDirectory = Nothing
            Environment.Exit(0)
        End Try

        currentDirectory = Nothing
        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies one file into today's folder for its type without overwriting, counting it only if
    ''' the copy can be seen afterwards, then optionally renames .MOD copies.
    ''' </summary>
    Private Sub copyfile(ByVal FileType As String, ByVal CurrentFile As FileInfo)
        Dim DestinationFolder As String
        Dim DestinationFile As String
        Dim FileNumber As Integer

        ' Called for each file, so the folder check and working-directory change repeat for every
        ' copy.
        DestinationFolder = CreateDirectory(FileType)
        If DestinationFolder = "" Then
            MsgBox("Can't access the destination folder." & vbCrLf & "Program will not continue.", MsgBoxStyle.Critical)
            Environment.Exit(0)
        End If
        DestinationFile = DestinationFolder & "\" & CurrentFile.Name


        FileNumber = 1


        ' Each clash appends the next counter to the current name, so numbers accumulate: IMG.JPG
        ' becomes IMG1.JPG, then IMG12.JPG, then IMG123.JPG. After the first clash the name has no
        ' folder part and resolves against the working directory set by CreateDirectory.
        Do While (File.Exists(DestinationFile))
            DestinationFile = System.IO.Path.GetFileNameWithoutExtension(DestinationFile) & FileNumber & System.IO.Path.GetExtension(DestinationFile)
            FileNumber += 1
        Loop

        Try
            ' A copy error ends the whole program, leaving files already copied in place.
            CurrentFile.CopyTo(DestinationFile)

        Catch ex As Exception
            MsgBox("An error occured while trying to copy " & CurrentFile.FullName & "." & vbCrLf & "Program will will not continue." & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Environment.Exit(0)
        End Try


        ' The progress bar follows the copied count, bounded by the maximum set from the counting
        ' pass.
        If File.Exists(DestinationFile) Then
            TotalCopied += 1
            pbStatus.Value = TotalCopied
            pbStatus.Refresh()
        End If

        ' Appends rather than replaces the extension: CLIP.MOD becomes CLIP.MOD.MPG, and on a
        ' clash CLIP.MOD1.MPG.
        If UCase(Path.GetExtension(DestinationFile)) = ".MOD" And RenameMODFile = True Then
            Dim RenamedFile As String
            RenamedFile = DestinationFile & ".MPG"
            FileNumber = 1
            Do While (File.Exists(RenamedFile))
                RenamedFile = System.IO.Path.GetFileNameWithoutExtension(RenamedFile) & FileNumber & System.IO.Path.GetExtension(RenamedFile)
                FileNumber += 1
            Loop
            ' Uses the Visual Basic Rename function; a bare renamed name resolves against the
            ' working directory as above.
            Rename(DestinationFile, RenamedFile)
        End If


    End Sub

    ''' <summary>
    ''' Shows the splash form modally as the about box.
    ''' </summary>
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        frmSplashScreen.ShowDialog()
    End Sub
End Class
