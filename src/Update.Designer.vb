<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Update
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UpdatePicture As System.Windows.Forms.PictureBox
    Friend WithEvents LatestVersion_Label As System.Windows.Forms.Label
    Friend WithEvents InstalledVersion_Label As System.Windows.Forms.Label
    Friend WithEvents UpdateInfo As System.Windows.Forms.GroupBox
    Friend WithEvents DownloadUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents UpdateDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents UpdateInfo_Label As System.Windows.Forms.Label
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents UpdateTimer As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Update))
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.UpdatePicture = New System.Windows.Forms.PictureBox
        Me.LatestVersion_Label = New System.Windows.Forms.Label
        Me.InstalledVersion_Label = New System.Windows.Forms.Label
        Me.UpdateInfo = New System.Windows.Forms.GroupBox
        Me.DownloadUpdate = New System.Windows.Forms.LinkLabel
        Me.UpdateDetails = New System.Windows.Forms.LinkLabel
        Me.UpdateInfo_Label = New System.Windows.Forms.Label
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        CType(Me.UpdatePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UpdateInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Enabled = True
        Me.UpdateTimer.Interval = 2000
        '
        'UpdatePicture
        '
        Me.UpdatePicture.BackColor = System.Drawing.Color.Transparent
        Me.UpdatePicture.Image = CType(resources.GetObject("UpdatePicture.Image"), System.Drawing.Image)
        Me.UpdatePicture.Location = New System.Drawing.Point(45, 12)
        Me.UpdatePicture.Name = "UpdatePicture"
        Me.UpdatePicture.Size = New System.Drawing.Size(64, 64)
        Me.UpdatePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.UpdatePicture.TabIndex = 11
        Me.UpdatePicture.TabStop = False
        '
        'LatestVersion_Label
        '
        Me.LatestVersion_Label.AutoSize = True
        Me.LatestVersion_Label.BackColor = System.Drawing.Color.Transparent
        Me.LatestVersion_Label.Location = New System.Drawing.Point(151, 46)
        Me.LatestVersion_Label.Name = "LatestVersion_Label"
        Me.LatestVersion_Label.Size = New System.Drawing.Size(95, 16)
        Me.LatestVersion_Label.TabIndex = 10
        Me.LatestVersion_Label.Text = "Latest Version:"
        '
        'InstalledVersion_Label
        '
        Me.InstalledVersion_Label.AutoSize = True
        Me.InstalledVersion_Label.BackColor = System.Drawing.Color.Transparent
        Me.InstalledVersion_Label.Location = New System.Drawing.Point(151, 19)
        Me.InstalledVersion_Label.Name = "InstalledVersion_Label"
        Me.InstalledVersion_Label.Size = New System.Drawing.Size(107, 16)
        Me.InstalledVersion_Label.TabIndex = 9
        Me.InstalledVersion_Label.Text = "Installed Version:"
        '
        'UpdateInfo
        '
        Me.UpdateInfo.BackColor = System.Drawing.Color.Transparent
        Me.UpdateInfo.Controls.Add(Me.DownloadUpdate)
        Me.UpdateInfo.Controls.Add(Me.UpdateDetails)
        Me.UpdateInfo.Controls.Add(Me.UpdateInfo_Label)
        Me.UpdateInfo.Location = New System.Drawing.Point(12, 82)
        Me.UpdateInfo.Name = "UpdateInfo"
        Me.UpdateInfo.Size = New System.Drawing.Size(353, 129)
        Me.UpdateInfo.TabIndex = 8
        Me.UpdateInfo.TabStop = False
        Me.UpdateInfo.Text = "Update Information"
        '
        'DownloadUpdate
        '
        Me.DownloadUpdate.AutoSize = True
        Me.DownloadUpdate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DownloadUpdate.LinkColor = System.Drawing.Color.DarkRed
        Me.DownloadUpdate.Location = New System.Drawing.Point(210, 105)
        Me.DownloadUpdate.Name = "DownloadUpdate"
        Me.DownloadUpdate.Size = New System.Drawing.Size(121, 16)
        Me.DownloadUpdate.TabIndex = 4
        Me.DownloadUpdate.TabStop = True
        Me.DownloadUpdate.Text = "Download Update..."
        Me.DownloadUpdate.Visible = False
        Me.DownloadUpdate.VisitedLinkColor = System.Drawing.Color.DarkRed
        '
        'UpdateDetails
        '
        Me.UpdateDetails.AutoSize = True
        Me.UpdateDetails.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.UpdateDetails.LinkColor = System.Drawing.Color.DarkRed
        Me.UpdateDetails.Location = New System.Drawing.Point(210, 81)
        Me.UpdateDetails.Name = "UpdateDetails"
        Me.UpdateDetails.Size = New System.Drawing.Size(137, 16)
        Me.UpdateDetails.TabIndex = 3
        Me.UpdateDetails.TabStop = True
        Me.UpdateDetails.Text = "View Update Details..."
        Me.UpdateDetails.Visible = False
        Me.UpdateDetails.VisitedLinkColor = System.Drawing.Color.DarkRed
        '
        'UpdateInfo_Label
        '
        Me.UpdateInfo_Label.BackColor = System.Drawing.Color.Transparent
        Me.UpdateInfo_Label.Location = New System.Drawing.Point(6, 22)
        Me.UpdateInfo_Label.Name = "UpdateInfo_Label"
        Me.UpdateInfo_Label.Size = New System.Drawing.Size(342, 51)
        Me.UpdateInfo_Label.TabIndex = 0
        Me.UpdateInfo_Label.Text = "ZALVEBEX Tools is checking updates.example for updates..."
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'Update
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(378, 223)
        Me.Controls.Add(Me.UpdateInfo)
        Me.Controls.Add(Me.UpdatePicture)
        Me.Controls.Add(Me.InstalledVersion_Label)
        Me.Controls.Add(Me.LatestVersion_Label)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "runningsyriza.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Update"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZALVEBEX Tools Update"
        CType(Me.UpdatePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UpdateInfo.ResumeLayout(False)
        Me.UpdateInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
