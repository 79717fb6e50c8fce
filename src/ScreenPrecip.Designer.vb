<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenPrecip
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenPrecip))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.EndDayEntry_Label = New System.Windows.Forms.Label
        Me.EndMonthEntry_Label = New System.Windows.Forms.Label
        Me.EndYearEntry_Label = New System.Windows.Forms.Label
        Me.StartDayEntry_Label = New System.Windows.Forms.Label
        Me.StartMonthEntry_Label = New System.Windows.Forms.Label
        Me.StartYearEntry_Label = New System.Windows.Forms.Label
        Me.EndDayEntry = New System.Windows.Forms.TextBox
        Me.EndMonthEntry = New System.Windows.Forms.TextBox
        Me.EndYearEntry = New System.Windows.Forms.TextBox
        Me.StartDayEntry = New System.Windows.Forms.TextBox
        Me.StartMonthEntry = New System.Windows.Forms.TextBox
        Me.StartYearEntry = New System.Windows.Forms.TextBox
        Me.EndDate_Label = New System.Windows.Forms.Label
        Me.StartDate_Label = New System.Windows.Forms.Label
        Me.PrecipColumnEntry = New System.Windows.Forms.TextBox
        Me.PrecipColumn_Label = New System.Windows.Forms.Label
        Me.HistDataRowStart = New System.Windows.Forms.TextBox
        Me.HistDataRowStart_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.HistoricalLocation_Label = New System.Windows.Forms.Label
        Me.HistoricalSelect_Button = New System.Windows.Forms.Button
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(6, 440)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 47
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(595, 410)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 33
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(3, 410)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 32
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(35, 410)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(560, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 31
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(248, 364)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 3
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 256)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(616, 94)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(192, 58)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(304, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 58)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(168, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(192, 27)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(266, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 26)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 13
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(464, 26)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.EndDayEntry_Label)
        Me.InputGroup.Controls.Add(Me.EndMonthEntry_Label)
        Me.InputGroup.Controls.Add(Me.EndYearEntry_Label)
        Me.InputGroup.Controls.Add(Me.StartDayEntry_Label)
        Me.InputGroup.Controls.Add(Me.StartMonthEntry_Label)
        Me.InputGroup.Controls.Add(Me.StartYearEntry_Label)
        Me.InputGroup.Controls.Add(Me.EndDayEntry)
        Me.InputGroup.Controls.Add(Me.EndMonthEntry)
        Me.InputGroup.Controls.Add(Me.EndYearEntry)
        Me.InputGroup.Controls.Add(Me.StartDayEntry)
        Me.InputGroup.Controls.Add(Me.StartMonthEntry)
        Me.InputGroup.Controls.Add(Me.StartYearEntry)
        Me.InputGroup.Controls.Add(Me.EndDate_Label)
        Me.InputGroup.Controls.Add(Me.StartDate_Label)
        Me.InputGroup.Controls.Add(Me.PrecipColumnEntry)
        Me.InputGroup.Controls.Add(Me.PrecipColumn_Label)
        Me.InputGroup.Controls.Add(Me.HistDataRowStart)
        Me.InputGroup.Controls.Add(Me.HistDataRowStart_Label)
        Me.InputGroup.Controls.Add(Me.InputFileLocation)
        Me.InputGroup.Controls.Add(Me.HistoricalLocation_Label)
        Me.InputGroup.Controls.Add(Me.HistoricalSelect_Button)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(616, 238)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'EndDayEntry_Label
        '
        Me.EndDayEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDayEntry_Label.Location = New System.Drawing.Point(335, 207)
        Me.EndDayEntry_Label.Name = "EndDayEntry_Label"
        Me.EndDayEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.EndDayEntry_Label.TabIndex = 70
        Me.EndDayEntry_Label.Text = "Day"
        Me.EndDayEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndMonthEntry_Label
        '
        Me.EndMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonthEntry_Label.Location = New System.Drawing.Point(264, 207)
        Me.EndMonthEntry_Label.Name = "EndMonthEntry_Label"
        Me.EndMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.EndMonthEntry_Label.TabIndex = 69
        Me.EndMonthEntry_Label.Text = "Month"
        Me.EndMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndYearEntry_Label
        '
        Me.EndYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry_Label.Location = New System.Drawing.Point(191, 207)
        Me.EndYearEntry_Label.Name = "EndYearEntry_Label"
        Me.EndYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.EndYearEntry_Label.TabIndex = 68
        Me.EndYearEntry_Label.Text = "Year"
        Me.EndYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDayEntry_Label
        '
        Me.StartDayEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDayEntry_Label.Location = New System.Drawing.Point(335, 151)
        Me.StartDayEntry_Label.Name = "StartDayEntry_Label"
        Me.StartDayEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartDayEntry_Label.TabIndex = 67
        Me.StartDayEntry_Label.Text = "Day"
        Me.StartDayEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartMonthEntry_Label
        '
        Me.StartMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthEntry_Label.Location = New System.Drawing.Point(264, 151)
        Me.StartMonthEntry_Label.Name = "StartMonthEntry_Label"
        Me.StartMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartMonthEntry_Label.TabIndex = 66
        Me.StartMonthEntry_Label.Text = "Month"
        Me.StartMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartYearEntry_Label
        '
        Me.StartYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry_Label.Location = New System.Drawing.Point(192, 151)
        Me.StartYearEntry_Label.Name = "StartYearEntry_Label"
        Me.StartYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartYearEntry_Label.TabIndex = 65
        Me.StartYearEntry_Label.Text = "Year"
        Me.StartYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndDayEntry
        '
        Me.EndDayEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDayEntry.Location = New System.Drawing.Point(335, 183)
        Me.EndDayEntry.Name = "EndDayEntry"
        Me.EndDayEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndDayEntry.TabIndex = 9
        '
        'EndMonthEntry
        '
        Me.EndMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonthEntry.Location = New System.Drawing.Point(264, 183)
        Me.EndMonthEntry.Name = "EndMonthEntry"
        Me.EndMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndMonthEntry.TabIndex = 8
        '
        'EndYearEntry
        '
        Me.EndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry.Location = New System.Drawing.Point(192, 183)
        Me.EndYearEntry.Name = "EndYearEntry"
        Me.EndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndYearEntry.TabIndex = 7
        '
        'StartDayEntry
        '
        Me.StartDayEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDayEntry.Location = New System.Drawing.Point(335, 127)
        Me.StartDayEntry.Name = "StartDayEntry"
        Me.StartDayEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartDayEntry.TabIndex = 6
        '
        'StartMonthEntry
        '
        Me.StartMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthEntry.Location = New System.Drawing.Point(264, 127)
        Me.StartMonthEntry.Name = "StartMonthEntry"
        Me.StartMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartMonthEntry.TabIndex = 5
        '
        'StartYearEntry
        '
        Me.StartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry.Location = New System.Drawing.Point(192, 127)
        Me.StartYearEntry.Name = "StartYearEntry"
        Me.StartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartYearEntry.TabIndex = 4
        '
        'EndDate_Label
        '
        Me.EndDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDate_Label.Location = New System.Drawing.Point(8, 183)
        Me.EndDate_Label.Name = "EndDate_Label"
        Me.EndDate_Label.Size = New System.Drawing.Size(176, 48)
        Me.EndDate_Label.TabIndex = 64
        Me.EndDate_Label.Text = "Date to End Quality Check:"
        Me.EndDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartDate_Label
        '
        Me.StartDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDate_Label.Location = New System.Drawing.Point(8, 127)
        Me.StartDate_Label.Name = "StartDate_Label"
        Me.StartDate_Label.Size = New System.Drawing.Size(176, 48)
        Me.StartDate_Label.TabIndex = 63
        Me.StartDate_Label.Text = "Date to Start Quality Check:"
        Me.StartDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrecipColumnEntry
        '
        Me.PrecipColumnEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipColumnEntry.Location = New System.Drawing.Point(192, 94)
        Me.PrecipColumnEntry.Name = "PrecipColumnEntry"
        Me.PrecipColumnEntry.Size = New System.Drawing.Size(56, 22)
        Me.PrecipColumnEntry.TabIndex = 3
        '
        'PrecipColumn_Label
        '
        Me.PrecipColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipColumn_Label.Location = New System.Drawing.Point(8, 93)
        Me.PrecipColumn_Label.Name = "PrecipColumn_Label"
        Me.PrecipColumn_Label.Size = New System.Drawing.Size(176, 24)
        Me.PrecipColumn_Label.TabIndex = 39
        Me.PrecipColumn_Label.Text = "Precipitation Data Column:"
        Me.PrecipColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistDataRowStart
        '
        Me.HistDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart.Location = New System.Drawing.Point(192, 60)
        Me.HistDataRowStart.Name = "HistDataRowStart"
        Me.HistDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.HistDataRowStart.TabIndex = 2
        '
        'HistDataRowStart_Label
        '
        Me.HistDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart_Label.Location = New System.Drawing.Point(8, 59)
        Me.HistDataRowStart_Label.Name = "HistDataRowStart_Label"
        Me.HistDataRowStart_Label.Size = New System.Drawing.Size(176, 24)
        Me.HistDataRowStart_Label.TabIndex = 34
        Me.HistDataRowStart_Label.Text = "Start Row:"
        Me.HistDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(192, 26)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(266, 22)
        Me.InputFileLocation.TabIndex = 8
        Me.InputFileLocation.TabStop = False
        '
        'HistoricalLocation_Label
        '
        Me.HistoricalLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.HistoricalLocation_Label.Name = "HistoricalLocation_Label"
        Me.HistoricalLocation_Label.Size = New System.Drawing.Size(176, 24)
        Me.HistoricalLocation_Label.TabIndex = 7
        Me.HistoricalLocation_Label.Text = "Precipitation File:"
        Me.HistoricalLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalSelect_Button
        '
        Me.HistoricalSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.HistoricalSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.HistoricalSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HistoricalSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalSelect_Button.Location = New System.Drawing.Point(464, 24)
        Me.HistoricalSelect_Button.Name = "HistoricalSelect_Button"
        Me.HistoricalSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.HistoricalSelect_Button.TabIndex = 1
        Me.HistoricalSelect_Button.Text = "Browse..."
        Me.HistoricalSelect_Button.UseVisualStyleBackColor = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'ScreenPrecip
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(642, 463)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "screenprecip.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScreenPrecip"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Screen Precipitation Data"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EndDayEntry_Label As System.Windows.Forms.Label
    Friend WithEvents EndMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents EndYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents StartDayEntry_Label As System.Windows.Forms.Label
    Friend WithEvents StartMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents StartYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents EndDayEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartDayEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndDate_Label As System.Windows.Forms.Label
    Friend WithEvents StartDate_Label As System.Windows.Forms.Label
    Friend WithEvents PrecipColumnEntry As System.Windows.Forms.TextBox
    Friend WithEvents PrecipColumn_Label As System.Windows.Forms.Label
    Friend WithEvents HistDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HistDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HistoricalLocation_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalSelect_Button As System.Windows.Forms.Button
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
