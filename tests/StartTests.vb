Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Checks what frmMain shows at start: its caption, the saved settings, the defaults written on a
''' first run, the disk list that enables copying, and the About box's credits. Each test starts
''' with Reset and opens the form through ShowMain, which waits until the form is active.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheSavedSettings()
        Dim target As String = Reset()
        ' Written before ShowMain so the form loads this value and not the default.
        Settings().SetValue("PictureExtension", ".JPG .PNG")
        Using main As frmMain = ShowMain()
            Assert.Equal("Digital Camera File Copy", main.Text)
            Dim panel As String = Find(Of RichTextBox)(main, "rtbSettings").Text
            Assert.Contains(target & "/Pictures", panel)
            Assert.Contains(".JPG .PNG", panel)
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunWritesTheDefaults()
        Reset()
        ' Removing the whole key after Reset makes the program see a first run with no saved
        ' settings.
        Registry.CurrentUser.DeleteSubKeyTree(SettingsKey)
        Using main As frmMain = ShowMain()
            ' Waits until the panel is filled, because the defaults may appear after the form is
            ' first activated.
            WaitFor(Function() Find(Of RichTextBox)(main, "rtbSettings").Text <> "")
            Dim shellFolders As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders")
            Dim panel As String = Find(Of RichTextBox)(main, "rtbSettings").Text
            Dim saved As RegistryKey = Registry.CurrentUser.OpenSubKey(SettingsKey)
            ' Each of the seven defaults must be saved under some value name and must also appear
            ' in the panel.
            For Each value As String In {shellFolders.GetValue("My Video"), shellFolders.GetValue("My Pictures"), "YYYYMM", "YYYYMMDD", ".MOD .MPG .MPEG .MOV .AVI", ".JPG .JPEG .GIF .BMP", "True"}
                Assert.Contains(value, saved.GetValueNames().Select(Function(name) CStr(saved.GetValue(name))))
                Assert.Contains(value, panel)
            Next
            Assert.Equal(shellFolders.GetValue("My Video"), saved.GetValue("VideoLocation"))
        End Using
    End Sub

    <Fact>
    Public Sub DiskListEnablesCopyForTheSelectedCard()
        Reset()
        Using main As frmMain = ShowMain()
            ' The list items are keyed by the card's path.
            Dim card As ListViewItem = Find(Of ListView)(main, "lvDiskList").Items(Ui.Card)
            Dim copy As Button = Find(Of Button)(main, "btnCopyFiles")
            ' Item text is the drive path followed by its volume label in parentheses.
            Assert.Equal(Ui.Card & " (" & New DriveInfo(Ui.Card).VolumeLabel & ")", card.Text)
            ' Copy stays disabled until a card is selected, and is disabled again once it is
            ' deselected.
            Assert.False(copy.Enabled)
            card.Selected = True
            Assert.True(copy.Enabled)
            card.Selected = False
            Assert.False(copy.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheCredits()
        ' My.Application.Info reads the entry assembly: the program when it runs, the test runner here.
        Dim program As Assembly = GetType(frmMain).Assembly
        ' Reads the program's nonpublic static My.Application object through reflection.
        Dim application As Object = program.GetType("Digital_Camera_File_Copy.My.MyProject").GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        ' Replaces its cached assembly info with one built from the program's assembly, so the
        ' About box shows the program's title and version.
        GetType(ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(application, New AssemblyInfo(program))
        Reset()
        Dim credits As String = ""
        Using main As frmMain = ShowMain()
            Respond(Sub() Find(Of Button)(main, "btnAbout").PerformClick(),
                    Sub(about)
                        ' Only the form's direct child controls are read, so their texts must
                        ' carry the title and version.
                        For Each line As Control In about.Controls
                            credits &= line.Text & vbLf
                        Next
                        Find(Of Button)(about, "OK_Button").PerformClick()
                    End Sub)
        End Using
        Assert.Contains("Digital Camera File Copy", credits)
        Assert.Contains(program.GetName().Version.ToString(), credits)
    End Sub
End Class
