<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtVideoLocation = New System.Windows.Forms.TextBox
        Me.txtVideoExtension = New System.Windows.Forms.TextBox
        Me.txtPictureLocation = New System.Windows.Forms.TextBox
        Me.txtPictureExtension = New System.Windows.Forms.TextBox
        Me.cbVideoFolderFormat = New System.Windows.Forms.ComboBox
        Me.cbPictureFolderFormat = New System.Windows.Forms.ComboBox
        Me.dlgFolderBrowse = New System.Windows.Forms.FolderBrowserDialog
        Me.btnVideoLocation = New System.Windows.Forms.Button
        Me.btnPictureLocation = New System.Windows.Forms.Button
        Me.btnSetDefaults = New System.Windows.Forms.Button
        Me.cbRenameModFile = New System.Windows.Forms.CheckBox
        Me.hlpOptions = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.hlpOptions.SetHelpString(Me.OK_Button, "Save options and exit. ")
        Me.OK_Button.Location = New System.Drawing.Point(297, 218)
        Me.OK_Button.Name = "OK_Button"
        Me.hlpOptions.SetShowHelp(Me.OK_Button, True)
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.hlpOptions.SetHelpString(Me.Cancel_Button, "Exit without saving any modifications made on this screen. ")
        Me.Cancel_Button.Location = New System.Drawing.Point(379, 218)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.hlpOptions.SetShowHelp(Me.Cancel_Button, True)
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 0
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.hlpOptions.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Video folder location"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 110)
        Me.Label2.Name = "Label2"
        Me.hlpOptions.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Picture folder location"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 135)
        Me.Label3.Name = "Label3"
        Me.hlpOptions.SetShowHelp(Me.Label3, True)
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Picture folder name format"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 58)
        Me.Label4.Name = "Label4"
        Me.hlpOptions.SetShowHelp(Me.Label4, True)
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Video folder name format"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 160)
        Me.Label5.Name = "Label5"
        Me.hlpOptions.SetShowHelp(Me.Label5, True)
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Picture file extensions"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 84)
        Me.Label6.Name = "Label6"
        Me.hlpOptions.SetShowHelp(Me.Label6, True)
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Video file extensions"
        '
        'txtVideoLocation
        '
        Me.hlpOptions.SetHelpString(Me.txtVideoLocation, "Location where the video folder will be created if any video files are imported. " & _
                "The name of the folder follows the format specified in  ""Video folder name fomat"" " & _
                "option below.")
        Me.txtVideoLocation.Location = New System.Drawing.Point(162, 25)
        Me.txtVideoLocation.Name = "txtVideoLocation"
        Me.txtVideoLocation.ReadOnly = True
        Me.hlpOptions.SetShowHelp(Me.txtVideoLocation, True)
        Me.txtVideoLocation.Size = New System.Drawing.Size(236, 20)
        Me.txtVideoLocation.TabIndex = 7
        Me.txtVideoLocation.TabStop = False
        '
        'txtVideoExtension
        '
        Me.hlpOptions.SetHelpString(Me.txtVideoExtension, "Specify the extensions for the video files that you want to import. All extensions" & _
                " must start with a period.")
        Me.txtVideoExtension.Location = New System.Drawing.Point(162, 77)
        Me.txtVideoExtension.Name = "txtVideoExtension"
        Me.hlpOptions.SetShowHelp(Me.txtVideoExtension, True)
        Me.txtVideoExtension.Size = New System.Drawing.Size(202, 20)
        Me.txtVideoExtension.TabIndex = 3
        '
        'txtPictureLocation
        '
        Me.hlpOptions.SetHelpString(Me.txtPictureLocation, "Location where the picture folder will be created if any picture files are imported" & _
                ". The name of the folder follows the format specified in  ""Picture folder name f" & _
                "omat"" option below.")
        Me.txtPictureLocation.Location = New System.Drawing.Point(162, 103)
        Me.txtPictureLocation.Name = "txtPictureLocation"
        Me.txtPictureLocation.ReadOnly = True
        Me.hlpOptions.SetShowHelp(Me.txtPictureLocation, True)
        Me.txtPictureLocation.Size = New System.Drawing.Size(236, 20)
        Me.txtPictureLocation.TabIndex = 9
        Me.txtPictureLocation.TabStop = False
        '
        'txtPictureExtension
        '
        Me.hlpOptions.SetHelpString(Me.txtPictureExtension, "Specify the extensions for the picture files that you want to import. All extensi" & _
                "ons must start with a period.")
        Me.txtPictureExtension.Location = New System.Drawing.Point(162, 157)
        Me.txtPictureExtension.Name = "txtPictureExtension"
        Me.hlpOptions.SetShowHelp(Me.txtPictureExtension, True)
        Me.txtPictureExtension.Size = New System.Drawing.Size(202, 20)
        Me.txtPictureExtension.TabIndex = 6
        '
        'cbVideoFolderFormat
        '
        Me.cbVideoFolderFormat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbVideoFolderFormat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbVideoFolderFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVideoFolderFormat.FormattingEnabled = True
        Me.hlpOptions.SetHelpString(Me.cbVideoFolderFormat, "Select the name format for the video folder. A new folder will be created at the """ & _
                "Video folder location"" when any new video files are imported. The impoted files w" & _
                "ill reside in the new folder.  ")
        Me.cbVideoFolderFormat.Items.AddRange(New Object() {"MMDDYYYY", "MMYYYY", "YYYYMMDD", "YYYYMM"})
        Me.cbVideoFolderFormat.Location = New System.Drawing.Point(162, 51)
        Me.cbVideoFolderFormat.Name = "cbVideoFolderFormat"
        Me.hlpOptions.SetShowHelp(Me.cbVideoFolderFormat, True)
        Me.cbVideoFolderFormat.Size = New System.Drawing.Size(121, 21)
        Me.cbVideoFolderFormat.TabIndex = 2
        '
        'cbPictureFolderFormat
        '
        Me.cbPictureFolderFormat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbPictureFolderFormat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbPictureFolderFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPictureFolderFormat.FormattingEnabled = True
        Me.hlpOptions.SetHelpString(Me.cbPictureFolderFormat, "Select the name format for the picture folder. A new folder will be created at the" & _
                " ""Picture folder location"" when any new picture files are imported. The impoted f" & _
                "iles will reside in the new folder. ")
        Me.cbPictureFolderFormat.Items.AddRange(New Object() {"MMDDYYYY", "MMYYYY", "YYYYMMDD", "YYYYMM"})
        Me.cbPictureFolderFormat.Location = New System.Drawing.Point(162, 129)
        Me.cbPictureFolderFormat.Name = "cbPictureFolderFormat"
        Me.hlpOptions.SetShowHelp(Me.cbPictureFolderFormat, True)
        Me.cbPictureFolderFormat.Size = New System.Drawing.Size(121, 21)
        Me.cbPictureFolderFormat.TabIndex = 5
        '
        'btnVideoLocation
        '
        Me.hlpOptions.SetHelpString(Me.btnVideoLocation, "Click this button to select the location where video folders will be created.")
        Me.btnVideoLocation.Image = My.Resources.Resources.folder_video
        Me.btnVideoLocation.Location = New System.Drawing.Point(404, 11)
        Me.btnVideoLocation.Name = "btnVideoLocation"
        Me.hlpOptions.SetShowHelp(Me.btnVideoLocation, True)
        Me.btnVideoLocation.Size = New System.Drawing.Size(42, 46)
        Me.btnVideoLocation.TabIndex = 1
        Me.btnVideoLocation.UseVisualStyleBackColor = True
        '
        'btnPictureLocation
        '
        Me.hlpOptions.SetHelpString(Me.btnPictureLocation, "Click this button to select the location where picture folders will be created.")
        Me.btnPictureLocation.Image = My.Resources.Resources.folder_pictures
        Me.btnPictureLocation.Location = New System.Drawing.Point(404, 89)
        Me.btnPictureLocation.Name = "btnPictureLocation"
        Me.hlpOptions.SetShowHelp(Me.btnPictureLocation, True)
        Me.btnPictureLocation.Size = New System.Drawing.Size(42, 46)
        Me.btnPictureLocation.TabIndex = 4
        Me.btnPictureLocation.UseVisualStyleBackColor = True
        '
        'btnSetDefaults
        '
        Me.hlpOptions.SetHelpString(Me.btnSetDefaults, "Restore all values to default values.")
        Me.btnSetDefaults.Location = New System.Drawing.Point(27, 218)
        Me.btnSetDefaults.Name = "btnSetDefaults"
        Me.hlpOptions.SetShowHelp(Me.btnSetDefaults, True)
        Me.btnSetDefaults.Size = New System.Drawing.Size(95, 24)
        Me.btnSetDefaults.TabIndex = 8
        Me.btnSetDefaults.Text = "Restore Defaults"
        Me.btnSetDefaults.UseVisualStyleBackColor = True
        '
        'cbRenameModFile
        '
        Me.cbRenameModFile.AutoSize = True
        Me.hlpOptions.SetHelpString(Me.cbRenameModFile, "Check this box if you want the system to remane .MOD files to .MPG when improting" & _
                " video files. ")
        Me.cbRenameModFile.Location = New System.Drawing.Point(27, 188)
        Me.cbRenameModFile.Name = "cbRenameModFile"
        Me.hlpOptions.SetShowHelp(Me.cbRenameModFile, True)
        Me.cbRenameModFile.Size = New System.Drawing.Size(160, 17)
        Me.cbRenameModFile.TabIndex = 7
        Me.cbRenameModFile.Text = "Rename .MOD files to .MPG"
        Me.cbRenameModFile.UseVisualStyleBackColor = True
        '
        'dlgOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 256)
        Me.Controls.Add(Me.cbRenameModFile)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btnSetDefaults)
        Me.Controls.Add(Me.btnPictureLocation)
        Me.Controls.Add(Me.btnVideoLocation)
        Me.Controls.Add(Me.cbPictureFolderFormat)
        Me.Controls.Add(Me.cbVideoFolderFormat)
        Me.Controls.Add(Me.txtPictureExtension)
        Me.Controls.Add(Me.txtPictureLocation)
        Me.Controls.Add(Me.txtVideoExtension)
        Me.Controls.Add(Me.txtVideoLocation)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.hlpOptions.SetHelpString(Me, "Location where the video folder will be created if any video files are imported. " & _
                "The name of the folder follows the format specified in  ""Video folder name fomat"" " & _
                "option below.")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgOptions"
        Me.hlpOptions.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVideoLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtVideoExtension As System.Windows.Forms.TextBox
    Friend WithEvents txtPictureLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtPictureExtension As System.Windows.Forms.TextBox
    Friend WithEvents cbVideoFolderFormat As System.Windows.Forms.ComboBox
    Friend WithEvents cbPictureFolderFormat As System.Windows.Forms.ComboBox
    Friend WithEvents dlgFolderBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnVideoLocation As System.Windows.Forms.Button
    Friend WithEvents btnPictureLocation As System.Windows.Forms.Button
    Friend WithEvents btnSetDefaults As System.Windows.Forms.Button
    Friend WithEvents cbRenameModFile As System.Windows.Forms.CheckBox
    Friend WithEvents hlpOptions As System.Windows.Forms.HelpProvider

End Class
