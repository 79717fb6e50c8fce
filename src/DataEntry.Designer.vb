Partial Class DataEntry
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents MissingDaysDetailsDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents MissingDays_Label As System.Windows.Forms.Label
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DuplicateEntry_Label As System.Windows.Forms.Label
    Friend WithEvents DuplicateEntryDetailsDisplay As System.Windows.Forms.TextBox
    Friend WithEvents DataColumnsEntry As System.Windows.Forms.TextBox

    '-------------------------------------------------------------------------------
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider

    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataEntry))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.DataColumnsEntry = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DuplicateEntry_Label = New System.Windows.Forms.Label()
        Me.DuplicateEntryDetailsDisplay = New System.Windows.Forms.TextBox()
        Me.Status_Label = New System.Windows.Forms.Label()
        Me.MissingDaysDetailsDisplay = New System.Windows.Forms.TextBox()
        Me.Percent0 = New System.Windows.Forms.Label()
        Me.Percent100 = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.MissingDays_Label = New System.Windows.Forms.Label()
        Me.DataRowStart = New System.Windows.Forms.TextBox()
        Me.HeaderRows_Label = New System.Windows.Forms.Label()
        Me.Run = New System.Windows.Forms.Button()
        Me.InputFileLocation = New System.Windows.Forms.TextBox()
        Me.FileLocation_Label = New System.Windows.Forms.Label()
        Me.FileSelect_Button = New System.Windows.Forms.Button()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'DataColumnsEntry
        '
        Me.DataColumnsEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumnsEntry.Location = New System.Drawing.Point(566, 36)
        Me.DataColumnsEntry.Name = "DataColumnsEntry"
        Me.DataColumnsEntry.Size = New System.Drawing.Size(56, 22)
        Me.DataColumnsEntry.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(384, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 24)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Number of Data Columns:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DuplicateEntry_Label
        '
        Me.DuplicateEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.DuplicateEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DuplicateEntry_Label.Location = New System.Drawing.Point(368, 116)
        Me.DuplicateEntry_Label.Name = "DuplicateEntry_Label"
        Me.DuplicateEntry_Label.Size = New System.Drawing.Size(331, 32)
        Me.DuplicateEntry_Label.TabIndex = 51
        Me.DuplicateEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DuplicateEntryDetailsDisplay
        '
        Me.DuplicateEntryDetailsDisplay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DuplicateEntryDetailsDisplay.Location = New System.Drawing.Point(368, 157)
        Me.DuplicateEntryDetailsDisplay.Multiline = True
        Me.DuplicateEntryDetailsDisplay.Name = "DuplicateEntryDetailsDisplay"
        Me.DuplicateEntryDetailsDisplay.ReadOnly = True
        Me.DuplicateEntryDetailsDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DuplicateEntryDetailsDisplay.Size = New System.Drawing.Size(331, 248)
        Me.DuplicateEntryDetailsDisplay.TabIndex = 50
        Me.DuplicateEntryDetailsDisplay.TabStop = False
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(5, 442)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 49
        Me.Status_Label.Text = "Status:  Ready"
        '
        'MissingDaysDetailsDisplay
        '
        Me.MissingDaysDetailsDisplay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MissingDaysDetailsDisplay.Location = New System.Drawing.Point(12, 157)
        Me.MissingDaysDetailsDisplay.Multiline = True
        Me.MissingDaysDetailsDisplay.Name = "MissingDaysDetailsDisplay"
        Me.MissingDaysDetailsDisplay.ReadOnly = True
        Me.MissingDaysDetailsDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MissingDaysDetailsDisplay.Size = New System.Drawing.Size(331, 248)
        Me.MissingDaysDetailsDisplay.TabIndex = 48
        Me.MissingDaysDetailsDisplay.TabStop = False
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(2, 413)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 47
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(666, 414)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 46
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(37, 414)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(632, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 45
        '
        'MissingDays_Label
        '
        Me.MissingDays_Label.BackColor = System.Drawing.Color.Transparent
        Me.MissingDays_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MissingDays_Label.Location = New System.Drawing.Point(12, 116)
        Me.MissingDays_Label.Name = "MissingDays_Label"
        Me.MissingDays_Label.Size = New System.Drawing.Size(331, 32)
        Me.MissingDays_Label.TabIndex = 44
        Me.MissingDays_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(566, 10)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.BackColor = System.Drawing.Color.Transparent
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(384, 9)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(85, 24)
        Me.HeaderRows_Label.TabIndex = 43
        Me.HeaderRows_Label.Text = "Start Row:"
        Me.HeaderRows_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(284, 72)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(20, 36)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(343, 22)
        Me.InputFileLocation.TabIndex = 42
        Me.InputFileLocation.TabStop = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.BackColor = System.Drawing.Color.Transparent
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(12, 9)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(85, 24)
        Me.FileLocation_Label.TabIndex = 41
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileSelect_Button
        '
        Me.FileSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSelect_Button.Location = New System.Drawing.Point(219, 9)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'DataEntry
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(712, 465)
        Me.Controls.Add(Me.DataColumnsEntry)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MissingDaysDetailsDisplay)
        Me.Controls.Add(Me.DuplicateEntry_Label)
        Me.Controls.Add(Me.FileSelect_Button)
        Me.Controls.Add(Me.DuplicateEntryDetailsDisplay)
        Me.Controls.Add(Me.FileLocation_Label)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.InputFileLocation)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.HeaderRows_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.DataRowStart)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.MissingDays_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "dataentry.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataEntry"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Entry and Gap Quality Control"
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
