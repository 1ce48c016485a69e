''' <summary>
''' Tests the options dialog opened from frmMain. OpenOptions clicks the Options button inside
''' Ui.Respond, so the modal dialog, and any message box it raises, is handed to the callback by a
''' timer tick while the click is still blocked in that form's message loop. The tests check the
''' registry key through Settings to see what was saved, and read frmMain's settings panel to
''' confirm it shows the new values.
''' </summary>
Public Class OptionsTests
    ''' <summary>
    ''' respond receives every modal form that opens during the click, message boxes included, so a
    ''' caller whose dialog can raise one must tell them apart.
    ''' </summary>
    Private Shared Sub OpenOptions(ByVal main As frmMain, ByVal respond As Action(Of Form))
        Ui.Respond(Sub() Find(Of Button)(main, "btnOptions").PerformClick(), respond)
    End Sub

    <Fact>
    Public Sub OptionsOkSavesTheValuesAndCancelSavesNothing()
        Reset()
        Using main As frmMain = ShowMain()
            OpenOptions(main, Sub(options)
                                  ' After Cancel, the edit must not reach the registry, which
                                  ' still holds the default that Reset wrote.
                                  Find(Of TextBox)(options, "txtPictureExtension").Text = ".PNG"
                                  Find(Of Button)(options, "Cancel_Button").PerformClick()
                              End Sub)
            Assert.Equal(".JPG .JPEG .GIF .BMP", Settings().GetValue("PictureExtension"))

            OpenOptions(main, Sub(options)
                                  ' All five settings change in one session before OK, so each one
                                  ' is saved independently.
                                  Find(Of ComboBox)(options, "cbVideoFolderFormat").SelectedItem = "MMYYYY"
                                  Find(Of ComboBox)(options, "cbPictureFolderFormat").SelectedItem = "MMDDYYYY"
                                  Find(Of TextBox)(options, "txtVideoExtension").Text = ".MTS"
                                  Find(Of TextBox)(options, "txtPictureExtension").Text = ".PNG"
                                  Find(Of CheckBox)(options, "cbRenameModFile").Checked = False
                                  Find(Of Button)(options, "OK_Button").PerformClick()
                              End Sub)
            Dim saved As RegistryKey = Settings()
            ' The check box is expected to be stored as the text False.
            Assert.Equal({"MMYYYY", "MMDDYYYY", ".MTS", ".PNG", "False"},
                         {saved.GetValue("VideoFolderFormat"), saved.GetValue("PictureFolderFormat"), saved.GetValue("VideoExtension"), saved.GetValue("PictureExtension"), saved.GetValue("RenameMODFile")})
            ' Main is activated again before its panel is read, and the assertions below expect
            ' the panel to show the values just saved.
            SwitchBackTo(main)
            Dim panel As String = Find(Of RichTextBox)(main, "rtbSettings").Text
            Assert.Contains(".MTS", panel)
            Assert.Contains("MMDDYYYY", panel)
            Assert.Contains(".PNG", panel)
            Assert.Contains("False", panel)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreDefaultsAsksFirst()
        Reset()
        ' shown holds the extension text after each defaults click plus the video location, and
        ' its count also tells the message box branch which answer to give.
        Dim shown As New List(Of String)
        Using main As frmMain = ShowMain()
            OpenOptions(main, Sub(form)
                                  ' The confirmation raised by btnSetDefaults is also a modal
                                  ' form, so it arrives in this callback too.
                                  If TypeOf form Is dlgOptions Then
                                      Dim extension As TextBox = Find(Of TextBox)(form, "txtPictureExtension")
                                      extension.Text = ".PNG"
                                      ' On the first click shown is still empty, so the
                                      ' confirmation is answered No and .PNG stays.
                                      Find(Of Button)(form, "btnSetDefaults").PerformClick()
                                      shown.Add(extension.Text)
                                      ' By now shown has one entry, so this confirmation is
                                      ' answered Yes and the defaults are restored.
                                      Find(Of Button)(form, "btnSetDefaults").PerformClick()
                                      shown.Add(extension.Text)
                                      shown.Add(Find(Of TextBox)(form, "txtVideoLocation").Text)
                                      Find(Of Button)(form, "Cancel_Button").PerformClick()
                                  Else
                                      Reply(form, If(shown.Count = 0, DialogResult.No, DialogResult.Yes))
                                  End If
                              End Sub)
        End Using
        Dim shellFolders As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders")
        ' The default video location is the user's My Video shell folder.
        Assert.Equal({".PNG", ".JPG .JPEG .GIF .BMP", shellFolders.GetValue("My Video")}, shown)
    End Sub
End Class
