Partial Class TempAnalysis
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TempAnalysis))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Percent0 = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.TempOutputGroup = New System.Windows.Forms.GroupBox
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.AnalysisGroup = New System.Windows.Forms.GroupBox
        Me.StdDevButton = New System.Windows.Forms.RadioButton
        Me.ComputationType = New System.Windows.Forms.Panel
        Me.IncludeLeapDays = New System.Windows.Forms.CheckBox
        Me.ComputeJulian = New System.Windows.Forms.RadioButton
        Me.EndMonth = New System.Windows.Forms.ComboBox
        Me.StartMonth = New System.Windows.Forms.ComboBox
        Me.CheckDec = New System.Windows.Forms.CheckBox
        Me.CheckNov = New System.Windows.Forms.CheckBox
        Me.CheckOct = New System.Windows.Forms.CheckBox
        Me.CheckSep = New System.Windows.Forms.CheckBox
        Me.CheckAug = New System.Windows.Forms.CheckBox
        Me.CheckJul = New System.Windows.Forms.CheckBox
        Me.CheckJun = New System.Windows.Forms.CheckBox
        Me.CheckMay = New System.Windows.Forms.CheckBox
        Me.CheckApr = New System.Windows.Forms.CheckBox
        Me.CheckMar = New System.Windows.Forms.CheckBox
        Me.CheckFeb = New System.Windows.Forms.CheckBox
        Me.CheckJan = New System.Windows.Forms.CheckBox
        Me.ComputeMonth = New System.Windows.Forms.RadioButton
        Me.ComputeRange = New System.Windows.Forms.RadioButton
        Me.BaseTemp_Label = New System.Windows.Forms.Label
        Me.BaseTemp = New System.Windows.Forms.TextBox
        Me.HDDCDDButton = New System.Windows.Forms.RadioButton
        Me.MeanButton = New System.Windows.Forms.RadioButton
        Me.MinButton = New System.Windows.Forms.RadioButton
        Me.MaxButton = New System.Windows.Forms.RadioButton
        Me.TempInputGroup = New System.Windows.Forms.GroupBox
        Me.ErrorColumn = New System.Windows.Forms.TextBox
        Me.ErrorColumn_Label = New System.Windows.Forms.Label
        Me.ErrorBars = New System.Windows.Forms.CheckBox
        Me.DataColumn = New System.Windows.Forms.TextBox
        Me.DataColumn_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.TempOutputGroup.SuspendLayout()
        Me.AnalysisGroup.SuspendLayout()
        Me.ComputationType.SuspendLayout()
        Me.TempInputGroup.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(8, 526)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 48
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(676, 494)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 36
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(36, 494)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(640, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 35
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(4, 494)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 34
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(289, 452)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 32
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'TempOutputGroup
        '
        Me.TempOutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.TempOutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.TempOutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.TempOutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.TempOutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.TempOutputGroup.Controls.Add(Me.HeaderInfo)
        Me.TempOutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempOutputGroup.Location = New System.Drawing.Point(12, 346)
        Me.TempOutputGroup.Name = "TempOutputGroup"
        Me.TempOutputGroup.Size = New System.Drawing.Size(696, 95)
        Me.TempOutputGroup.TabIndex = 4
        Me.TempOutputGroup.TabStop = False
        Me.TempOutputGroup.Text = "Temperature Output"
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(544, 23)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 33
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(161, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(377, 22)
        Me.OutputFileLocation.TabIndex = 32
        Me.OutputFileLocation.TabStop = False
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 59)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(147, 24)
        Me.HeaderInfo_Label.TabIndex = 25
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(161, 59)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(377, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'AnalysisGroup
        '
        Me.AnalysisGroup.BackColor = System.Drawing.Color.Transparent
        Me.AnalysisGroup.Controls.Add(Me.StdDevButton)
        Me.AnalysisGroup.Controls.Add(Me.ComputationType)
        Me.AnalysisGroup.Controls.Add(Me.BaseTemp_Label)
        Me.AnalysisGroup.Controls.Add(Me.BaseTemp)
        Me.AnalysisGroup.Controls.Add(Me.HDDCDDButton)
        Me.AnalysisGroup.Controls.Add(Me.MeanButton)
        Me.AnalysisGroup.Controls.Add(Me.MinButton)
        Me.AnalysisGroup.Controls.Add(Me.MaxButton)
        Me.AnalysisGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisGroup.Location = New System.Drawing.Point(12, 132)
        Me.AnalysisGroup.Name = "AnalysisGroup"
        Me.AnalysisGroup.Size = New System.Drawing.Size(696, 208)
        Me.AnalysisGroup.TabIndex = 3
        Me.AnalysisGroup.TabStop = False
        Me.AnalysisGroup.Text = "Analysis Type"
        '
        'StdDevButton
        '
        Me.StdDevButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StdDevButton.Location = New System.Drawing.Point(15, 121)
        Me.StdDevButton.Name = "StdDevButton"
        Me.StdDevButton.Size = New System.Drawing.Size(237, 24)
        Me.StdDevButton.TabIndex = 4
        Me.StdDevButton.Text = "Standard Deviation"
        '
        'ComputationType
        '
        Me.ComputationType.Controls.Add(Me.IncludeLeapDays)
        Me.ComputationType.Controls.Add(Me.ComputeJulian)
        Me.ComputationType.Controls.Add(Me.EndMonth)
        Me.ComputationType.Controls.Add(Me.StartMonth)
        Me.ComputationType.Controls.Add(Me.CheckDec)
        Me.ComputationType.Controls.Add(Me.CheckNov)
        Me.ComputationType.Controls.Add(Me.CheckOct)
        Me.ComputationType.Controls.Add(Me.CheckSep)
        Me.ComputationType.Controls.Add(Me.CheckAug)
        Me.ComputationType.Controls.Add(Me.CheckJul)
        Me.ComputationType.Controls.Add(Me.CheckJun)
        Me.ComputationType.Controls.Add(Me.CheckMay)
        Me.ComputationType.Controls.Add(Me.CheckApr)
        Me.ComputationType.Controls.Add(Me.CheckMar)
        Me.ComputationType.Controls.Add(Me.CheckFeb)
        Me.ComputationType.Controls.Add(Me.CheckJan)
        Me.ComputationType.Controls.Add(Me.ComputeMonth)
        Me.ComputationType.Controls.Add(Me.ComputeRange)
        Me.ComputationType.Location = New System.Drawing.Point(306, 18)
        Me.ComputationType.Name = "ComputationType"
        Me.ComputationType.Size = New System.Drawing.Size(381, 184)
        Me.ComputationType.TabIndex = 50
        '
        'IncludeLeapDays
        '
        Me.IncludeLeapDays.AutoSize = True
        Me.IncludeLeapDays.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncludeLeapDays.Location = New System.Drawing.Point(63, 28)
        Me.IncludeLeapDays.Name = "IncludeLeapDays"
        Me.IncludeLeapDays.Size = New System.Drawing.Size(134, 20)
        Me.IncludeLeapDays.TabIndex = 8
        Me.IncludeLeapDays.Text = "Include Leap Days"
        Me.IncludeLeapDays.UseVisualStyleBackColor = True
        '
        'ComputeJulian
        '
        Me.ComputeJulian.Checked = True
        Me.ComputeJulian.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeJulian.Location = New System.Drawing.Point(13, 2)
        Me.ComputeJulian.Name = "ComputeJulian"
        Me.ComputeJulian.Size = New System.Drawing.Size(174, 24)
        Me.ComputeJulian.TabIndex = 7
        Me.ComputeJulian.TabStop = True
        Me.ComputeJulian.Text = "Compute By Julian Date:"
        '
        'EndMonth
        '
        Me.EndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndMonth.Enabled = False
        Me.EndMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth.Items.AddRange(New Object() {"End Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.EndMonth.Location = New System.Drawing.Point(228, 151)
        Me.EndMonth.Name = "EndMonth"
        Me.EndMonth.Size = New System.Drawing.Size(136, 24)
        Me.EndMonth.TabIndex = 24
        '
        'StartMonth
        '
        Me.StartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartMonth.Enabled = False
        Me.StartMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth.Items.AddRange(New Object() {"Start Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.StartMonth.Location = New System.Drawing.Point(63, 151)
        Me.StartMonth.Name = "StartMonth"
        Me.StartMonth.Size = New System.Drawing.Size(136, 24)
        Me.StartMonth.TabIndex = 23
        '
        'CheckDec
        '
        Me.CheckDec.AutoSize = True
        Me.CheckDec.Enabled = False
        Me.CheckDec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckDec.Location = New System.Drawing.Point(317, 103)
        Me.CheckDec.Name = "CheckDec"
        Me.CheckDec.Size = New System.Drawing.Size(50, 20)
        Me.CheckDec.TabIndex = 21
        Me.CheckDec.Text = "Dec"
        Me.CheckDec.UseVisualStyleBackColor = True
        '
        'CheckNov
        '
        Me.CheckNov.AutoSize = True
        Me.CheckNov.Enabled = False
        Me.CheckNov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNov.Location = New System.Drawing.Point(263, 103)
        Me.CheckNov.Name = "CheckNov"
        Me.CheckNov.Size = New System.Drawing.Size(48, 20)
        Me.CheckNov.TabIndex = 20
        Me.CheckNov.Text = "Nov"
        Me.CheckNov.UseVisualStyleBackColor = True
        '
        'CheckOct
        '
        Me.CheckOct.AutoSize = True
        Me.CheckOct.Enabled = False
        Me.CheckOct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOct.Location = New System.Drawing.Point(213, 103)
        Me.CheckOct.Name = "CheckOct"
        Me.CheckOct.Size = New System.Drawing.Size(48, 20)
        Me.CheckOct.TabIndex = 19
        Me.CheckOct.Text = "Oct"
        Me.CheckOct.UseVisualStyleBackColor = True
        '
        'CheckSep
        '
        Me.CheckSep.AutoSize = True
        Me.CheckSep.Enabled = False
        Me.CheckSep.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSep.Location = New System.Drawing.Point(163, 103)
        Me.CheckSep.Name = "CheckSep"
        Me.CheckSep.Size = New System.Drawing.Size(50, 20)
        Me.CheckSep.TabIndex = 18
        Me.CheckSep.Text = "Sep"
        Me.CheckSep.UseVisualStyleBackColor = True
        '
        'CheckAug
        '
        Me.CheckAug.AutoSize = True
        Me.CheckAug.Enabled = False
        Me.CheckAug.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAug.Location = New System.Drawing.Point(113, 103)
        Me.CheckAug.Name = "CheckAug"
        Me.CheckAug.Size = New System.Drawing.Size(50, 20)
        Me.CheckAug.TabIndex = 17
        Me.CheckAug.Text = "Aug"
        Me.CheckAug.UseVisualStyleBackColor = True
        '
        'CheckJul
        '
        Me.CheckJul.AutoSize = True
        Me.CheckJul.Enabled = False
        Me.CheckJul.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJul.Location = New System.Drawing.Point(63, 103)
        Me.CheckJul.Name = "CheckJul"
        Me.CheckJul.Size = New System.Drawing.Size(43, 20)
        Me.CheckJul.TabIndex = 16
        Me.CheckJul.Text = "Jul"
        Me.CheckJul.UseVisualStyleBackColor = True
        '
        'CheckJun
        '
        Me.CheckJun.AutoSize = True
        Me.CheckJun.Enabled = False
        Me.CheckJun.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJun.Location = New System.Drawing.Point(317, 77)
        Me.CheckJun.Name = "CheckJun"
        Me.CheckJun.Size = New System.Drawing.Size(47, 20)
        Me.CheckJun.TabIndex = 15
        Me.CheckJun.Text = "Jun"
        Me.CheckJun.UseVisualStyleBackColor = True
        '
        'CheckMay
        '
        Me.CheckMay.AutoSize = True
        Me.CheckMay.Enabled = False
        Me.CheckMay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMay.Location = New System.Drawing.Point(263, 77)
        Me.CheckMay.Name = "CheckMay"
        Me.CheckMay.Size = New System.Drawing.Size(52, 20)
        Me.CheckMay.TabIndex = 14
        Me.CheckMay.Text = "May"
        Me.CheckMay.UseVisualStyleBackColor = True
        '
        'CheckApr
        '
        Me.CheckApr.AutoSize = True
        Me.CheckApr.Enabled = False
        Me.CheckApr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckApr.Location = New System.Drawing.Point(213, 77)
        Me.CheckApr.Name = "CheckApr"
        Me.CheckApr.Size = New System.Drawing.Size(47, 20)
        Me.CheckApr.TabIndex = 13
        Me.CheckApr.Text = "Apr"
        Me.CheckApr.UseVisualStyleBackColor = True
        '
        'CheckMar
        '
        Me.CheckMar.AutoSize = True
        Me.CheckMar.Enabled = False
        Me.CheckMar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMar.Location = New System.Drawing.Point(163, 77)
        Me.CheckMar.Name = "CheckMar"
        Me.CheckMar.Size = New System.Drawing.Size(49, 20)
        Me.CheckMar.TabIndex = 12
        Me.CheckMar.Text = "Mar"
        Me.CheckMar.UseVisualStyleBackColor = True
        '
        'CheckFeb
        '
        Me.CheckFeb.AutoSize = True
        Me.CheckFeb.Enabled = False
        Me.CheckFeb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFeb.Location = New System.Drawing.Point(113, 77)
        Me.CheckFeb.Name = "CheckFeb"
        Me.CheckFeb.Size = New System.Drawing.Size(49, 20)
        Me.CheckFeb.TabIndex = 11
        Me.CheckFeb.Text = "Feb"
        Me.CheckFeb.UseVisualStyleBackColor = True
        '
        'CheckJan
        '
        Me.CheckJan.AutoSize = True
        Me.CheckJan.Enabled = False
        Me.CheckJan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJan.Location = New System.Drawing.Point(63, 77)
        Me.CheckJan.Name = "CheckJan"
        Me.CheckJan.Size = New System.Drawing.Size(47, 20)
        Me.CheckJan.TabIndex = 10
        Me.CheckJan.Text = "Jan"
        Me.CheckJan.UseVisualStyleBackColor = True
        '
        'ComputeMonth
        '
        Me.ComputeMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeMonth.Location = New System.Drawing.Point(13, 50)
        Me.ComputeMonth.Name = "ComputeMonth"
        Me.ComputeMonth.Size = New System.Drawing.Size(147, 24)
        Me.ComputeMonth.TabIndex = 9
        Me.ComputeMonth.Text = "Compute By Month:"
        '
        'ComputeRange
        '
        Me.ComputeRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeRange.Location = New System.Drawing.Point(13, 124)
        Me.ComputeRange.Name = "ComputeRange"
        Me.ComputeRange.Size = New System.Drawing.Size(147, 24)
        Me.ComputeRange.TabIndex = 22
        Me.ComputeRange.Text = "Compute By Range:"
        '
        'BaseTemp_Label
        '
        Me.BaseTemp_Label.Enabled = False
        Me.BaseTemp_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseTemp_Label.Location = New System.Drawing.Point(38, 179)
        Me.BaseTemp_Label.Name = "BaseTemp_Label"
        Me.BaseTemp_Label.Size = New System.Drawing.Size(160, 24)
        Me.BaseTemp_Label.TabIndex = 49
        Me.BaseTemp_Label.Text = "Base Temperature:"
        Me.BaseTemp_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BaseTemp
        '
        Me.BaseTemp.Enabled = False
        Me.BaseTemp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseTemp.Location = New System.Drawing.Point(217, 180)
        Me.BaseTemp.Name = "BaseTemp"
        Me.BaseTemp.Size = New System.Drawing.Size(56, 22)
        Me.BaseTemp.TabIndex = 6
        Me.BaseTemp.Text = "18"
        '
        'HDDCDDButton
        '
        Me.HDDCDDButton.Enabled = False
        Me.HDDCDDButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HDDCDDButton.Location = New System.Drawing.Point(15, 154)
        Me.HDDCDDButton.Name = "HDDCDDButton"
        Me.HDDCDDButton.Size = New System.Drawing.Size(237, 24)
        Me.HDDCDDButton.TabIndex = 5
        Me.HDDCDDButton.Text = "Heating/Cooling Degree Days:"
        '
        'MeanButton
        '
        Me.MeanButton.Checked = True
        Me.MeanButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanButton.Location = New System.Drawing.Point(15, 22)
        Me.MeanButton.Name = "MeanButton"
        Me.MeanButton.Size = New System.Drawing.Size(237, 24)
        Me.MeanButton.TabIndex = 1
        Me.MeanButton.TabStop = True
        Me.MeanButton.Text = "Mean"
        '
        'MinButton
        '
        Me.MinButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinButton.Location = New System.Drawing.Point(15, 55)
        Me.MinButton.Name = "MinButton"
        Me.MinButton.Size = New System.Drawing.Size(237, 24)
        Me.MinButton.TabIndex = 2
        Me.MinButton.Text = "Minimum"
        '
        'MaxButton
        '
        Me.MaxButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxButton.Location = New System.Drawing.Point(15, 88)
        Me.MaxButton.Name = "MaxButton"
        Me.MaxButton.Size = New System.Drawing.Size(237, 24)
        Me.MaxButton.TabIndex = 3
        Me.MaxButton.Text = "Maximum"
        '
        'TempInputGroup
        '
        Me.TempInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.TempInputGroup.Controls.Add(Me.ErrorColumn)
        Me.TempInputGroup.Controls.Add(Me.ErrorColumn_Label)
        Me.TempInputGroup.Controls.Add(Me.ErrorBars)
        Me.TempInputGroup.Controls.Add(Me.DataColumn)
        Me.TempInputGroup.Controls.Add(Me.DataColumn_Label)
        Me.TempInputGroup.Controls.Add(Me.DataRowStart)
        Me.TempInputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.TempInputGroup.Controls.Add(Me.FileSelect_Button)
        Me.TempInputGroup.Controls.Add(Me.FileLocation_Label)
        Me.TempInputGroup.Controls.Add(Me.InputFileLocation)
        Me.TempInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.TempInputGroup.Name = "TempInputGroup"
        Me.TempInputGroup.Size = New System.Drawing.Size(696, 114)
        Me.TempInputGroup.TabIndex = 2
        Me.TempInputGroup.TabStop = False
        Me.TempInputGroup.Text = "Temperature Input"
        '
        'ErrorColumn
        '
        Me.ErrorColumn.Enabled = False
        Me.ErrorColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.Location = New System.Drawing.Point(544, 83)
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Size = New System.Drawing.Size(56, 22)
        Me.ErrorColumn.TabIndex = 5
        '
        'ErrorColumn_Label
        '
        Me.ErrorColumn_Label.Enabled = False
        Me.ErrorColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn_Label.Location = New System.Drawing.Point(365, 81)
        Me.ErrorColumn_Label.Name = "ErrorColumn_Label"
        Me.ErrorColumn_Label.Size = New System.Drawing.Size(153, 24)
        Me.ErrorColumn_Label.TabIndex = 52
        Me.ErrorColumn_Label.Text = "Error Column Number:"
        Me.ErrorColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorBars
        '
        Me.ErrorBars.AutoSize = True
        Me.ErrorBars.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorBars.Location = New System.Drawing.Point(348, 56)
        Me.ErrorBars.Name = "ErrorBars"
        Me.ErrorBars.Size = New System.Drawing.Size(118, 20)
        Me.ErrorBars.TabIndex = 4
        Me.ErrorBars.Text = "Input Error Bars"
        Me.ErrorBars.UseVisualStyleBackColor = True
        '
        'DataColumn
        '
        Me.DataColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn.Location = New System.Drawing.Point(196, 83)
        Me.DataColumn.Name = "DataColumn"
        Me.DataColumn.Size = New System.Drawing.Size(56, 22)
        Me.DataColumn.TabIndex = 3
        '
        'DataColumn_Label
        '
        Me.DataColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn_Label.Location = New System.Drawing.Point(8, 82)
        Me.DataColumn_Label.Name = "DataColumn_Label"
        Me.DataColumn_Label.Size = New System.Drawing.Size(176, 24)
        Me.DataColumn_Label.TabIndex = 46
        Me.DataColumn_Label.Text = "Data Column Number:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(196, 51)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 51)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(176, 24)
        Me.HeaderRows_Label.TabIndex = 36
        Me.HeaderRows_Label.Text = "Start Row:"
        Me.HeaderRows_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileSelect_Button
        '
        Me.FileSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSelect_Button.Location = New System.Drawing.Point(544, 18)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(8, 18)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileLocation_Label.TabIndex = 3
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(136, 19)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(402, 22)
        Me.InputFileLocation.TabIndex = 4
        Me.InputFileLocation.TabStop = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'TempAnalysis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(720, 548)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.TempInputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.AnalysisGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.TempOutputGroup)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "tempanalysis.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TempAnalysis"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temperature Analysis"
        Me.TempOutputGroup.ResumeLayout(False)
        Me.TempOutputGroup.PerformLayout()
        Me.AnalysisGroup.ResumeLayout(False)
        Me.AnalysisGroup.PerformLayout()
        Me.ComputationType.ResumeLayout(False)
        Me.ComputationType.PerformLayout()
        Me.TempInputGroup.ResumeLayout(False)
        Me.TempInputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
