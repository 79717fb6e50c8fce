<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
    Friend WithEvents MainIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProgramName As System.Windows.Forms.Label
    Friend WithEvents ProgramCopyright As System.Windows.Forms.Label
    Friend WithEvents ProgramVersion As System.Windows.Forms.Label
    Friend WithEvents ProgramDescription As System.Windows.Forms.Label
    Friend WithEvents License1 As System.Windows.Forms.Label
    Friend WithEvents License3 As System.Windows.Forms.Label
    Friend WithEvents License2 As System.Windows.Forms.Label
    Friend WithEvents ProgramWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents AuthorContact As System.Windows.Forms.Label
    Friend WithEvents ProgramDescription_Label As System.Windows.Forms.Label
    Friend WithEvents License_Label As System.Windows.Forms.Label
    Friend WithEvents AuthorContact_Label As System.Windows.Forms.Label
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents AuthorContactMail As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.AuthorContactMail = New System.Windows.Forms.Label
        Me.AuthorContact_Label = New System.Windows.Forms.Label
        Me.License_Label = New System.Windows.Forms.Label
        Me.ProgramDescription_Label = New System.Windows.Forms.Label
        Me.ProgramWebsite = New System.Windows.Forms.LinkLabel
        Me.AuthorContact = New System.Windows.Forms.Label
        Me.License3 = New System.Windows.Forms.Label
        Me.License2 = New System.Windows.Forms.Label
        Me.License1 = New System.Windows.Forms.Label
        Me.ProgramDescription = New System.Windows.Forms.Label
        Me.ProgramCopyright = New System.Windows.Forms.Label
        Me.ProgramVersion = New System.Windows.Forms.Label
        Me.ProgramName = New System.Windows.Forms.Label
        Me.MainIcon = New System.Windows.Forms.PictureBox
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        CType(Me.MainIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AuthorContactMail
        '
        Me.AuthorContactMail.AutoSize = True
        Me.AuthorContactMail.BackColor = System.Drawing.Color.Transparent
        Me.AuthorContactMail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorContactMail.Location = New System.Drawing.Point(243, 366)
        Me.AuthorContactMail.Name = "AuthorContactMail"
        Me.AuthorContactMail.Size = New System.Drawing.Size(182, 64)
        Me.AuthorContactMail.TabIndex = 38
        Me.AuthorContactMail.Text = "Department of Earth Sciences" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "100 Example Hall" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Example State University" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sampleton, ST 00000"
        '
        'AuthorContact_Label
        '
        Me.AuthorContact_Label.AutoSize = True
        Me.AuthorContact_Label.BackColor = System.Drawing.Color.Transparent
        Me.AuthorContact_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorContact_Label.Location = New System.Drawing.Point(12, 347)
        Me.AuthorContact_Label.Name = "AuthorContact_Label"
        Me.AuthorContact_Label.Size = New System.Drawing.Size(106, 16)
        Me.AuthorContact_Label.TabIndex = 37
        Me.AuthorContact_Label.Text = "Author Contact:"
        '
        'License_Label
        '
        Me.License_Label.AutoSize = True
        Me.License_Label.BackColor = System.Drawing.Color.Transparent
        Me.License_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License_Label.Location = New System.Drawing.Point(12, 148)
        Me.License_Label.Name = "License_Label"
        Me.License_Label.Size = New System.Drawing.Size(61, 16)
        Me.License_Label.TabIndex = 36
        Me.License_Label.Text = "License:"
        '
        'ProgramDescription_Label
        '
        Me.ProgramDescription_Label.AutoSize = True
        Me.ProgramDescription_Label.BackColor = System.Drawing.Color.Transparent
        Me.ProgramDescription_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramDescription_Label.Location = New System.Drawing.Point(12, 89)
        Me.ProgramDescription_Label.Name = "ProgramDescription_Label"
        Me.ProgramDescription_Label.Size = New System.Drawing.Size(142, 16)
        Me.ProgramDescription_Label.TabIndex = 35
        Me.ProgramDescription_Label.Text = "Program Description:"
        '
        'ProgramWebsite
        '
        Me.ProgramWebsite.AutoSize = True
        Me.ProgramWebsite.BackColor = System.Drawing.Color.Transparent
        Me.ProgramWebsite.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ProgramWebsite.LinkColor = System.Drawing.Color.Black
        Me.ProgramWebsite.Location = New System.Drawing.Point(82, 60)
        Me.ProgramWebsite.Name = "ProgramWebsite"
        Me.ProgramWebsite.Size = New System.Drawing.Size(366, 16)
        Me.ProgramWebsite.TabIndex = 34
        Me.ProgramWebsite.TabStop = True
        Me.ProgramWebsite.Text = "Website:  http://www.sample-software.example/programs/syriza/"
        Me.ProgramWebsite.VisitedLinkColor = System.Drawing.Color.Black
        '
        'AuthorContact
        '
        Me.AuthorContact.AutoSize = True
        Me.AuthorContact.BackColor = System.Drawing.Color.Transparent
        Me.AuthorContact.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorContact.Location = New System.Drawing.Point(32, 366)
        Me.AuthorContact.Name = "AuthorContact"
        Me.AuthorContact.Size = New System.Drawing.Size(159, 48)
        Me.AuthorContact.TabIndex = 33
        Me.AuthorContact.Text = "Alex Sample" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "asample@university.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "alex@sample-software.example"
        '
        'License3
        '
        Me.License3.BackColor = System.Drawing.Color.Transparent
        Me.License3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License3.Location = New System.Drawing.Point(32, 307)
        Me.License3.Name = "License3"
        Me.License3.Size = New System.Drawing.Size(429, 40)
        Me.License3.TabIndex = 32
        Me.License3.Text = "You should have received a copy of the GNU General Public License along with this " & _
            "program.  If not, see <http://www.gnu.org/licenses/>." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'License2
        '
        Me.License2.BackColor = System.Drawing.Color.Transparent
        Me.License2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License2.Location = New System.Drawing.Point(32, 236)
        Me.License2.Name = "License2"
        Me.License2.Size = New System.Drawing.Size(429, 71)
        Me.License2.TabIndex = 31
        Me.License2.Text = resources.GetString("License2.Text")
        '
        'License1
        '
        Me.License1.BackColor = System.Drawing.Color.Transparent
        Me.License1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.License1.Location = New System.Drawing.Point(32, 167)
        Me.License1.Name = "License1"
        Me.License1.Size = New System.Drawing.Size(429, 69)
        Me.License1.TabIndex = 30
        Me.License1.Text = resources.GetString("License1.Text")
        '
        'ProgramDescription
        '
        Me.ProgramDescription.BackColor = System.Drawing.Color.Transparent
        Me.ProgramDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramDescription.Location = New System.Drawing.Point(35, 109)
        Me.ProgramDescription.Name = "ProgramDescription"
        Me.ProgramDescription.Size = New System.Drawing.Size(426, 39)
        Me.ProgramDescription.TabIndex = 29
        Me.ProgramDescription.Text = "This program is a collection of quality check, adjustment, reconstruction, and an" & _
            "alysis tools for historical weather observations."
        '
        'ProgramCopyright
        '
        Me.ProgramCopyright.AutoSize = True
        Me.ProgramCopyright.BackColor = System.Drawing.Color.Transparent
        Me.ProgramCopyright.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramCopyright.Location = New System.Drawing.Point(227, 37)
        Me.ProgramCopyright.Name = "ProgramCopyright"
        Me.ProgramCopyright.Size = New System.Drawing.Size(146, 16)
        Me.ProgramCopyright.TabIndex = 28
        Me.ProgramCopyright.Text = "Copyright Information"
        '
        'ProgramVersion
        '
        Me.ProgramVersion.AutoSize = True
        Me.ProgramVersion.BackColor = System.Drawing.Color.Transparent
        Me.ProgramVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramVersion.Location = New System.Drawing.Point(82, 37)
        Me.ProgramVersion.Name = "ProgramVersion"
        Me.ProgramVersion.Size = New System.Drawing.Size(109, 16)
        Me.ProgramVersion.TabIndex = 27
        Me.ProgramVersion.Text = "Version Number"
        '
        'ProgramName
        '
        Me.ProgramName.AutoSize = True
        Me.ProgramName.BackColor = System.Drawing.Color.Transparent
        Me.ProgramName.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramName.Location = New System.Drawing.Point(82, 12)
        Me.ProgramName.Name = "ProgramName"
        Me.ProgramName.Size = New System.Drawing.Size(89, 18)
        Me.ProgramName.TabIndex = 26
        Me.ProgramName.Text = "ZALVEBEX Tools"
        '
        'MainIcon
        '
        Me.MainIcon.BackColor = System.Drawing.Color.Transparent
        Me.MainIcon.Image = CType(resources.GetObject("MainIcon.Image"), System.Drawing.Image)
        Me.MainIcon.Location = New System.Drawing.Point(12, 12)
        Me.MainIcon.Name = "MainIcon"
        Me.MainIcon.Size = New System.Drawing.Size(64, 64)
        Me.MainIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MainIcon.TabIndex = 23
        Me.MainIcon.TabStop = False
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'About
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(470, 443)
        Me.Controls.Add(Me.AuthorContactMail)
        Me.Controls.Add(Me.AuthorContact_Label)
        Me.Controls.Add(Me.License1)
        Me.Controls.Add(Me.License_Label)
        Me.Controls.Add(Me.MainIcon)
        Me.Controls.Add(Me.ProgramDescription_Label)
        Me.Controls.Add(Me.ProgramName)
        Me.Controls.Add(Me.ProgramWebsite)
        Me.Controls.Add(Me.ProgramVersion)
        Me.Controls.Add(Me.AuthorContact)
        Me.Controls.Add(Me.ProgramCopyright)
        Me.Controls.Add(Me.License3)
        Me.Controls.Add(Me.ProgramDescription)
        Me.Controls.Add(Me.License2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "introduction.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About ZALVEBEX Tools"
        CType(Me.MainIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
