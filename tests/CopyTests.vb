''' <summary>
''' Exercises frmMain's copy button against a real card folder through the Ui module. Reset clears
''' the card and the settings key and returns a fresh target folder, OnCard writes files whose
''' content is their own relative path, and CopyFromCard ticks or clears the erase box, selects the
''' card, clicks Copy Files and collects the text of each message box. Each test then checks which
''' files reached which dated folder under the target. The card and the registry key are shared by
''' every test, so each test starts with Reset.
''' </summary>
Public Class CopyTests
    ''' <summary>
    ''' Expected folder names use .NET custom format letters (lowercase yyyy and dd), not the
    ''' settings' uppercase codes, and are taken from the clock when the assertion runs.
    ''' </summary>
    Private Shared Function Today(ByVal format As String) As String
        Return DateTime.Now.ToString(format)
    End Function

    <Fact>
    Public Sub CopyFilesSortsPicturesAndVideosIntoTodaysFolders()
        Dim target As String = Reset()
        ' Six files, but only four have listed extensions: NOTES.TXT and the extensionless JPG are
        ' skipped, while img_2.jpeg and CLIP.avi show that extensions match whatever their case.
        OnCard("DCIM/100/IMG_1.JPG", "DCIM/100/img_2.jpeg", "DCIM/CLIP.avi", "MOVIE.MOV", "NOTES.TXT", "JPG")
        Using main As frmMain = ShowMain()
            Assert.Equal({"Copying completed successfully. 4 files found and 4 files copied."}, CopyFromCard(main, False))
        End Using
        ' Folders nested on the card are flattened into one dated folder, YYYYMMDD by default for
        ' pictures and YYYYMM for videos.
        Assert.Equal({"IMG_1.JPG", "img_2.jpeg"}, Names(target & "/Pictures/" & Today("yyyyMMdd")))
        Assert.Equal({"CLIP.avi", "MOVIE.MOV"}, Names(target & "/Videos/" & Today("yyyyMM")))
        ' With the erase box cleared, all six card files stay in place.
        Assert.Equal(6, Directory.GetFiles(Card, "*", SearchOption.AllDirectories).Length)
    End Sub

    <Fact>
    Public Sub CopyRulesFolderFormatsNameClashesAndModFiles()
        Dim target As String = Reset()
        ' Settings are written before ShowMain so the form picks them up when it starts.
        Settings().SetValue("VideoFolderFormat", "MMDDYYYY")
        Settings().SetValue("PictureFolderFormat", "MMYYYY")
        Settings().SetValue("RenameMODFile", False)
        ' Both IMG.JPG files land in the same picture folder and so clash there.
        OnCard("IMG.JPG", "DCIM/IMG.JPG", "CLIP.MOD")
        Using main As frmMain = ShowMain()
            CopyFromCard(main, False)
        End Using
        Assert.Equal({"CLIP.MOD"}, Names(target & "/Videos/" & Today("MMddyyyy")))
        Assert.Equal({"IMG.JPG", "IMG1.JPG"}, Names(target & "/Pictures/" & Today("MMyyyy")))
        ' Subfolders are copied first, so the card's top-level IMG.JPG is the one renamed.
        Assert.Equal("IMG.JPG", File.ReadAllText(target & "/Pictures/" & Today("MMyyyy") & "/IMG1.JPG"))

        ' A second Reset gives a new target, so this round's folders cannot mix with the first
        ' round's.
        target = Reset()
        Settings().SetValue("VideoFolderFormat", "YYYYMM")
        ' As asserted below, DDMMYY is expected to produce the same folder as the default
        ' YYYYMMDD.
        Settings().SetValue("PictureFolderFormat", "DDMMYY")
        OnCard("CLIP.MOD", "IMG.JPG")
        Using main As frmMain = ShowMain()
            CopyFromCard(main, False)
        End Using
        ' RenameMODFile is back to its default True after Reset, so .MPG is appended to the full
        ' name rather than replacing .MOD.
        Assert.Equal({"CLIP.MOD.MPG"}, Names(target & "/Videos/" & Today("yyyyMM")))
        Assert.Equal({"IMG.JPG"}, Names(target & "/Pictures/" & Today("yyyyMMdd")))
    End Sub

    <Fact>
    Public Sub CopyFilesRefusesACardThatIsGone()
        Dim target As String = Reset()
        OnCard("IMG.JPG")
        Using main As frmMain = ShowMain()
            ' Selecting the card while it is still mounted enables the copy button.
            Find(Of ListView)(main, "lvDiskList").Items(Card).Selected = True
            Try
                ' Unmounting and removing the mount point makes the drive not ready. Finally
                ' remounts it, so later tests still have a card even if the assertion fails.
                Process.Start("umount", Card).WaitForExit()
                Directory.Delete(Card)
                Assert.Equal({"The selected drive " & Card & " is not ready."}, Answer(Sub() Find(Of Button)(main, "btnCopyFiles").PerformClick()))
            Finally
                Directory.CreateDirectory(Card)
                Process.Start("mount", "-t tmpfs /dev/camera-card " & Card).WaitForExit()
            End Try
        End Using
        ' The target folder is never created, so nothing was copied.
        Assert.False(Directory.Exists(target))
    End Sub

    <Fact>
    Public Sub EraseAfterCopyEmptiesTheCardOnlyWhenAskedAndAnsweredYes()
        Reset()
        OnCard("DCIM/100/IMG.JPG", "DCIM/CLIP.MOV", "NOTES.TXT")
        ' A read-only file checks that erasing still removes it.
        File.SetAttributes(Card & "/DCIM/100/IMG.JPG", FileAttributes.ReadOnly)
        Using main As frmMain = ShowMain()
            ' Only the picture and the video count as found. Answering No leaves all three card
            ' files.
            Dim messages As List(Of String) = CopyFromCard(main, True, DialogResult.No)
            Assert.Equal({"Copying completed successfully. 2 files found and 2 files copied." & vbCrLf & "Do you want to delete files from the camera?"}, messages)
            Assert.Equal(3, Directory.GetFiles(Card, "*", SearchOption.AllDirectories).Length)

            ' With the erase box cleared there is a single message and no erase prompt.
            Assert.Single(CopyFromCard(main, False))
            Assert.Equal(3, Directory.GetFiles(Card, "*", SearchOption.AllDirectories).Length)

            ' After Yes, every file is removed, including NOTES.TXT and the read-only one, but the
            ' folders remain.
            messages = CopyFromCard(main, True, DialogResult.Yes)
            Assert.Equal("All files have been erased from the camera.", messages.Last())
            Assert.Empty(Directory.GetFiles(Card, "*", SearchOption.AllDirectories))
            Assert.True(Directory.Exists(Card & "/DCIM/100"))
        End Using
    End Sub
End Class
