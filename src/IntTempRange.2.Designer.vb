Partial Class IntTempRange
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IntTempRange))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.ModernInputGroup = New System.Windows.Forms.GroupBox
        Me.TopHourCorrection = New System.Windows.Forms.TextBox
        Me.TopHourCorrection_Label = New System.Windows.Forms.Label
        Me.SunriseSunsetDataStart = New System.Windows.Forms.TextBox
        Me.SunriseSunsetDataStart_Label = New System.Windows.Forms.Label
        Me.SunriseSunsetSelect_Button = New System.Windows.Forms.Button
        Me.SunriseSunsetFileLocation = New System.Windows.Forms.TextBox
        Me.SunriseSunset_Label = New System.Windows.Forms.Label
        Me.ModDataRowStart = New System.Windows.Forms.TextBox
        Me.ModDataRowStart_Label = New System.Windows.Forms.Label
        Me.Time2 = New System.Windows.Forms.ComboBox
        Me.Time1 = New System.Windows.Forms.ComboBox
        Me.ModernAnd_Label = New System.Windows.Forms.Label
        Me.RangeSelect_Label = New System.Windows.Forms.Label
        Me.SolarTimeCorrection = New System.Windows.Forms.TextBox
        Me.SolarTimeCorrection_Label = New System.Windows.Forms.Label
        Me.ModernUnitsPanel = New System.Windows.Forms.Panel
        Me.ModernDegC = New System.Windows.Forms.RadioButton
        Me.ModernDegF = New System.Windows.Forms.RadioButton
        Me.ModernUnits_Label = New System.Windows.Forms.Label
        Me.ModernFileLocation = New System.Windows.Forms.TextBox
        Me.ModernLocation_Label = New System.Windows.Forms.Label
        Me.ModernSelect_Button = New System.Windows.Forms.Button
        Me.HistoricalInputGroup = New System.Windows.Forms.GroupBox
        Me.HistoricalAnd_Label = New System.Windows.Forms.Label
        Me.Column2 = New System.Windows.Forms.TextBox
        Me.Column1 = New System.Windows.Forms.TextBox
        Me.RangeEntry_Label = New System.Windows.Forms.Label
        Me.HistDataRowStart = New System.Windows.Forms.TextBox
        Me.HistDataRowStart_Label = New System.Windows.Forms.Label
        Me.HistoricalUnitsPanel = New System.Windows.Forms.Panel
        Me.HistoricalDegC = New System.Windows.Forms.RadioButton
        Me.HistoricalDegF = New System.Windows.Forms.RadioButton
        Me.HistoricalUnits_Label = New System.Windows.Forms.Label
        Me.HistoricalFileLocation = New System.Windows.Forms.TextBox
        Me.HistoricalLocation_Label = New System.Windows.Forms.Label
        Me.HistoricalSelect_Button = New System.Windows.Forms.Button
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.ModernInputGroup.SuspendLayout()
        Me.ModernUnitsPanel.SuspendLayout()
        Me.HistoricalInputGroup.SuspendLayout()
        Me.HistoricalUnitsPanel.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(6, 650)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 48
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(248, 576)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(595, 620)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 30
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(3, 620)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 29
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(35, 620)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(560, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 28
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
        Me.OutputGroup.Location = New System.Drawing.Point(12, 469)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(616, 93)
        Me.OutputGroup.TabIndex = 3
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
        'ModernInputGroup
        '
        Me.ModernInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.ModernInputGroup.Controls.Add(Me.TopHourCorrection)
        Me.ModernInputGroup.Controls.Add(Me.TopHourCorrection_Label)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetDataStart)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetDataStart_Label)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetSelect_Button)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunsetFileLocation)
        Me.ModernInputGroup.Controls.Add(Me.SunriseSunset_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModDataRowStart)
        Me.ModernInputGroup.Controls.Add(Me.ModDataRowStart_Label)
        Me.ModernInputGroup.Controls.Add(Me.Time2)
        Me.ModernInputGroup.Controls.Add(Me.Time1)
        Me.ModernInputGroup.Controls.Add(Me.ModernAnd_Label)
        Me.ModernInputGroup.Controls.Add(Me.RangeSelect_Label)
        Me.ModernInputGroup.Controls.Add(Me.SolarTimeCorrection)
        Me.ModernInputGroup.Controls.Add(Me.SolarTimeCorrection_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernUnitsPanel)
        Me.ModernInputGroup.Controls.Add(Me.ModernUnits_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernFileLocation)
        Me.ModernInputGroup.Controls.Add(Me.ModernLocation_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernSelect_Button)
        Me.ModernInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernInputGroup.Location = New System.Drawing.Point(12, 174)
        Me.ModernInputGroup.Name = "ModernInputGroup"
        Me.ModernInputGroup.Size = New System.Drawing.Size(616, 289)
        Me.ModernInputGroup.TabIndex = 2
        Me.ModernInputGroup.TabStop = False
        Me.ModernInputGroup.Text = "Modern Input"
        '
        'TopHourCorrection
        '
        Me.TopHourCorrection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopHourCorrection.Location = New System.Drawing.Point(265, 123)
        Me.TopHourCorrection.Name = "TopHourCorrection"
        Me.TopHourCorrection.Size = New System.Drawing.Size(56, 22)
        Me.TopHourCorrection.TabIndex = 6
        Me.TopHourCorrection.Text = "20"
        '
        'TopHourCorrection_Label
        '
        Me.TopHourCorrection_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopHourCorrection_Label.Location = New System.Drawing.Point(8, 122)
        Me.TopHourCorrection_Label.Name = "TopHourCorrection_Label"
        Me.TopHourCorrection_Label.Size = New System.Drawing.Size(241, 24)
        Me.TopHourCorrection_Label.TabIndex = 60
        Me.TopHourCorrection_Label.Text = "Top of the Hour Correction (minutes):"
        Me.TopHourCorrection_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SunriseSunsetDataStart
        '
        Me.SunriseSunsetDataStart.Enabled = False
        Me.SunriseSunsetDataStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetDataStart.Location = New System.Drawing.Point(265, 253)
        Me.SunriseSunsetDataStart.Name = "SunriseSunsetDataStart"
        Me.SunriseSunsetDataStart.Size = New System.Drawing.Size(56, 22)
        Me.SunriseSunsetDataStart.TabIndex = 11
        '
        'SunriseSunsetDataStart_Label
        '
        Me.SunriseSunsetDataStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetDataStart_Label.Location = New System.Drawing.Point(8, 252)
        Me.SunriseSunsetDataStart_Label.Name = "SunriseSunsetDataStart_Label"
        Me.SunriseSunsetDataStart_Label.Size = New System.Drawing.Size(201, 24)
        Me.SunriseSunsetDataStart_Label.TabIndex = 58
        Me.SunriseSunsetDataStart_Label.Text = "Sunrise/Sunset Start Row:"
        Me.SunriseSunsetDataStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SunriseSunsetSelect_Button
        '
        Me.SunriseSunsetSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.SunriseSunsetSelect_Button.Enabled = False
        Me.SunriseSunsetSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.SunriseSunsetSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SunriseSunsetSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetSelect_Button.Location = New System.Drawing.Point(464, 221)
        Me.SunriseSunsetSelect_Button.Name = "SunriseSunsetSelect_Button"
        Me.SunriseSunsetSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.SunriseSunsetSelect_Button.TabIndex = 10
        Me.SunriseSunsetSelect_Button.Text = "Browse..."
        Me.SunriseSunsetSelect_Button.UseVisualStyleBackColor = False
        '
        'SunriseSunsetFileLocation
        '
        Me.SunriseSunsetFileLocation.Enabled = False
        Me.SunriseSunsetFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunsetFileLocation.Location = New System.Drawing.Point(193, 222)
        Me.SunriseSunsetFileLocation.Name = "SunriseSunsetFileLocation"
        Me.SunriseSunsetFileLocation.ReadOnly = True
        Me.SunriseSunsetFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.SunriseSunsetFileLocation.TabIndex = 57
        Me.SunriseSunsetFileLocation.TabStop = False
        '
        'SunriseSunset_Label
        '
        Me.SunriseSunset_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunriseSunset_Label.Location = New System.Drawing.Point(8, 220)
        Me.SunriseSunset_Label.Name = "SunriseSunset_Label"
        Me.SunriseSunset_Label.Size = New System.Drawing.Size(168, 24)
        Me.SunriseSunset_Label.TabIndex = 56
        Me.SunriseSunset_Label.Text = "Sunrise/Sunset File:"
        Me.SunriseSunset_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModDataRowStart
        '
        Me.ModDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModDataRowStart.Location = New System.Drawing.Point(265, 92)
        Me.ModDataRowStart.Name = "ModDataRowStart"
        Me.ModDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.ModDataRowStart.TabIndex = 5
        '
        'ModDataRowStart_Label
        '
        Me.ModDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModDataRowStart_Label.Location = New System.Drawing.Point(8, 91)
        Me.ModDataRowStart_Label.Name = "ModDataRowStart_Label"
        Me.ModDataRowStart_Label.Size = New System.Drawing.Size(218, 24)
        Me.ModDataRowStart_Label.TabIndex = 46
        Me.ModDataRowStart_Label.Text = "Modern Start Row:"
        Me.ModDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Time2
        '
        Me.Time2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Time2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time2.Items.AddRange(New Object() {"12 p.m.", "1 p.m.", "2 p.m.", "3 p.m.", "4 p.m.", "5 p.m.", "Sunset", "6 p.m.", "7 p.m.", "8 p.m.", "9 p.m.", "10 p.m.", "11 p.m.", "Maximum"})
        Me.Time2.Location = New System.Drawing.Point(400, 187)
        Me.Time2.Name = "Time2"
        Me.Time2.Size = New System.Drawing.Size(96, 24)
        Me.Time2.TabIndex = 9
        '
        'Time1
        '
        Me.Time1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Time1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time1.Items.AddRange(New Object() {"Sunrise", "6 a.m.", "7 a.m.", "8 a.m.", "9 a.m.", "10 a.m.", "11 a.m.", "Minimum"})
        Me.Time1.Location = New System.Drawing.Point(265, 187)
        Me.Time1.Name = "Time1"
        Me.Time1.Size = New System.Drawing.Size(96, 24)
        Me.Time1.TabIndex = 8
        '
        'ModernAnd_Label
        '
        Me.ModernAnd_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernAnd_Label.Location = New System.Drawing.Point(367, 187)
        Me.ModernAnd_Label.Name = "ModernAnd_Label"
        Me.ModernAnd_Label.Size = New System.Drawing.Size(32, 24)
        Me.ModernAnd_Label.TabIndex = 43
        Me.ModernAnd_Label.Text = "and"
        Me.ModernAnd_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RangeSelect_Label
        '
        Me.RangeSelect_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeSelect_Label.Location = New System.Drawing.Point(8, 187)
        Me.RangeSelect_Label.Name = "RangeSelect_Label"
        Me.RangeSelect_Label.Size = New System.Drawing.Size(241, 24)
        Me.RangeSelect_Label.TabIndex = 40
        Me.RangeSelect_Label.Text = "Times to Compare to Historical Data:"
        Me.RangeSelect_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SolarTimeCorrection
        '
        Me.SolarTimeCorrection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SolarTimeCorrection.Location = New System.Drawing.Point(265, 155)
        Me.SolarTimeCorrection.Name = "SolarTimeCorrection"
        Me.SolarTimeCorrection.Size = New System.Drawing.Size(56, 22)
        Me.SolarTimeCorrection.TabIndex = 7
        '
        'SolarTimeCorrection_Label
        '
        Me.SolarTimeCorrection_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SolarTimeCorrection_Label.Location = New System.Drawing.Point(8, 154)
        Me.SolarTimeCorrection_Label.Name = "SolarTimeCorrection_Label"
        Me.SolarTimeCorrection_Label.Size = New System.Drawing.Size(241, 24)
        Me.SolarTimeCorrection_Label.TabIndex = 35
        Me.SolarTimeCorrection_Label.Text = "Solar Time Correction (minutes):"
        Me.SolarTimeCorrection_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernUnitsPanel
        '
        Me.ModernUnitsPanel.Controls.Add(Me.ModernDegC)
        Me.ModernUnitsPanel.Controls.Add(Me.ModernDegF)
        Me.ModernUnitsPanel.Location = New System.Drawing.Point(265, 51)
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
        Me.ModernUnits_Label.Location = New System.Drawing.Point(8, 59)
        Me.ModernUnits_Label.Name = "ModernUnits_Label"
        Me.ModernUnits_Label.Size = New System.Drawing.Size(176, 24)
        Me.ModernUnits_Label.TabIndex = 31
        Me.ModernUnits_Label.Text = "Temperature Units:"
        Me.ModernUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernFileLocation
        '
        Me.ModernFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernFileLocation.Location = New System.Drawing.Point(192, 27)
        Me.ModernFileLocation.Name = "ModernFileLocation"
        Me.ModernFileLocation.ReadOnly = True
        Me.ModernFileLocation.Size = New System.Drawing.Size(266, 22)
        Me.ModernFileLocation.TabIndex = 7
        Me.ModernFileLocation.TabStop = False
        '
        'ModernLocation_Label
        '
        Me.ModernLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernLocation_Label.Location = New System.Drawing.Point(8, 26)
        Me.ModernLocation_Label.Name = "ModernLocation_Label"
        Me.ModernLocation_Label.Size = New System.Drawing.Size(168, 24)
        Me.ModernLocation_Label.TabIndex = 6
        Me.ModernLocation_Label.Text = "Modern Temperature File:"
        Me.ModernLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernSelect_Button
        '
        Me.ModernSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.ModernSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ModernSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ModernSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernSelect_Button.Location = New System.Drawing.Point(464, 26)
        Me.ModernSelect_Button.Name = "ModernSelect_Button"
        Me.ModernSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.ModernSelect_Button.TabIndex = 1
        Me.ModernSelect_Button.Text = "Browse..."
        Me.ModernSelect_Button.UseVisualStyleBackColor = False
        '
        'HistoricalInputGroup
        '
        Me.HistoricalInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalAnd_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.Column2)
        Me.HistoricalInputGroup.Controls.Add(Me.Column1)
        Me.HistoricalInputGroup.Controls.Add(Me.RangeEntry_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistDataRowStart)
        Me.HistoricalInputGroup.Controls.Add(Me.HistDataRowStart_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalUnitsPanel)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalUnits_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalFileLocation)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalLocation_Label)
        Me.HistoricalInputGroup.Controls.Add(Me.HistoricalSelect_Button)
        Me.HistoricalInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.HistoricalInputGroup.Name = "HistoricalInputGroup"
        Me.HistoricalInputGroup.Size = New System.Drawing.Size(616, 156)
        Me.HistoricalInputGroup.TabIndex = 1
        Me.HistoricalInputGroup.TabStop = False
        Me.HistoricalInputGroup.Text = "Historical Input"
        '
        'HistoricalAnd_Label
        '
        Me.HistoricalAnd_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalAnd_Label.Location = New System.Drawing.Point(329, 122)
        Me.HistoricalAnd_Label.Name = "HistoricalAnd_Label"
        Me.HistoricalAnd_Label.Size = New System.Drawing.Size(32, 24)
        Me.HistoricalAnd_Label.TabIndex = 42
        Me.HistoricalAnd_Label.Text = "and"
        Me.HistoricalAnd_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Column2
        '
        Me.Column2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column2.Location = New System.Drawing.Point(361, 122)
        Me.Column2.Name = "Column2"
        Me.Column2.Size = New System.Drawing.Size(56, 22)
        Me.Column2.TabIndex = 7
        '
        'Column1
        '
        Me.Column1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.Location = New System.Drawing.Point(265, 122)
        Me.Column1.Name = "Column1"
        Me.Column1.Size = New System.Drawing.Size(56, 22)
        Me.Column1.TabIndex = 6
        '
        'RangeEntry_Label
        '
        Me.RangeEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeEntry_Label.Location = New System.Drawing.Point(8, 122)
        Me.RangeEntry_Label.Name = "RangeEntry_Label"
        Me.RangeEntry_Label.Size = New System.Drawing.Size(241, 24)
        Me.RangeEntry_Label.TabIndex = 39
        Me.RangeEntry_Label.Text = "Columns to Compare to Modern Data:"
        Me.RangeEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistDataRowStart
        '
        Me.HistDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart.Location = New System.Drawing.Point(265, 90)
        Me.HistDataRowStart.Name = "HistDataRowStart"
        Me.HistDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.HistDataRowStart.TabIndex = 5
        '
        'HistDataRowStart_Label
        '
        Me.HistDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart_Label.Location = New System.Drawing.Point(8, 90)
        Me.HistDataRowStart_Label.Name = "HistDataRowStart_Label"
        Me.HistDataRowStart_Label.Size = New System.Drawing.Size(218, 24)
        Me.HistDataRowStart_Label.TabIndex = 34
        Me.HistDataRowStart_Label.Text = "Historical Start Row:"
        Me.HistDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalUnitsPanel
        '
        Me.HistoricalUnitsPanel.Controls.Add(Me.HistoricalDegC)
        Me.HistoricalUnitsPanel.Controls.Add(Me.HistoricalDegF)
        Me.HistoricalUnitsPanel.Location = New System.Drawing.Point(262, 50)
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
        Me.HistoricalUnits_Label.Location = New System.Drawing.Point(8, 58)
        Me.HistoricalUnits_Label.Name = "HistoricalUnits_Label"
        Me.HistoricalUnits_Label.Size = New System.Drawing.Size(176, 24)
        Me.HistoricalUnits_Label.TabIndex = 32
        Me.HistoricalUnits_Label.Text = "Temperature Units:"
        Me.HistoricalUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalFileLocation
        '
        Me.HistoricalFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalFileLocation.Location = New System.Drawing.Point(192, 26)
        Me.HistoricalFileLocation.Name = "HistoricalFileLocation"
        Me.HistoricalFileLocation.ReadOnly = True
        Me.HistoricalFileLocation.Size = New System.Drawing.Size(266, 22)
        Me.HistoricalFileLocation.TabIndex = 8
        Me.HistoricalFileLocation.TabStop = False
        '
        'HistoricalLocation_Label
        '
        Me.HistoricalLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.HistoricalLocation_Label.Name = "HistoricalLocation_Label"
        Me.HistoricalLocation_Label.Size = New System.Drawing.Size(176, 24)
        Me.HistoricalLocation_Label.TabIndex = 7
        Me.HistoricalLocation_Label.Text = "Historical Temperature File:"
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
        'IntTempRange
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(642, 673)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.HistoricalInputGroup)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.ModernInputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "inttemprange.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IntTempRange"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Screen Interhourly Temperature Ranges"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.ModernInputGroup.ResumeLayout(False)
        Me.ModernInputGroup.PerformLayout()
        Me.ModernUnitsPanel.ResumeLayout(False)
        Me.HistoricalInputGroup.ResumeLayout(False)
        Me.HistoricalInputGroup.PerformLayout()
        Me.HistoricalUnitsPanel.ResumeLayout(False)
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
