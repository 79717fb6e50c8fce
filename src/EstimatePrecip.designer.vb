Partial Class EstimatePrecip
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstimatePrecip))
        Me.EstimateGroup = New System.Windows.Forms.GroupBox
        Me.DerEndMonthEntry_Label = New System.Windows.Forms.Label
        Me.DerEndYearEntry_Label = New System.Windows.Forms.Label
        Me.DerStartMonthEntry_Label = New System.Windows.Forms.Label
        Me.DerStartYearEntry_Label = New System.Windows.Forms.Label
        Me.DerEndMonthEntry = New System.Windows.Forms.TextBox
        Me.DerEndYearEntry = New System.Windows.Forms.TextBox
        Me.DerStartMonthEntry = New System.Windows.Forms.TextBox
        Me.DerStartYearEntry = New System.Windows.Forms.TextBox
        Me.DerEndDate_Label = New System.Windows.Forms.Label
        Me.DerStartDate_Label = New System.Windows.Forms.Label
        Me.AdjEndMonthEntry_Label = New System.Windows.Forms.Label
        Me.AdjEndYearEntry_Label = New System.Windows.Forms.Label
        Me.AdjStartMonthEntry_Label = New System.Windows.Forms.Label
        Me.AdjStartYearEntry_Label = New System.Windows.Forms.Label
        Me.AdjEndMonthEntry = New System.Windows.Forms.TextBox
        Me.AdjEndYearEntry = New System.Windows.Forms.TextBox
        Me.AdjStartMonthEntry = New System.Windows.Forms.TextBox
        Me.AdjStartYearEntry = New System.Windows.Forms.TextBox
        Me.AdjEndDate_Label = New System.Windows.Forms.Label
        Me.AdjStartDate_Label = New System.Windows.Forms.Label
        Me.InputFormat1 = New System.Windows.Forms.RadioButton
        Me.InputFormat2 = New System.Windows.Forms.RadioButton
        Me.InputFormat_Label = New System.Windows.Forms.Label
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
        Me.ThresholdFileLocation = New System.Windows.Forms.TextBox
        Me.ThresholdLocation_Label = New System.Windows.Forms.Label
        Me.ThresholdInputSelect_Button = New System.Windows.Forms.Button
        Me.DataType_Label = New System.Windows.Forms.Label
        Me.Amounts = New System.Windows.Forms.RadioButton
        Me.Days = New System.Windows.Forms.RadioButton
        Me.ThresholdDataRowStart = New System.Windows.Forms.TextBox
        Me.ThresholdDataRowStart_Label = New System.Windows.Forms.Label
        Me.AllDataRowStart = New System.Windows.Forms.TextBox
        Me.AllDataRowStart_Label = New System.Windows.Forms.Label
        Me.AllFileLocation = New System.Windows.Forms.TextBox
        Me.AllLocation_Label = New System.Windows.Forms.Label
        Me.AllInputSelect_Button = New System.Windows.Forms.Button
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.EstimateGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EstimateGroup
        '
        Me.EstimateGroup.BackColor = System.Drawing.Color.Transparent
        Me.EstimateGroup.Controls.Add(Me.DerEndMonthEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.DerEndYearEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.DerStartMonthEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.DerStartYearEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.DerEndMonthEntry)
        Me.EstimateGroup.Controls.Add(Me.DerEndYearEntry)
        Me.EstimateGroup.Controls.Add(Me.DerStartMonthEntry)
        Me.EstimateGroup.Controls.Add(Me.DerStartYearEntry)
        Me.EstimateGroup.Controls.Add(Me.DerEndDate_Label)
        Me.EstimateGroup.Controls.Add(Me.DerStartDate_Label)
        Me.EstimateGroup.Controls.Add(Me.AdjEndMonthEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.AdjEndYearEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.AdjStartMonthEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.AdjStartYearEntry_Label)
        Me.EstimateGroup.Controls.Add(Me.AdjEndMonthEntry)
        Me.EstimateGroup.Controls.Add(Me.AdjEndYearEntry)
        Me.EstimateGroup.Controls.Add(Me.AdjStartMonthEntry)
        Me.EstimateGroup.Controls.Add(Me.AdjStartYearEntry)
        Me.EstimateGroup.Controls.Add(Me.AdjEndDate_Label)
        Me.EstimateGroup.Controls.Add(Me.AdjStartDate_Label)
        Me.EstimateGroup.Controls.Add(Me.InputFormat1)
        Me.EstimateGroup.Controls.Add(Me.InputFormat2)
        Me.EstimateGroup.Controls.Add(Me.InputFormat_Label)
        Me.EstimateGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstimateGroup.Location = New System.Drawing.Point(12, 204)
        Me.EstimateGroup.Name = "EstimateGroup"
        Me.EstimateGroup.Size = New System.Drawing.Size(665, 176)
        Me.EstimateGroup.TabIndex = 2
        Me.EstimateGroup.TabStop = False
        Me.EstimateGroup.Text = "Estimation Input"
        '
        'DerEndMonthEntry_Label
        '
        Me.DerEndMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerEndMonthEntry_Label.Location = New System.Drawing.Point(543, 144)
        Me.DerEndMonthEntry_Label.Name = "DerEndMonthEntry_Label"
        Me.DerEndMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.DerEndMonthEntry_Label.TabIndex = 90
        Me.DerEndMonthEntry_Label.Text = "Month"
        Me.DerEndMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DerEndYearEntry_Label
        '
        Me.DerEndYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerEndYearEntry_Label.Location = New System.Drawing.Point(471, 144)
        Me.DerEndYearEntry_Label.Name = "DerEndYearEntry_Label"
        Me.DerEndYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.DerEndYearEntry_Label.TabIndex = 89
        Me.DerEndYearEntry_Label.Text = "Year"
        Me.DerEndYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DerStartMonthEntry_Label
        '
        Me.DerStartMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerStartMonthEntry_Label.Location = New System.Drawing.Point(543, 73)
        Me.DerStartMonthEntry_Label.Name = "DerStartMonthEntry_Label"
        Me.DerStartMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.DerStartMonthEntry_Label.TabIndex = 88
        Me.DerStartMonthEntry_Label.Text = "Month"
        Me.DerStartMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DerStartYearEntry_Label
        '
        Me.DerStartYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerStartYearEntry_Label.Location = New System.Drawing.Point(471, 73)
        Me.DerStartYearEntry_Label.Name = "DerStartYearEntry_Label"
        Me.DerStartYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.DerStartYearEntry_Label.TabIndex = 87
        Me.DerStartYearEntry_Label.Text = "Year"
        Me.DerStartYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DerEndMonthEntry
        '
        Me.DerEndMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerEndMonthEntry.Location = New System.Drawing.Point(543, 120)
        Me.DerEndMonthEntry.Name = "DerEndMonthEntry"
        Me.DerEndMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.DerEndMonthEntry.TabIndex = 9
        '
        'DerEndYearEntry
        '
        Me.DerEndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerEndYearEntry.Location = New System.Drawing.Point(471, 120)
        Me.DerEndYearEntry.Name = "DerEndYearEntry"
        Me.DerEndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.DerEndYearEntry.TabIndex = 8
        '
        'DerStartMonthEntry
        '
        Me.DerStartMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerStartMonthEntry.Location = New System.Drawing.Point(543, 49)
        Me.DerStartMonthEntry.Name = "DerStartMonthEntry"
        Me.DerStartMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.DerStartMonthEntry.TabIndex = 7
        '
        'DerStartYearEntry
        '
        Me.DerStartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerStartYearEntry.Location = New System.Drawing.Point(471, 49)
        Me.DerStartYearEntry.Name = "DerStartYearEntry"
        Me.DerStartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.DerStartYearEntry.TabIndex = 6
        '
        'DerEndDate_Label
        '
        Me.DerEndDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerEndDate_Label.Location = New System.Drawing.Point(439, 95)
        Me.DerEndDate_Label.Name = "DerEndDate_Label"
        Me.DerEndDate_Label.Size = New System.Drawing.Size(193, 22)
        Me.DerEndDate_Label.TabIndex = 86
        Me.DerEndDate_Label.Text = "Year/Month to End Derivation:"
        Me.DerEndDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DerStartDate_Label
        '
        Me.DerStartDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DerStartDate_Label.Location = New System.Drawing.Point(439, 24)
        Me.DerStartDate_Label.Name = "DerStartDate_Label"
        Me.DerStartDate_Label.Size = New System.Drawing.Size(193, 22)
        Me.DerStartDate_Label.TabIndex = 85
        Me.DerStartDate_Label.Text = "Year/Month to Start Derivation:"
        Me.DerStartDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AdjEndMonthEntry_Label
        '
        Me.AdjEndMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjEndMonthEntry_Label.Location = New System.Drawing.Point(307, 144)
        Me.AdjEndMonthEntry_Label.Name = "AdjEndMonthEntry_Label"
        Me.AdjEndMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.AdjEndMonthEntry_Label.TabIndex = 80
        Me.AdjEndMonthEntry_Label.Text = "Month"
        Me.AdjEndMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AdjEndYearEntry_Label
        '
        Me.AdjEndYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjEndYearEntry_Label.Location = New System.Drawing.Point(235, 144)
        Me.AdjEndYearEntry_Label.Name = "AdjEndYearEntry_Label"
        Me.AdjEndYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.AdjEndYearEntry_Label.TabIndex = 79
        Me.AdjEndYearEntry_Label.Text = "Year"
        Me.AdjEndYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AdjStartMonthEntry_Label
        '
        Me.AdjStartMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjStartMonthEntry_Label.Location = New System.Drawing.Point(307, 73)
        Me.AdjStartMonthEntry_Label.Name = "AdjStartMonthEntry_Label"
        Me.AdjStartMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.AdjStartMonthEntry_Label.TabIndex = 78
        Me.AdjStartMonthEntry_Label.Text = "Month"
        Me.AdjStartMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AdjStartYearEntry_Label
        '
        Me.AdjStartYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjStartYearEntry_Label.Location = New System.Drawing.Point(235, 73)
        Me.AdjStartYearEntry_Label.Name = "AdjStartYearEntry_Label"
        Me.AdjStartYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.AdjStartYearEntry_Label.TabIndex = 77
        Me.AdjStartYearEntry_Label.Text = "Year"
        Me.AdjStartYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AdjEndMonthEntry
        '
        Me.AdjEndMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjEndMonthEntry.Location = New System.Drawing.Point(307, 120)
        Me.AdjEndMonthEntry.Name = "AdjEndMonthEntry"
        Me.AdjEndMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.AdjEndMonthEntry.TabIndex = 5
        '
        'AdjEndYearEntry
        '
        Me.AdjEndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjEndYearEntry.Location = New System.Drawing.Point(235, 120)
        Me.AdjEndYearEntry.Name = "AdjEndYearEntry"
        Me.AdjEndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.AdjEndYearEntry.TabIndex = 4
        '
        'AdjStartMonthEntry
        '
        Me.AdjStartMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjStartMonthEntry.Location = New System.Drawing.Point(307, 49)
        Me.AdjStartMonthEntry.Name = "AdjStartMonthEntry"
        Me.AdjStartMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.AdjStartMonthEntry.TabIndex = 3
        '
        'AdjStartYearEntry
        '
        Me.AdjStartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjStartYearEntry.Location = New System.Drawing.Point(235, 49)
        Me.AdjStartYearEntry.Name = "AdjStartYearEntry"
        Me.AdjStartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.AdjStartYearEntry.TabIndex = 2
        '
        'AdjEndDate_Label
        '
        Me.AdjEndDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjEndDate_Label.Location = New System.Drawing.Point(203, 95)
        Me.AdjEndDate_Label.Name = "AdjEndDate_Label"
        Me.AdjEndDate_Label.Size = New System.Drawing.Size(209, 22)
        Me.AdjEndDate_Label.TabIndex = 76
        Me.AdjEndDate_Label.Text = "Year/Month to End Adjustment:"
        Me.AdjEndDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AdjStartDate_Label
        '
        Me.AdjStartDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdjStartDate_Label.Location = New System.Drawing.Point(203, 24)
        Me.AdjStartDate_Label.Name = "AdjStartDate_Label"
        Me.AdjStartDate_Label.Size = New System.Drawing.Size(209, 22)
        Me.AdjStartDate_Label.TabIndex = 75
        Me.AdjStartDate_Label.Text = "Year/Month to Start Adjustment:"
        Me.AdjStartDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFormat1
        '
        Me.InputFormat1.Checked = True
        Me.InputFormat1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat1.Location = New System.Drawing.Point(40, 50)
        Me.InputFormat1.Name = "InputFormat1"
        Me.InputFormat1.Size = New System.Drawing.Size(157, 24)
        Me.InputFormat1.TabIndex = 1
        Me.InputFormat1.TabStop = True
        Me.InputFormat1.Text = "Year/Month/Data"
        '
        'InputFormat2
        '
        Me.InputFormat2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat2.Location = New System.Drawing.Point(40, 78)
        Me.InputFormat2.Name = "InputFormat2"
        Me.InputFormat2.Size = New System.Drawing.Size(157, 24)
        Me.InputFormat2.TabIndex = 59
        Me.InputFormat2.Text = "Year/Data"
        '
        'InputFormat_Label
        '
        Me.InputFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat_Label.Location = New System.Drawing.Point(8, 23)
        Me.InputFormat_Label.Name = "InputFormat_Label"
        Me.InputFormat_Label.Size = New System.Drawing.Size(189, 24)
        Me.InputFormat_Label.TabIndex = 60
        Me.InputFormat_Label.Text = "Input Data Format:"
        Me.InputFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(6, 578)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 66
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(644, 544)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 65
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(3, 545)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 64
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(38, 545)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(606, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 63
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(275, 498)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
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
        Me.OutputGroup.Location = New System.Drawing.Point(12, 386)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(665, 97)
        Me.OutputGroup.TabIndex = 3
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(165, 60)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(339, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(6, 60)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(139, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(165, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(339, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(7, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(140, 24)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(510, 24)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.ThresholdFileLocation)
        Me.InputGroup.Controls.Add(Me.ThresholdLocation_Label)
        Me.InputGroup.Controls.Add(Me.ThresholdInputSelect_Button)
        Me.InputGroup.Controls.Add(Me.DataType_Label)
        Me.InputGroup.Controls.Add(Me.Amounts)
        Me.InputGroup.Controls.Add(Me.Days)
        Me.InputGroup.Controls.Add(Me.ThresholdDataRowStart)
        Me.InputGroup.Controls.Add(Me.ThresholdDataRowStart_Label)
        Me.InputGroup.Controls.Add(Me.AllDataRowStart)
        Me.InputGroup.Controls.Add(Me.AllDataRowStart_Label)
        Me.InputGroup.Controls.Add(Me.AllFileLocation)
        Me.InputGroup.Controls.Add(Me.AllLocation_Label)
        Me.InputGroup.Controls.Add(Me.AllInputSelect_Button)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(665, 186)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'ThresholdFileLocation
        '
        Me.ThresholdFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdFileLocation.Location = New System.Drawing.Point(239, 89)
        Me.ThresholdFileLocation.Name = "ThresholdFileLocation"
        Me.ThresholdFileLocation.ReadOnly = True
        Me.ThresholdFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.ThresholdFileLocation.TabIndex = 47
        Me.ThresholdFileLocation.TabStop = False
        '
        'ThresholdLocation_Label
        '
        Me.ThresholdLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdLocation_Label.Location = New System.Drawing.Point(8, 88)
        Me.ThresholdLocation_Label.Name = "ThresholdLocation_Label"
        Me.ThresholdLocation_Label.Size = New System.Drawing.Size(211, 24)
        Me.ThresholdLocation_Label.TabIndex = 46
        Me.ThresholdLocation_Label.Text = "Threshold Data Precipitation File:"
        Me.ThresholdLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThresholdInputSelect_Button
        '
        Me.ThresholdInputSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.ThresholdInputSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ThresholdInputSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ThresholdInputSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdInputSelect_Button.Location = New System.Drawing.Point(510, 88)
        Me.ThresholdInputSelect_Button.Name = "ThresholdInputSelect_Button"
        Me.ThresholdInputSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.ThresholdInputSelect_Button.TabIndex = 3
        Me.ThresholdInputSelect_Button.Text = "Browse..."
        Me.ThresholdInputSelect_Button.UseVisualStyleBackColor = False
        '
        'DataType_Label
        '
        Me.DataType_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataType_Label.Location = New System.Drawing.Point(8, 153)
        Me.DataType_Label.Name = "DataType_Label"
        Me.DataType_Label.Size = New System.Drawing.Size(210, 24)
        Me.DataType_Label.TabIndex = 44
        Me.DataType_Label.Text = "Precipitation Data Type:"
        Me.DataType_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Amounts
        '
        Me.Amounts.Checked = True
        Me.Amounts.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amounts.Location = New System.Drawing.Point(239, 153)
        Me.Amounts.Name = "Amounts"
        Me.Amounts.Size = New System.Drawing.Size(97, 24)
        Me.Amounts.TabIndex = 5
        Me.Amounts.TabStop = True
        Me.Amounts.Text = "Amounts"
        '
        'Days
        '
        Me.Days.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Days.Location = New System.Drawing.Point(342, 153)
        Me.Days.Name = "Days"
        Me.Days.Size = New System.Drawing.Size(91, 24)
        Me.Days.TabIndex = 43
        Me.Days.Text = "Days"
        '
        'ThresholdDataRowStart
        '
        Me.ThresholdDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdDataRowStart.Location = New System.Drawing.Point(239, 121)
        Me.ThresholdDataRowStart.Name = "ThresholdDataRowStart"
        Me.ThresholdDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.ThresholdDataRowStart.TabIndex = 4
        '
        'ThresholdDataRowStart_Label
        '
        Me.ThresholdDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdDataRowStart_Label.Location = New System.Drawing.Point(8, 120)
        Me.ThresholdDataRowStart_Label.Name = "ThresholdDataRowStart_Label"
        Me.ThresholdDataRowStart_Label.Size = New System.Drawing.Size(210, 24)
        Me.ThresholdDataRowStart_Label.TabIndex = 41
        Me.ThresholdDataRowStart_Label.Text = "Threshold Data Start Row:"
        Me.ThresholdDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AllDataRowStart
        '
        Me.AllDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllDataRowStart.Location = New System.Drawing.Point(239, 57)
        Me.AllDataRowStart.Name = "AllDataRowStart"
        Me.AllDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.AllDataRowStart.TabIndex = 2
        '
        'AllDataRowStart_Label
        '
        Me.AllDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllDataRowStart_Label.Location = New System.Drawing.Point(8, 56)
        Me.AllDataRowStart_Label.Name = "AllDataRowStart_Label"
        Me.AllDataRowStart_Label.Size = New System.Drawing.Size(210, 24)
        Me.AllDataRowStart_Label.TabIndex = 34
        Me.AllDataRowStart_Label.Text = "All Data Start Row:"
        Me.AllDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AllFileLocation
        '
        Me.AllFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllFileLocation.Location = New System.Drawing.Point(239, 25)
        Me.AllFileLocation.Name = "AllFileLocation"
        Me.AllFileLocation.ReadOnly = True
        Me.AllFileLocation.Size = New System.Drawing.Size(265, 22)
        Me.AllFileLocation.TabIndex = 8
        Me.AllFileLocation.TabStop = False
        '
        'AllLocation_Label
        '
        Me.AllLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.AllLocation_Label.Name = "AllLocation_Label"
        Me.AllLocation_Label.Size = New System.Drawing.Size(210, 24)
        Me.AllLocation_Label.TabIndex = 7
        Me.AllLocation_Label.Text = "All Data Precipitation File:"
        Me.AllLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AllInputSelect_Button
        '
        Me.AllInputSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.AllInputSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.AllInputSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AllInputSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllInputSelect_Button.Location = New System.Drawing.Point(510, 24)
        Me.AllInputSelect_Button.Name = "AllInputSelect_Button"
        Me.AllInputSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.AllInputSelect_Button.TabIndex = 1
        Me.AllInputSelect_Button.Text = "Browse..."
        Me.AllInputSelect_Button.UseVisualStyleBackColor = False
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'EstimatePrecip
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(691, 600)
        Me.Controls.Add(Me.EstimateGroup)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.ProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "estimateprecip.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstimatePrecip"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estimate Precipitation"
        Me.EstimateGroup.ResumeLayout(False)
        Me.EstimateGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
