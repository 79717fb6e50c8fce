Partial Class DailyMean
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DailyMean))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.OutputUnitsPanel = New System.Windows.Forms.Panel
        Me.OutputDegC = New System.Windows.Forms.RadioButton
        Me.OutputDegF = New System.Windows.Forms.RadioButton
        Me.OutputUnits_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputBrowse = New System.Windows.Forms.Button
        Me.ModernInputGroup = New System.Windows.Forms.GroupBox
        Me.TopHourCorrection = New System.Windows.Forms.TextBox
        Me.TopHourCorrection_Label = New System.Windows.Forms.Label
        Me.SunriseSunsetDataStart = New System.Windows.Forms.TextBox
        Me.SunriseSunsetDataStart_Label = New System.Windows.Forms.Label
        Me.SunriseSunsetBrowse = New System.Windows.Forms.Button
        Me.SunriseSunsetFileLocation = New System.Windows.Forms.TextBox
        Me.SunriseSunset_Label = New System.Windows.Forms.Label
        Me.SecondObPanel = New System.Windows.Forms.Panel
        Me.SecondObPM = New System.Windows.Forms.RadioButton
        Me.SecondObEve = New System.Windows.Forms.RadioButton
        Me.SecondOb_Label = New System.Windows.Forms.Label
        Me.Time3 = New System.Windows.Forms.ComboBox
        Me.ModernBrowse = New System.Windows.Forms.Button
        Me.ModDataRowStart = New System.Windows.Forms.TextBox
        Me.ModDataRowStart_Label = New System.Windows.Forms.Label
        Me.Time2 = New System.Windows.Forms.ComboBox
        Me.Time1 = New System.Windows.Forms.ComboBox
        Me.RangeSelect_Label = New System.Windows.Forms.Label
        Me.SolarTimeCorrection = New System.Windows.Forms.TextBox
        Me.SolarTimeCorrection_Label = New System.Windows.Forms.Label
        Me.ModernUnitsPanel = New System.Windows.Forms.Panel
        Me.ModernDegC = New System.Windows.Forms.RadioButton
        Me.ModernDegF = New System.Windows.Forms.RadioButton
        Me.ModernUnits_Label = New System.Windows.Forms.Label
        Me.ModernFileLocation = New System.Windows.Forms.TextBox
        Me.ModernLocation_Label = New System.Windows.Forms.Label
        Me.HistoricalInputGroup = New System.Windows.Forms.GroupBox
        Me.Column3 = New System.Windows.Forms.TextBox
        Me.Column2 = New System.Windows.Forms.TextBox
        Me.Column1 = New System.Windows.Forms.TextBox
        Me.ColumnEntry_Label = New System.Windows.Forms.Label
        Me.HistDataRowStart = New System.Windows.Forms.TextBox
        Me.HistDataRowStart_Label = New System.Windows.Forms.Label
        Me.HistoricalUnitsPanel = New System.Windows.Forms.Panel
        Me.HistoricalDegC = New System.Windows.Forms.RadioButton
        Me.HistoricalDegF = New System.Windows.Forms.RadioButton
        Me.HistoricalUnits_Label = New System.Windows.Forms.Label
        Me.HistoricalFileLocation = New System.Windows.Forms.TextBox
        Me.HistoricalLocation_Label = New System.Windows.Forms.Label
        Me.HistoricalBrowse = New System.Windows.Forms.Button
        Me.TempFormatGroup = New System.Windows.Forms.GroupBox
        Me.TempFormatPanel = New System.Windows.Forms.Panel
        Me.MinMax = New System.Windows.Forms.RadioButton
        Me.HourlyThree = New System.Windows.Forms.RadioButton
        Me.HourlyTwo = New System.Windows.Forms.RadioButton
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.OutputUnitsPanel.SuspendLayout()
        Me.ModernInputGroup.SuspendLayout()
        Me.SecondObPanel.SuspendLayout()
        Me.ModernUnitsPanel.SuspendLayout()
        Me.HistoricalInputGroup.SuspendLayout()
        Me.HistoricalUnitsPanel.SuspendLayout()
        Me.TempFormatGroup.SuspendLayout()
        Me.TempFormatPanel.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(6, 770)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 47
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(597, 739)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 37
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(2, 740)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 36
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(37, 740)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(560, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 35
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(248, 694)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 5
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.OutputUnitsPanel)
        Me.OutputGroup.Controls.Add(Me.OutputUnits_Label)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.OutputBrowse)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(11, 552)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(616, 127)
        Me.OutputGroup.TabIndex = 4
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'OutputUnitsPanel
        '
        Me.OutputUnitsPanel.Controls.Add(Me.OutputDegC)
        Me.OutputUnitsPanel.Controls.Add(Me.OutputDegF)
        Me.OutputUnitsPanel.Location = New System.Drawing.Point(194, 51)
        Me.OutputUnitsPanel.Name = "OutputUnitsPanel"
        Me.OutputUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.OutputUnitsPanel.TabIndex = 2
        Me.OutputUnitsPanel.TabStop = True
        '
        'OutputDegC
        '
        Me.OutputDegC.Checked = True
        Me.OutputDegC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputDegC.Location = New System.Drawing.Point(8, 8)
        Me.OutputDegC.Name = "OutputDegC"
        Me.OutputDegC.Size = New System.Drawing.Size(64, 24)
        Me.OutputDegC.TabIndex = 3
        Me.OutputDegC.TabStop = True
        '
        'OutputDegF
        '
        Me.OutputDegF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputDegF.Location = New System.Drawing.Point(80, 8)
        Me.OutputDegF.Name = "OutputDegF"
        Me.OutputDegF.Size = New System.Drawing.Size(64, 24)
        Me.OutputDegF.TabIndex = 4
        '
        'OutputUnits_Label
        '
        Me.OutputUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputUnits_Label.Location = New System.Drawing.Point(8, 59)
        Me.OutputUnits_Label.Name = "OutputUnits_Label"
        Me.OutputUnits_Label.Size = New System.Drawing.Size(201, 24)
        Me.OutputUnits_Label.TabIndex = 33
        Me.OutputUnits_Label.Text = "Temperature Units:"
        Me.OutputUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(194, 91)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(264, 22)
        Me.HeaderInfo.TabIndex = 5
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 91)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(201, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(193, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 13
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputBrowse
        '
        Me.OutputBrowse.BackColor = System.Drawing.Color.Gainsboro
        Me.OutputBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.OutputBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OutputBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputBrowse.Location = New System.Drawing.Point(464, 24)
        Me.OutputBrowse.Name = "OutputBrowse"
        Me.OutputBrowse.Size = New System.Drawing.Size(144, 24)
        Me.OutputBrowse.TabIndex = 1
        Me.OutputBrowse.Text = "Browse..."
        Me.OutputBrowse.UseVisualStyleBackColor = False
        '
        'ModernInputGroup
        '
        Me.ModernInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.ModernInputGroup.Controls.Add(Me.TopHourCorrection)
        Me.ModernInputGroup.Controls.Add(Me.TopHourCorrection_Label)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetDataStart)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetDataStart_Label)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetBrowse)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetFileLocation)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunset_Label)
        Me.ModernInputGroup.Controls.Add(Me.SecondObPanel)
        Me.ModernInputGroup.Controls.Add(Me.SecondOb_Label)
        Me.ModernInputGroup.Controls.Add(Me.Time3)
        Me.ModernInputGroup.Controls.Add(Me.ModernBrowse)
        Me.ModernInputGroup.Controls.Add(Me.ModDataRowStart)
        Me.ModernInputGroup.Controls.Add(Me.ModDataRowStart_Label)
        Me.ModernInputGroup.Controls.Add(Me.Time2)
        Me.ModernInputGroup.Controls.Add(Me.Time1)
        Me.ModernInputGroup.Controls.Add(Me.RangeSelect_Label)
        Me.ModernInputGroup.Controls.Add(Me.SolarTimeCorrection)
        Me.ModernInputGroup.Controls.Add(Me.SolarTimeCorrection_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernUnitsPanel)
        Me.ModernInputGroup.Controls.Add(Me.ModernUnits_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernFileLocation)
        Me.ModernInputGroup.Controls.Add(Me.ModernLocation_Label)
        Me.ModernInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernInputGroup.Location = New System.Drawing.Point(11, 237)
        Me.ModernInputGroup.Name = "ModernInputGroup"
        Me.ModernInputGroup.Size = New System.Drawing.Size(616, 309)
        Me.ModernInputGroup.TabIndex = 3
        Me.ModernInputGroup.TabStop = False
        Me.ModernInputGroup.Text = "Modern Input"
        '
        'TopHourCorrection
        '
        Me.TopHourCorrection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopHourCorrection.Location = New System.Drawing.Point(266, 121)
        Me.TopHourCorrection.Name = "TopHourCorrection"
        Me.TopHourCorrection.Size = New System.Drawing.Size(56, 22)
        Me.TopHourCorrection.TabIndex = 61
        Me.TopHourCorrection.Text = "20"
        '
        'TopHourCorrection_Label
        '
        Me.TopHourCorrection_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopHourCorrection_Label.Location = New System.Drawing.Point(9, 120)
        Me.TopHourCorrection_Label.Name = "TopHourCorrection_Label"
        Me.TopHourCorrection_Label.Size = New System.Drawing.Size(241, 24)
        Me.TopHourCorrection_Label.TabIndex = 62
        Me.TopHourCorrection_Label.Text = "Top of the Hour Correction (minutes):"
        Me.TopHourCorrection_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SunriseSunsetDataStart
        '
        Me.SunriseSunsetDataStart.Enabled = False
        Me.SunriseSunsetDataStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetDataStart.Location = New System.Drawing.Point(266, 276)
        Me.SunriseSunsetDataStart.Name = "SunriseSunsetDataStart"
        Me.SunriseSunsetDataStart.Size = New System.Drawing.Size(56, 22)
        Me.SunriseSunsetDataStart.TabIndex = 14
        '
        'SunriseSunsetDataStart_Label
        '
        Me.SunriseSunsetDataStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetDataStart_Label.Location = New System.Drawing.Point(8, 275)
        Me.SunriseSunsetDataStart_Label.Name = "SunriseSunsetDataStart_Label"
        Me.SunriseSunsetDataStart_Label.Size = New System.Drawing.Size(201, 24)
        Me.SunriseSunsetDataStart_Label.TabIndex = 53
        Me.SunriseSunsetDataStart_Label.Text = "Sunrise/Sunset Start Row:"
        Me.SunriseSunsetDataStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SunriseSunsetBrowse
        '
        Me.SunriseSunsetBrowse.BackColor = System.Drawing.Color.Gainsboro
        Me.SunriseSunsetBrowse.Enabled = False
        Me.SunriseSunsetBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.SunriseSunsetBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SunriseSunsetBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetBrowse.Location = New System.Drawing.Point(464, 244)
        Me.SunriseSunsetBrowse.Name = "SunriseSunsetBrowse"
        Me.SunriseSunsetBrowse.Size = New System.Drawing.Size(144, 24)
        Me.SunriseSunsetBrowse.TabIndex = 13
        Me.SunriseSunsetBrowse.Text = "Browse..."
        Me.SunriseSunsetBrowse.UseVisualStyleBackColor = False
        '
        'SunriseSunsetFileLocation
        '
        Me.SunriseSunsetFileLocation.Enabled = False
        Me.SunriseSunsetFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetFileLocation.Location = New System.Drawing.Point(193, 245)
        Me.SunriseSunsetFileLocation.Name = "SunriseSunsetFileLocation"
        Me.SunriseSunsetFileLocation.ReadOnly = True
        Me.SunriseSunsetFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.SunriseSunsetFileLocation.TabIndex = 51
        Me.SunriseSunsetFileLocation.TabStop = False
        '
        'SunriseSunset_Label
        '
        Me.SunriseSunset_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunset_Label.Location = New System.Drawing.Point(8, 243)
        Me.SunriseSunset_Label.Name = "SunriseSunset_Label"
        Me.SunriseSunset_Label.Size = New System.Drawing.Size(168, 24)
        Me.SunriseSunset_Label.TabIndex = 50
        Me.SunriseSunset_Label.Text = "Sunrise/Sunset File:"
        Me.SunriseSunset_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SecondObPanel
        '
        Me.SecondObPanel.Controls.Add(Me.SecondObPM)
        Me.SecondObPanel.Controls.Add(Me.SecondObEve)
        Me.SecondObPanel.Enabled = False
        Me.SecondObPanel.Location = New System.Drawing.Point(266, 175)
        Me.SecondObPanel.Name = "SecondObPanel"
        Me.SecondObPanel.Size = New System.Drawing.Size(237, 32)
        Me.SecondObPanel.TabIndex = 7
        Me.SecondObPanel.TabStop = True
        '
        'SecondObPM
        '
        Me.SecondObPM.Checked = True
        Me.SecondObPM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondObPM.Location = New System.Drawing.Point(5, 5)
        Me.SecondObPM.Name = "SecondObPM"
        Me.SecondObPM.Size = New System.Drawing.Size(97, 24)
        Me.SecondObPM.TabIndex = 8
        Me.SecondObPM.TabStop = True
        Me.SecondObPM.Text = "Afternoon"
        '
        'SecondObEve
        '
        Me.SecondObEve.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondObEve.Location = New System.Drawing.Point(111, 5)
        Me.SecondObEve.Name = "SecondObEve"
        Me.SecondObEve.Size = New System.Drawing.Size(98, 24)
        Me.SecondObEve.TabIndex = 9
        Me.SecondObEve.Text = "Evening"
        '
        'SecondOb_Label
        '
        Me.SecondOb_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOb_Label.Location = New System.Drawing.Point(8, 181)
        Me.SecondOb_Label.Name = "SecondOb_Label"
        Me.SecondOb_Label.Size = New System.Drawing.Size(201, 24)
        Me.SecondOb_Label.TabIndex = 47
        Me.SecondOb_Label.Text = "Second Daily Observation:"
        Me.SecondOb_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Time3
        '
        Me.Time3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Time3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time3.Items.AddRange(New Object() {"6 p.m.", "7 p.m.", "8 p.m.", "9 p.m.", "10 p.m.", "11 p.m."})
        Me.Time3.Location = New System.Drawing.Point(487, 213)
        Me.Time3.Name = "Time3"
        Me.Time3.Size = New System.Drawing.Size(96, 24)
        Me.Time3.TabIndex = 12
        '
        'ModernBrowse
        '
        Me.ModernBrowse.BackColor = System.Drawing.Color.Gainsboro
        Me.ModernBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ModernBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ModernBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernBrowse.Location = New System.Drawing.Point(464, 25)
        Me.ModernBrowse.Name = "ModernBrowse"
        Me.ModernBrowse.Size = New System.Drawing.Size(144, 24)
        Me.ModernBrowse.TabIndex = 1
        Me.ModernBrowse.Text = "Browse..."
        Me.ModernBrowse.UseVisualStyleBackColor = False
        '
        'ModDataRowStart
        '
        Me.ModDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModDataRowStart.Location = New System.Drawing.Point(266, 91)
        Me.ModDataRowStart.Name = "ModDataRowStart"
        Me.ModDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.ModDataRowStart.TabIndex = 5
        '
        'ModDataRowStart_Label
        '
        Me.ModDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModDataRowStart_Label.Location = New System.Drawing.Point(8, 90)
        Me.ModDataRowStart_Label.Name = "ModDataRowStart_Label"
        Me.ModDataRowStart_Label.Size = New System.Drawing.Size(201, 24)
        Me.ModDataRowStart_Label.TabIndex = 46
        Me.ModDataRowStart_Label.Text = "Modern Start Row:"
        Me.ModDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Time2
        '
        Me.Time2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Time2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time2.Items.AddRange(New Object() {"12 p.m.", "1 p.m.", "2 p.m.", "3 p.m.", "4 p.m.", "5 p.m.", "Sunset"})
        Me.Time2.Location = New System.Drawing.Point(376, 213)
        Me.Time2.Name = "Time2"
        Me.Time2.Size = New System.Drawing.Size(96, 24)
        Me.Time2.TabIndex = 11
        '
        'Time1
        '
        Me.Time1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Time1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time1.Items.AddRange(New Object() {"Sunrise", "6 a.m.", "7 a.m.", "8 a.m.", "9 a.m.", "10 a.m.", "11 a.m."})
        Me.Time1.Location = New System.Drawing.Point(266, 213)
        Me.Time1.Name = "Time1"
        Me.Time1.Size = New System.Drawing.Size(96, 24)
        Me.Time1.TabIndex = 10
        '
        'RangeSelect_Label
        '
        Me.RangeSelect_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeSelect_Label.Location = New System.Drawing.Point(8, 212)
        Me.RangeSelect_Label.Name = "RangeSelect_Label"
        Me.RangeSelect_Label.Size = New System.Drawing.Size(201, 24)
        Me.RangeSelect_Label.TabIndex = 40
        Me.RangeSelect_Label.Text = "Times to Compare:"
        Me.RangeSelect_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SolarTimeCorrection
        '
        Me.SolarTimeCorrection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SolarTimeCorrection.Location = New System.Drawing.Point(266, 152)
        Me.SolarTimeCorrection.Name = "SolarTimeCorrection"
        Me.SolarTimeCorrection.Size = New System.Drawing.Size(56, 22)
        Me.SolarTimeCorrection.TabIndex = 6
        '
        'SolarTimeCorrection_Label
        '
        Me.SolarTimeCorrection_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SolarTimeCorrection_Label.Location = New System.Drawing.Point(8, 151)
        Me.SolarTimeCorrection_Label.Name = "SolarTimeCorrection_Label"
        Me.SolarTimeCorrection_Label.Size = New System.Drawing.Size(201, 24)
        Me.SolarTimeCorrection_Label.TabIndex = 35
        Me.SolarTimeCorrection_Label.Text = "Solar Time Correction (minutes):"
        Me.SolarTimeCorrection_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernUnitsPanel
        '
        Me.ModernUnitsPanel.Controls.Add(Me.ModernDegC)
        Me.ModernUnitsPanel.Controls.Add(Me.ModernDegF)
        Me.ModernUnitsPanel.Location = New System.Drawing.Point(266, 50)
        Me.ModernUnitsPanel.Name = "ModernUnitsPanel"
        Me.ModernUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.ModernUnitsPanel.TabIndex = 2
        Me.ModernUnitsPanel.TabStop = True
        '
        'ModernDegC
        '
        Me.ModernDegC.Checked = True
        Me.ModernDegC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernDegC.Location = New System.Drawing.Point(8, 8)
        Me.ModernDegC.Name = "ModernDegC"
        Me.ModernDegC.Size = New System.Drawing.Size(64, 24)
        Me.ModernDegC.TabIndex = 3
        Me.ModernDegC.TabStop = True
        '
        'ModernDegF
        '
        Me.ModernDegF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernDegF.Location = New System.Drawing.Point(80, 8)
        Me.ModernDegF.Name = "ModernDegF"
        Me.ModernDegF.Size = New System.Drawing.Size(64, 24)
        Me.ModernDegF.TabIndex = 4
        '
        'ModernUnits_Label
        '
        Me.ModernUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernUnits_Label.Location = New System.Drawing.Point(8, 58)
        Me.ModernUnits_Label.Name = "ModernUnits_Label"
        Me.ModernUnits_Label.Size = New System.Drawing.Size(201, 24)
        Me.ModernUnits_Label.TabIndex = 31
        Me.ModernUnits_Label.Text = "Temperature Units:"
        Me.ModernUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernFileLocation
        '
        Me.ModernFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernFileLocation.Location = New System.Drawing.Point(193, 26)
        Me.ModernFileLocation.Name = "ModernFileLocation"
        Me.ModernFileLocation.ReadOnly = True
        Me.ModernFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.ModernFileLocation.TabIndex = 7
        Me.ModernFileLocation.TabStop = False
        '
        'ModernLocation_Label
        '
        Me.ModernLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.ModernLocation_Label.Name = "ModernLocation_Label"
        Me.ModernLocation_Label.Size = New System.Drawing.Size(168, 24)
        Me.ModernLocation_Label.TabIndex = 6
        Me.ModernLocation_Label.Text = "Modern Temperature File:"
        Me.ModernLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalInputGroup
        '
        Me.HistoricalInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.HistoricalInputGroup.Controls.Add(Me.Column3)
        Me.HistoricalInputGroup.Controls.Add(Me.Column2)
        Me.HistoricalInputGroup.Controls.Add(Me.Column1)
        Me.HistoricalInputGroup.Controls.Add(Me.ColumnEntry_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistDataRowStart)
        Me.HistoricalInputGroup.Controls.Add(Me.HistDataRowStart_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalUnitsPanel)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalUnits_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalFileLocation)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalLocation_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalBrowse)
        Me.HistoricalInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalInputGroup.Location = New System.Drawing.Point(11, 82)
        Me.HistoricalInputGroup.Name = "HistoricalInputGroup"
        Me.HistoricalInputGroup.Size = New System.Drawing.Size(616, 151)
        Me.HistoricalInputGroup.TabIndex = 2
        Me.HistoricalInputGroup.TabStop = False
        Me.HistoricalInputGroup.Text = "Historical Input"
        '
        'Column3
        '
        Me.Column3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column3.Location = New System.Drawing.Point(367, 118)
        Me.Column3.Name = "Column3"
        Me.Column3.Size = New System.Drawing.Size(56, 22)
        Me.Column3.TabIndex = 8
        '
        'Column2
        '
        Me.Column2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column2.Location = New System.Drawing.Point(292, 118)
        Me.Column2.Name = "Column2"
        Me.Column2.Size = New System.Drawing.Size(56, 22)
        Me.Column2.TabIndex = 7
        '
        'Column1
        '
        Me.Column1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.Location = New System.Drawing.Point(219, 118)
        Me.Column1.Name = "Column1"
        Me.Column1.Size = New System.Drawing.Size(56, 22)
        Me.Column1.TabIndex = 6
        '
        'ColumnEntry_Label
        '
        Me.ColumnEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnEntry_Label.Location = New System.Drawing.Point(8, 117)
        Me.ColumnEntry_Label.Name = "ColumnEntry_Label"
        Me.ColumnEntry_Label.Size = New System.Drawing.Size(179, 24)
        Me.ColumnEntry_Label.TabIndex = 39
        Me.ColumnEntry_Label.Text = "Data Columns:"
        Me.ColumnEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistDataRowStart
        '
        Me.HistDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart.Location = New System.Drawing.Point(219, 87)
        Me.HistDataRowStart.Name = "HistDataRowStart"
        Me.HistDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.HistDataRowStart.TabIndex = 5
        '
        'HistDataRowStart_Label
        '
        Me.HistDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart_Label.Location = New System.Drawing.Point(8, 86)
        Me.HistDataRowStart_Label.Name = "HistDataRowStart_Label"
        Me.HistDataRowStart_Label.Size = New System.Drawing.Size(179, 24)
        Me.HistDataRowStart_Label.TabIndex = 34
        Me.HistDataRowStart_Label.Text = "Historical Start Row:"
        Me.HistDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalUnitsPanel
        '
        Me.HistoricalUnitsPanel.Controls.Add(Me.HistoricalDegC)
        Me.HistoricalUnitsPanel.Controls.Add(Me.HistoricalDegF)
        Me.HistoricalUnitsPanel.Location = New System.Drawing.Point(216, 49)
        Me.HistoricalUnitsPanel.Name = "HistoricalUnitsPanel"
        Me.HistoricalUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.HistoricalUnitsPanel.TabIndex = 2
        Me.HistoricalUnitsPanel.TabStop = True
        '
        'HistoricalDegC
        '
        Me.HistoricalDegC.Checked = True
        Me.HistoricalDegC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalDegC.Location = New System.Drawing.Point(8, 8)
        Me.HistoricalDegC.Name = "HistoricalDegC"
        Me.HistoricalDegC.Size = New System.Drawing.Size(64, 24)
        Me.HistoricalDegC.TabIndex = 3
        Me.HistoricalDegC.TabStop = True
        '
        'HistoricalDegF
        '
        Me.HistoricalDegF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalDegF.Location = New System.Drawing.Point(80, 8)
        Me.HistoricalDegF.Name = "HistoricalDegF"
        Me.HistoricalDegF.Size = New System.Drawing.Size(64, 24)
        Me.HistoricalDegF.TabIndex = 4
        '
        'HistoricalUnits_Label
        '
        Me.HistoricalUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalUnits_Label.Location = New System.Drawing.Point(8, 54)
        Me.HistoricalUnits_Label.Name = "HistoricalUnits_Label"
        Me.HistoricalUnits_Label.Size = New System.Drawing.Size(179, 24)
        Me.HistoricalUnits_Label.TabIndex = 32
        Me.HistoricalUnits_Label.Text = "Temperature Units:"
        Me.HistoricalUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalFileLocation
        '
        Me.HistoricalFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalFileLocation.Location = New System.Drawing.Point(193, 25)
        Me.HistoricalFileLocation.Name = "HistoricalFileLocation"
        Me.HistoricalFileLocation.ReadOnly = True
        Me.HistoricalFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.HistoricalFileLocation.TabIndex = 8
        Me.HistoricalFileLocation.TabStop = False
        '
        'HistoricalLocation_Label
        '
        Me.HistoricalLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.HistoricalLocation_Label.Name = "HistoricalLocation_Label"
        Me.HistoricalLocation_Label.Size = New System.Drawing.Size(179, 24)
        Me.HistoricalLocation_Label.TabIndex = 7
        Me.HistoricalLocation_Label.Text = "Historical Temperature File:"
        Me.HistoricalLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalBrowse
        '
        Me.HistoricalBrowse.BackColor = System.Drawing.Color.Gainsboro
        Me.HistoricalBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.HistoricalBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HistoricalBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalBrowse.Location = New System.Drawing.Point(464, 24)
        Me.HistoricalBrowse.Name = "HistoricalBrowse"
        Me.HistoricalBrowse.Size = New System.Drawing.Size(144, 24)
        Me.HistoricalBrowse.TabIndex = 1
        Me.HistoricalBrowse.Text = "Browse..."
        Me.HistoricalBrowse.UseVisualStyleBackColor = False
        '
        'TempFormatGroup
        '
        Me.TempFormatGroup.BackColor = System.Drawing.Color.Transparent
        Me.TempFormatGroup.Controls.Add(Me.TempFormatPanel)
        Me.TempFormatGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempFormatGroup.Location = New System.Drawing.Point(12, 12)
        Me.TempFormatGroup.Name = "TempFormatGroup"
        Me.TempFormatGroup.Size = New System.Drawing.Size(615, 64)
        Me.TempFormatGroup.TabIndex = 1
        Me.TempFormatGroup.TabStop = False
        Me.TempFormatGroup.Text = "Temperature Format"
        '
        'TempFormatPanel
        '
        Me.TempFormatPanel.Controls.Add(Me.MinMax)
        Me.TempFormatPanel.Controls.Add(Me.HourlyThree)
        Me.TempFormatPanel.Controls.Add(Me.HourlyTwo)
        Me.TempFormatPanel.Location = New System.Drawing.Point(3, 21)
        Me.TempFormatPanel.Name = "TempFormatPanel"
        Me.TempFormatPanel.Size = New System.Drawing.Size(605, 32)
        Me.TempFormatPanel.TabIndex = 3
        Me.TempFormatPanel.TabStop = True
        '
        'MinMax
        '
        Me.MinMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinMax.Location = New System.Drawing.Point(410, 8)
        Me.MinMax.Name = "MinMax"
        Me.MinMax.Size = New System.Drawing.Size(143, 24)
        Me.MinMax.TabIndex = 3
        Me.MinMax.Text = "Minimum/Maximum"
        '
        'HourlyThree
        '
        Me.HourlyThree.Checked = True
        Me.HourlyThree.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourlyThree.Location = New System.Drawing.Point(8, 8)
        Me.HourlyThree.Name = "HourlyThree"
        Me.HourlyThree.Size = New System.Drawing.Size(198, 24)
        Me.HourlyThree.TabIndex = 1
        Me.HourlyThree.TabStop = True
        Me.HourlyThree.Text = "Hourly Three Times per Day"
        '
        'HourlyTwo
        '
        Me.HourlyTwo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourlyTwo.Location = New System.Drawing.Point(212, 8)
        Me.HourlyTwo.Name = "HourlyTwo"
        Me.HourlyTwo.Size = New System.Drawing.Size(192, 24)
        Me.HourlyTwo.TabIndex = 2
        Me.HourlyTwo.Text = "Hourly Two Times per Day"
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'DailyMean
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(641, 792)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.TempFormatGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.HistoricalInputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.ModernInputGroup)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.OutputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "dailymean.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DailyMean"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compute Daily Mean Temperatures"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.OutputUnitsPanel.ResumeLayout(False)
        Me.ModernInputGroup.ResumeLayout(False)
        Me.ModernInputGroup.PerformLayout()
        Me.SecondObPanel.ResumeLayout(False)
        Me.ModernUnitsPanel.ResumeLayout(False)
        Me.HistoricalInputGroup.ResumeLayout(False)
        Me.HistoricalInputGroup.PerformLayout()
        Me.HistoricalUnitsPanel.ResumeLayout(False)
        Me.TempFormatGroup.ResumeLayout(False)
        Me.TempFormatPanel.ResumeLayout(False)
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
