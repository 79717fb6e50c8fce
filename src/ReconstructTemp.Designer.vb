Partial Class ReconstructTemp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconstructTemp))
        Me.Run = New System.Windows.Forms.Button
        Me.RemoveOutliers = New System.Windows.Forms.CheckBox
        Me.IndependentStation_Label = New System.Windows.Forms.Label
        Me.DependentStation_Label = New System.Windows.Forms.Label
        Me.Run2 = New System.Windows.Forms.RadioButton
        Me.Run1 = New System.Windows.Forms.RadioButton
        Me.Run3 = New System.Windows.Forms.RadioButton
        Me.ResidualGroup = New System.Windows.Forms.GroupBox
        Me.Backward = New System.Windows.Forms.RadioButton
        Me.Forward = New System.Windows.Forms.RadioButton
        Me.ViewPlots = New System.Windows.Forms.Button
        Me.ResidualsList = New System.Windows.Forms.CheckedListBox
        Me.RegressionModelGroup = New System.Windows.Forms.GroupBox
        Me.RegressionResults = New System.Windows.Forms.TextBox
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.ScreeningStations = New System.Windows.Forms.TextBox
        Me.ScreeningStations_Label = New System.Windows.Forms.Label
        Me.ScreeningDataRowStart = New System.Windows.Forms.TextBox
        Me.ReconstructionStations = New System.Windows.Forms.TextBox
        Me.ScreeningDataRowStart_Label = New System.Windows.Forms.Label
        Me.ScreeningFileLocation = New System.Windows.Forms.TextBox
        Me.ReconstructionStations_Label = New System.Windows.Forms.Label
        Me.ScreeningLocation_Label = New System.Windows.Forms.Label
        Me.ReconstructionDataRowStart = New System.Windows.Forms.TextBox
        Me.ScreeningSelect_Button = New System.Windows.Forms.Button
        Me.ReconstructionDataRowStart_Label = New System.Windows.Forms.Label
        Me.ReconstructionFileLocation = New System.Windows.Forms.TextBox
        Me.ReconstructionLocation_Label = New System.Windows.Forms.Label
        Me.ReconstructionSelect_Button = New System.Windows.Forms.Button
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.ResidualGroup.SuspendLayout()
        Me.RegressionModelGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(674, 557)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 49
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'RemoveOutliers
        '
        Me.RemoveOutliers.AutoSize = True
        Me.RemoveOutliers.BackColor = System.Drawing.Color.Transparent
        Me.RemoveOutliers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveOutliers.Location = New System.Drawing.Point(544, 514)
        Me.RemoveOutliers.Name = "RemoveOutliers"
        Me.RemoveOutliers.Size = New System.Drawing.Size(273, 20)
        Me.RemoveOutliers.TabIndex = 8
        Me.RemoveOutliers.Text = "Perform Inter-station Screening on Outliers"
        Me.RemoveOutliers.UseVisualStyleBackColor = False
        '
        'IndependentStation_Label
        '
        Me.IndependentStation_Label.AutoSize = True
        Me.IndependentStation_Label.BackColor = System.Drawing.Color.Transparent
        Me.IndependentStation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndependentStation_Label.Location = New System.Drawing.Point(541, 386)
        Me.IndependentStation_Label.Name = "IndependentStation_Label"
        Me.IndependentStation_Label.Size = New System.Drawing.Size(153, 16)
        Me.IndependentStation_Label.TabIndex = 48
        Me.IndependentStation_Label.Text = "Independent Station:  NA"
        '
        'DependentStation_Label
        '
        Me.DependentStation_Label.AutoSize = True
        Me.DependentStation_Label.BackColor = System.Drawing.Color.Transparent
        Me.DependentStation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DependentStation_Label.Location = New System.Drawing.Point(541, 354)
        Me.DependentStation_Label.Name = "DependentStation_Label"
        Me.DependentStation_Label.Size = New System.Drawing.Size(145, 16)
        Me.DependentStation_Label.TabIndex = 47
        Me.DependentStation_Label.Text = "Dependent Station:  NA"
        '
        'Run2
        '
        Me.Run2.AutoSize = True
        Me.Run2.BackColor = System.Drawing.Color.Transparent
        Me.Run2.Enabled = False
        Me.Run2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run2.Location = New System.Drawing.Point(544, 450)
        Me.Run2.Name = "Run2"
        Me.Run2.Size = New System.Drawing.Size(139, 20)
        Me.Run2.TabIndex = 6
        Me.Run2.Text = "Derive Final Models"
        Me.Run2.UseVisualStyleBackColor = False
        '
        'Run1
        '
        Me.Run1.AutoSize = True
        Me.Run1.BackColor = System.Drawing.Color.Transparent
        Me.Run1.Enabled = False
        Me.Run1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run1.Location = New System.Drawing.Point(544, 424)
        Me.Run1.Name = "Run1"
        Me.Run1.Size = New System.Drawing.Size(358, 20)
        Me.Run1.TabIndex = 5
        Me.Run1.Text = "Remove Selected Residuals / Calibrate and Verify Models"
        Me.Run1.UseVisualStyleBackColor = False
        '
        'Run3
        '
        Me.Run3.AutoSize = True
        Me.Run3.BackColor = System.Drawing.Color.Transparent
        Me.Run3.Checked = True
        Me.Run3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run3.Location = New System.Drawing.Point(544, 476)
        Me.Run3.Name = "Run3"
        Me.Run3.Size = New System.Drawing.Size(164, 20)
        Me.Run3.TabIndex = 7
        Me.Run3.TabStop = True
        Me.Run3.Text = "Proceed to First Station"
        Me.Run3.UseVisualStyleBackColor = False
        '
        'ResidualGroup
        '
        Me.ResidualGroup.BackColor = System.Drawing.Color.Transparent
        Me.ResidualGroup.Controls.Add(Me.Backward)
        Me.ResidualGroup.Controls.Add(Me.Forward)
        Me.ResidualGroup.Controls.Add(Me.ViewPlots)
        Me.ResidualGroup.Controls.Add(Me.ResidualsList)
        Me.ResidualGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResidualGroup.Location = New System.Drawing.Point(522, 12)
        Me.ResidualGroup.Name = "ResidualGroup"
        Me.ResidualGroup.Size = New System.Drawing.Size(462, 315)
        Me.ResidualGroup.TabIndex = 4
        Me.ResidualGroup.TabStop = False
        Me.ResidualGroup.Text = "Residual Analyses"
        '
        'Backward
        '
        Me.Backward.AutoSize = True
        Me.Backward.Enabled = False
        Me.Backward.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backward.Location = New System.Drawing.Point(9, 281)
        Me.Backward.Name = "Backward"
        Me.Backward.Size = New System.Drawing.Size(249, 20)
        Me.Backward.TabIndex = 2
        Me.Backward.Text = "Show Backward Regression Residuals"
        Me.Backward.UseVisualStyleBackColor = True
        '
        'Forward
        '
        Me.Forward.AutoSize = True
        Me.Forward.Enabled = False
        Me.Forward.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Forward.Location = New System.Drawing.Point(9, 256)
        Me.Forward.Name = "Forward"
        Me.Forward.Size = New System.Drawing.Size(238, 20)
        Me.Forward.TabIndex = 1
        Me.Forward.Text = "Show Forward Regression Residuals"
        Me.Forward.UseVisualStyleBackColor = True
        '
        'ViewPlots
        '
        Me.ViewPlots.BackColor = System.Drawing.Color.Gainsboro
        Me.ViewPlots.Enabled = False
        Me.ViewPlots.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ViewPlots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ViewPlots.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewPlots.Location = New System.Drawing.Point(296, 269)
        Me.ViewPlots.Name = "ViewPlots"
        Me.ViewPlots.Size = New System.Drawing.Size(144, 32)
        Me.ViewPlots.TabIndex = 3
        Me.ViewPlots.Text = "View Plots..."
        Me.ViewPlots.UseVisualStyleBackColor = False
        '
        'ResidualsList
        '
        Me.ResidualsList.CheckOnClick = True
        Me.ResidualsList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResidualsList.FormattingEnabled = True
        Me.ResidualsList.Location = New System.Drawing.Point(9, 21)
        Me.ResidualsList.Name = "ResidualsList"
        Me.ResidualsList.Size = New System.Drawing.Size(431, 225)
        Me.ResidualsList.TabIndex = 1
        '
        'RegressionModelGroup
        '
        Me.RegressionModelGroup.BackColor = System.Drawing.Color.Transparent
        Me.RegressionModelGroup.Controls.Add(Me.RegressionResults)
        Me.RegressionModelGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegressionModelGroup.Location = New System.Drawing.Point(12, 333)
        Me.RegressionModelGroup.Name = "RegressionModelGroup"
        Me.RegressionModelGroup.Size = New System.Drawing.Size(504, 265)
        Me.RegressionModelGroup.TabIndex = 3
        Me.RegressionModelGroup.TabStop = False
        Me.RegressionModelGroup.Text = "Regression Model Statistics"
        '
        'RegressionResults
        '
        Me.RegressionResults.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegressionResults.Location = New System.Drawing.Point(6, 21)
        Me.RegressionResults.Multiline = True
        Me.RegressionResults.Name = "RegressionResults"
        Me.RegressionResults.ReadOnly = True
        Me.RegressionResults.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RegressionResults.Size = New System.Drawing.Size(488, 235)
        Me.RegressionResults.TabIndex = 15
        Me.RegressionResults.TabStop = False
        Me.RegressionResults.WordWrap = False
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(8, 646)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 46
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(942, 616)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 43
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(6, 616)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 42
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(38, 616)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(902, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 41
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
        Me.OutputGroup.Location = New System.Drawing.Point(12, 230)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(504, 97)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(153, 61)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(191, 22)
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
        Me.OutputFileLocation.Location = New System.Drawing.Point(153, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(191, 22)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(351, 24)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.ScreeningStations)
        Me.InputGroup.Controls.Add(Me.ScreeningStations_Label)
        Me.InputGroup.Controls.Add(Me.ScreeningDataRowStart)
        Me.InputGroup.Controls.Add(Me.ReconstructionStations)
        Me.InputGroup.Controls.Add(Me.ScreeningDataRowStart_Label)
        Me.InputGroup.Controls.Add(Me.ScreeningFileLocation)
        Me.InputGroup.Controls.Add(Me.ReconstructionStations_Label)
        Me.InputGroup.Controls.Add(Me.ScreeningLocation_Label)
        Me.InputGroup.Controls.Add(Me.ReconstructionDataRowStart)
        Me.InputGroup.Controls.Add(Me.ScreeningSelect_Button)
        Me.InputGroup.Controls.Add(Me.ReconstructionDataRowStart_Label)
        Me.InputGroup.Controls.Add(Me.ReconstructionFileLocation)
        Me.InputGroup.Controls.Add(Me.ReconstructionLocation_Label)
        Me.InputGroup.Controls.Add(Me.ReconstructionSelect_Button)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(504, 212)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'ScreeningStations
        '
        Me.ScreeningStations.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningStations.Location = New System.Drawing.Point(152, 180)
        Me.ScreeningStations.Name = "ScreeningStations"
        Me.ScreeningStations.Size = New System.Drawing.Size(56, 22)
        Me.ScreeningStations.TabIndex = 6
        '
        'ScreeningStations_Label
        '
        Me.ScreeningStations_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningStations_Label.Location = New System.Drawing.Point(6, 179)
        Me.ScreeningStations_Label.Name = "ScreeningStations_Label"
        Me.ScreeningStations_Label.Size = New System.Drawing.Size(139, 24)
        Me.ScreeningStations_Label.TabIndex = 38
        Me.ScreeningStations_Label.Text = "Number of Stations:"
        Me.ScreeningStations_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScreeningDataRowStart
        '
        Me.ScreeningDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningDataRowStart.Location = New System.Drawing.Point(152, 149)
        Me.ScreeningDataRowStart.Name = "ScreeningDataRowStart"
        Me.ScreeningDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.ScreeningDataRowStart.TabIndex = 5
        '
        'ReconstructionStations
        '
        Me.ReconstructionStations.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionStations.Location = New System.Drawing.Point(153, 87)
        Me.ReconstructionStations.Name = "ReconstructionStations"
        Me.ReconstructionStations.Size = New System.Drawing.Size(56, 22)
        Me.ReconstructionStations.TabIndex = 3
        '
        'ScreeningDataRowStart_Label
        '
        Me.ScreeningDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningDataRowStart_Label.Location = New System.Drawing.Point(7, 147)
        Me.ScreeningDataRowStart_Label.Name = "ScreeningDataRowStart_Label"
        Me.ScreeningDataRowStart_Label.Size = New System.Drawing.Size(139, 24)
        Me.ScreeningDataRowStart_Label.TabIndex = 34
        Me.ScreeningDataRowStart_Label.Text = "Start Row:"
        Me.ScreeningDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScreeningFileLocation
        '
        Me.ScreeningFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningFileLocation.Location = New System.Drawing.Point(152, 118)
        Me.ScreeningFileLocation.Name = "ScreeningFileLocation"
        Me.ScreeningFileLocation.ReadOnly = True
        Me.ScreeningFileLocation.Size = New System.Drawing.Size(192, 22)
        Me.ScreeningFileLocation.TabIndex = 8
        Me.ScreeningFileLocation.TabStop = False
        '
        'ReconstructionStations_Label
        '
        Me.ReconstructionStations_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionStations_Label.Location = New System.Drawing.Point(7, 86)
        Me.ReconstructionStations_Label.Name = "ReconstructionStations_Label"
        Me.ReconstructionStations_Label.Size = New System.Drawing.Size(139, 24)
        Me.ReconstructionStations_Label.TabIndex = 36
        Me.ReconstructionStations_Label.Text = "Number of Stations:"
        Me.ReconstructionStations_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScreeningLocation_Label
        '
        Me.ScreeningLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningLocation_Label.Location = New System.Drawing.Point(7, 116)
        Me.ScreeningLocation_Label.Name = "ScreeningLocation_Label"
        Me.ScreeningLocation_Label.Size = New System.Drawing.Size(140, 24)
        Me.ScreeningLocation_Label.TabIndex = 7
        Me.ScreeningLocation_Label.Text = "Screening File:"
        Me.ScreeningLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReconstructionDataRowStart
        '
        Me.ReconstructionDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionDataRowStart.Location = New System.Drawing.Point(153, 56)
        Me.ReconstructionDataRowStart.Name = "ReconstructionDataRowStart"
        Me.ReconstructionDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.ReconstructionDataRowStart.TabIndex = 2
        '
        'ScreeningSelect_Button
        '
        Me.ScreeningSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.ScreeningSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ScreeningSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ScreeningSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreeningSelect_Button.Location = New System.Drawing.Point(350, 116)
        Me.ScreeningSelect_Button.Name = "ScreeningSelect_Button"
        Me.ScreeningSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.ScreeningSelect_Button.TabIndex = 4
        Me.ScreeningSelect_Button.Text = "Browse..."
        Me.ScreeningSelect_Button.UseVisualStyleBackColor = False
        '
        'ReconstructionDataRowStart_Label
        '
        Me.ReconstructionDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionDataRowStart_Label.Location = New System.Drawing.Point(7, 54)
        Me.ReconstructionDataRowStart_Label.Name = "ReconstructionDataRowStart_Label"
        Me.ReconstructionDataRowStart_Label.Size = New System.Drawing.Size(139, 24)
        Me.ReconstructionDataRowStart_Label.TabIndex = 34
        Me.ReconstructionDataRowStart_Label.Text = "Start Row:"
        Me.ReconstructionDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReconstructionFileLocation
        '
        Me.ReconstructionFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionFileLocation.Location = New System.Drawing.Point(153, 25)
        Me.ReconstructionFileLocation.Name = "ReconstructionFileLocation"
        Me.ReconstructionFileLocation.ReadOnly = True
        Me.ReconstructionFileLocation.Size = New System.Drawing.Size(191, 22)
        Me.ReconstructionFileLocation.TabIndex = 8
        Me.ReconstructionFileLocation.TabStop = False
        '
        'ReconstructionLocation_Label
        '
        Me.ReconstructionLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionLocation_Label.Location = New System.Drawing.Point(7, 24)
        Me.ReconstructionLocation_Label.Name = "ReconstructionLocation_Label"
        Me.ReconstructionLocation_Label.Size = New System.Drawing.Size(140, 24)
        Me.ReconstructionLocation_Label.TabIndex = 7
        Me.ReconstructionLocation_Label.Text = "Reconstruction File:"
        Me.ReconstructionLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReconstructionSelect_Button
        '
        Me.ReconstructionSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.ReconstructionSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ReconstructionSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReconstructionSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReconstructionSelect_Button.Location = New System.Drawing.Point(351, 24)
        Me.ReconstructionSelect_Button.Name = "ReconstructionSelect_Button"
        Me.ReconstructionSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.ReconstructionSelect_Button.TabIndex = 1
        Me.ReconstructionSelect_Button.Text = "Browse..."
        Me.ReconstructionSelect_Button.UseVisualStyleBackColor = False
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
        'ReconstructTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 667)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.RemoveOutliers)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.IndependentStation_Label)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.DependentStation_Label)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Run2)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.Run1)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.Run3)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.ResidualGroup)
        Me.Controls.Add(Me.RegressionModelGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "reconstructtemp.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReconstructTemp"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reconstruct Temperature"
        Me.ResidualGroup.ResumeLayout(False)
        Me.ResidualGroup.PerformLayout()
        Me.RegressionModelGroup.ResumeLayout(False)
        Me.RegressionModelGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
