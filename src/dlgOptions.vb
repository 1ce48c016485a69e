' Options dialog that keeps the user's copy settings (video and picture folders, folder-name
' formats, extension lists and a rename flag) in a per-user registry key. On load the stored
' values are read into the controls. If the key does not exist yet, defaults are filled in and
' written straight back, so later loads find it. OK saves the controls before closing, and Cancel
' closes without saving.
Imports Microsoft.Win32

Public Class dlgOptions
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        WriteToRegistry()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadFromRegistry()
    End Sub

    Private Sub btnVideoLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoLocation.Click
        ' Start the browser at the current path only when the box holds one; otherwise the browser
        ' opens at its own default.
        If txtVideoLocation.Text <> "" Then dlgFolderBrowse.SelectedPath = txtVideoLocation.Text
        If dlgFolderBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtVideoLocation.Text = dlgFolderBrowse.SelectedPath
        End If
    End Sub

    Private Sub btnPictureLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPictureLocation.Click
        If txtPictureLocation.Text <> "" Then dlgFolderBrowse.SelectedPath = txtPictureLocation.Text
        If dlgFolderBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPictureLocation.Text = dlgFolderBrowse.SelectedPath
        End If
    End Sub

    Public Sub SetDefaults(ByVal prompt_user As Boolean)
        ' With prompt_user False there is no confirmation, which is how a first-run load fills
        ' defaults silently. Answering No leaves every control unchanged.
        If prompt_user AndAlso MsgBox("Are you sure you want to set all values to their defaults?", vbYesNo, "Overwrite Current Values?") <> vbYes Then Exit Sub

        ' Default folders come from the current user's shell folder paths; the key is opened
        ' read-only because it is only read.
        Dim regkey_system As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders")
        txtVideoLocation.Text = regkey_system.GetValue("My Video")
        txtPictureLocation.Text = regkey_system.GetValue("My Pictures")
        regkey_system.Close()

        ' Setting SelectedItem selects an entry only if the list holds an equal item.
        cbVideoFolderFormat.SelectedItem = "YYYYMM"
        cbPictureFolderFormat.SelectedItem = "YYYYMMDD"

        ' Each extension list is one space-separated string.
        txtVideoExtension.Text = ".MOD .MPG .MPEG .MOV .AVI"
        txtPictureExtension.Text = ".JPG .JPEG .GIF .BMP"

        cbRenameModFile.Checked = True
    End Sub

    Private Sub btnSetDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefaults.Click
        SetDefaults(True)
    End Sub

    Public Sub WriteToRegistry()
        ' The parent is opened writable so CreateSubKey can create the key on first save or open
        ' the existing one, letting every save overwrite the old values.
        Dim regkey_software As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
        Dim regkey_appname As RegistryKey = regkey_software.CreateSubKey("Seltara\Digital Camera File Copy")

        regkey_appname.SetValue("VideoLocation", txtVideoLocation.Text)
        regkey_appname.SetValue("PictureLocation", txtPictureLocation.Text)

        ' The combo text is saved, and the load side restores it by matching that text as
        ' SelectedItem.
        regkey_appname.SetValue("VideoFolderFormat", cbVideoFolderFormat.Text)
        regkey_appname.SetValue("PictureFolderFormat", cbPictureFolderFormat.Text)

        regkey_appname.SetValue("VideoExtension", txtVideoExtension.Text)
        regkey_appname.SetValue("PictureExtension", txtPictureExtension.Text)
        regkey_appname.SetValue("RenameMODFile", cbRenameModFile.Checked)

        regkey_software.Close()
        regkey_appname.Close()
    End Sub

    Private Sub ReadFromRegistry()
        ' Opened read-only; Nothing here means no settings have been saved yet.
        Dim regkey_appname As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Seltara\Digital Camera File Copy")
        If regkey_appname Is Nothing Then
            SetDefaults(False)
            ' Saving the defaults now means the next load takes the normal path.
            WriteToRegistry()
            Exit Sub
        End If

        txtVideoLocation.Text = regkey_appname.GetValue("VideoLocation")
        txtPictureLocation.Text = regkey_appname.GetValue("PictureLocation")

        txtVideoExtension.Text = regkey_appname.GetValue("VideoExtension")
        txtPictureExtension.Text = regkey_appname.GetValue("PictureExtension")

        cbVideoFolderFormat.SelectedItem = regkey_appname.GetValue("VideoFolderFormat")
        cbPictureFolderFormat.SelectedItem = regkey_appname.GetValue("PictureFolderFormat")

        cbRenameModFile.Checked = regkey_appname.GetValue("RenameMODFile")
        regkey_appname.Close()
    End Sub
End Class
