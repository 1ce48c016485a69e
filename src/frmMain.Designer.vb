<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnOptions = New System.Windows.Forms.Button
        Me.lvDiskList = New System.Windows.Forms.ListView
        Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.cbFormat = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.rtbSettings = New System.Windows.Forms.RichTextBox
        Me.btnCopyFiles = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.pbStatus = New System.Windows.Forms.ProgressBar
        Me.btnAbout = New System.Windows.Forms.Button
        Me.hlpMain = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'btnOptions
        '
        Me.hlpMain.SetHelpString(Me.btnOptions, "Click this button to change the system settings. ")
        Me.btnOptions.Location = New System.Drawing.Point(352, 228)
        Me.btnOptions.Name = "btnOptions"
        Me.hlpMain.SetShowHelp(Me.btnOptions, True)
        Me.btnOptions.Size = New System.Drawing.Size(118, 24)
        Me.btnOptions.TabIndex = 3
        Me.btnOptions.Text = "Modify Settings"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'lvDiskList
        '
        Me.hlpMain.SetHelpString(Me.lvDiskList, "Select your camera from the list.")
        Me.lvDiskList.HideSelection = False
        Me.lvDiskList.Location = New System.Drawing.Point(22, 35)
        Me.lvDiskList.MultiSelect = False
        Me.lvDiskList.Name = "lvDiskList"
        Me.hlpMain.SetShowHelp(Me.lvDiskList, True)
        Me.lvDiskList.Size = New System.Drawing.Size(158, 187)
        Me.lvDiskList.SmallImageList = Me.imlSmall
        Me.lvDiskList.TabIndex = 0
        Me.lvDiskList.UseCompatibleStateImageBehavior = False
        Me.lvDiskList.View = System.Windows.Forms.View.SmallIcon
        '
        'imlSmall
        '
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imlSmall.Images.SetKeyName(0, "external_drive.ico")
        Me.imlSmall.Images.SetKeyName(1, "hard_drive.ico")
        Me.imlSmall.Images.SetKeyName(2, "floppy.ico")
        Me.imlSmall.Images.SetKeyName(3, "cd_dvd_wr.ico")
        '
        'cbFormat
        '
        Me.cbFormat.AutoSize = True
        Me.cbFormat.Checked = True
        Me.cbFormat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.hlpMain.SetHelpString(Me.cbFormat, "Check this box if you want the system to erase the camera after all files have" & _
                    " been copied to the computer.   In the event of an error, camera will not be era" & _
                    "sed. ")
        Me.cbFormat.Location = New System.Drawing.Point(22, 235)
        Me.cbFormat.Name = "cbFormat"
        Me.hlpMain.SetShowHelp(Me.cbFormat, True)
        Me.cbFormat.Size = New System.Drawing.Size(242, 17)
        Me.cbFormat.TabIndex = 2
        Me.cbFormat.Text = "Erase the camera disk after all files are copied"
        Me.cbFormat.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 19)
        Me.Label1.Name = "Label1"
        Me.hlpMain.SetShowHelp(Me.Label1, True)
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Select the camera disk"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(183, 19)
        Me.Label2.Name = "Label2"
        Me.hlpMain.SetShowHelp(Me.Label2, True)
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Current settings"
        '
        'rtbSettings
        '
        Me.hlpMain.SetHelpString(Me.rtbSettings, "To modify any of these setings, click the ""Modify Settings"" button below.")
        Me.rtbSettings.Location = New System.Drawing.Point(186, 35)
        Me.rtbSettings.Name = "rtbSettings"
        Me.rtbSettings.ReadOnly = True
        Me.hlpMain.SetShowHelp(Me.rtbSettings, True)
        Me.rtbSettings.Size = New System.Drawing.Size(284, 187)
        Me.rtbSettings.TabIndex = 8
        Me.rtbSettings.TabStop = False
        Me.rtbSettings.Text = ""
        '
        'btnCopyFiles
        '
        Me.hlpMain.SetHelpString(Me.btnCopyFiles, "Copy files from the camera. This fucntion is only available when a camera disk is" & _
                    " present and is selected. ")
        Me.btnCopyFiles.Location = New System.Drawing.Point(352, 287)
        Me.btnCopyFiles.Name = "btnCopyFiles"
        Me.hlpMain.SetShowHelp(Me.btnCopyFiles, True)
        Me.btnCopyFiles.Size = New System.Drawing.Size(118, 23)
        Me.btnCopyFiles.TabIndex = 5
        Me.btnCopyFiles.Text = "Copy Files"
        Me.btnCopyFiles.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(19, 255)
        Me.lblStatus.Name = "lblStatus"
        Me.hlpMain.SetShowHelp(Me.lblStatus, True)
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.Text = "Status"
        Me.lblStatus.Visible = False
        '
        'pbStatus
        '
        Me.pbStatus.Location = New System.Drawing.Point(22, 272)
        Me.pbStatus.Name = "pbStatus"
        Me.hlpMain.SetShowHelp(Me.pbStatus, True)
        Me.pbStatus.Size = New System.Drawing.Size(324, 20)
        Me.pbStatus.TabIndex = 11
        Me.pbStatus.Visible = False
        '
        'btnAbout
        '
        Me.hlpMain.SetHelpString(Me.btnAbout, "Program credits.")
        Me.btnAbout.Location = New System.Drawing.Point(352, 258)
        Me.btnAbout.Name = "btnAbout"
        Me.hlpMain.SetShowHelp(Me.btnAbout, True)
        Me.btnAbout.Size = New System.Drawing.Size(118, 23)
        Me.btnAbout.TabIndex = 4
        Me.btnAbout.Text = "About"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 322)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.pbStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnCopyFiles)
        Me.Controls.Add(Me.rtbSettings)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbFormat)
        Me.Controls.Add(Me.lvDiskList)
        Me.Controls.Add(Me.btnOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Digital Camera File Copy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents lvDiskList As System.Windows.Forms.ListView
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents cbFormat As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtbSettings As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCopyFiles As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents hlpMain As System.Windows.Forms.HelpProvider

End Class
