<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CumSeries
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CumSeries))
        Me.Background = New VbPowerPack.BlendPanel
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.InputFormat2 = New System.Windows.Forms.RadioButton
        Me.InputFormat1 = New System.Windows.Forms.RadioButton
        Me.Station2Entry = New System.Windows.Forms.TextBox
        Me.EndMonthEntry_Label = New System.Windows.Forms.Label
        Me.Station2_Label = New System.Windows.Forms.Label
        Me.EndYearEntry_Label = New System.Windows.Forms.Label
        Me.Station1Entry = New System.Windows.Forms.TextBox
        Me.StartMonthEntry_Label = New System.Windows.Forms.Label
        Me.Station1_Label = New System.Windows.Forms.Label
        Me.StartYearEntry_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.EndMonthEntry = New System.Windows.Forms.TextBox
        Me.DataRowStart_Label = New System.Windows.Forms.Label
        Me.EndYearEntry = New System.Windows.Forms.TextBox
        Me.FileLocation = New System.Windows.Forms.TextBox
        Me.StartMonthEntry = New System.Windows.Forms.TextBox
        Me.Location_Label = New System.Windows.Forms.Label
        Me.StartYearEntry = New System.Windows.Forms.TextBox
        Me.Select_Button = New System.Windows.Forms.Button
        Me.EndDate_Label = New System.Windows.Forms.Label
        Me.StartDate_Label = New System.Windows.Forms.Label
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
        Me.AnalysisParametersGroup = New System.Windows.Forms.GroupBox
        Me.AnalysisTypePanel = New System.Windows.Forms.Panel
        Me.CumProportionSeries = New System.Windows.Forms.RadioButton
        Me.DoubleMassAnalysis = New System.Windows.Forms.RadioButton
        Me.CumDifferenceSeries = New System.Windows.Forms.RadioButton
        Me.BreakpointAnalysis_Label = New System.Windows.Forms.Label
        Me.BreakpointMonthEntry_Label = New System.Windows.Forms.Label
        Me.BreakpointYearEntry_Label = New System.Windows.Forms.Label
        Me.BreakpointMonthEntry = New System.Windows.Forms.TextBox
        Me.BreakpointYearEntry = New System.Windows.Forms.TextBox
        Me.SuspectedBreakpoint_Label = New System.Windows.Forms.Label
        Me.AnalyzeBreakpoint = New System.Windows.Forms.RadioButton
        Me.DetectBreakpoint = New System.Windows.Forms.RadioButton
        Me.AnalysisType_Label = New System.Windows.Forms.Label
        Me.SegmentPointsEntry_Label = New System.Windows.Forms.Label
        Me.SegmentPointsEntry = New System.Windows.Forms.TextBox
        Me.ToleranceLevelEntry_Label = New System.Windows.Forms.Label
        Me.ToleranceLevelEntry = New System.Windows.Forms.TextBox
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.Background.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        Me.AnalysisParametersGroup.SuspendLayout()
        Me.AnalysisTypePanel.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Background
        '
        Me.Background.Blend = New VbPowerPack.BlendFill(CType(2, VbPowerPack.BlendStyle), System.Drawing.Color.White, System.Drawing.Color.LightSlateGray)
        Me.Background.Controls.Add(Me.InputGroup)
        Me.Background.Controls.Add(Me.Status_Label)
        Me.Background.Controls.Add(Me.Percent100)
        Me.Background.Controls.Add(Me.Percent0)
        Me.Background.Controls.Add(Me.ProgressBar)
        Me.Background.Controls.Add(Me.Run)
        Me.Background.Controls.Add(Me.OutputGroup)
        Me.Background.Controls.Add(Me.AnalysisParametersGroup)
        Me.Background.Location = New System.Drawing.Point(0, -3)
        Me.Background.Name = "Background"
        Me.Background.Size = New System.Drawing.Size(568, 744)
        Me.Background.TabIndex = 41
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.InputFormat2)
        Me.InputGroup.Controls.Add(Me.InputFormat1)
        Me.InputGroup.Controls.Add(Me.Station2Entry)
        Me.InputGroup.Controls.Add(Me.EndMonthEntry_Label)
        Me.InputGroup.Controls.Add(Me.Station2_Label)
        Me.InputGroup.Controls.Add(Me.EndYearEntry_Label)
        Me.InputGroup.Controls.Add(Me.Station1Entry)
        Me.InputGroup.Controls.Add(Me.StartMonthEntry_Label)
        Me.InputGroup.Controls.Add(Me.Station1_Label)
        Me.InputGroup.Controls.Add(Me.StartYearEntry_Label)
        Me.InputGroup.Controls.Add(Me.DataRowStart)
        Me.InputGroup.Controls.Add(Me.EndMonthEntry)
        Me.InputGroup.Controls.Add(Me.DataRowStart_Label)
        Me.InputGroup.Controls.Add(Me.EndYearEntry)
        Me.InputGroup.Controls.Add(Me.FileLocation)
        Me.InputGroup.Controls.Add(Me.StartMonthEntry)
        Me.InputGroup.Controls.Add(Me.Location_Label)
        Me.InputGroup.Controls.Add(Me.StartYearEntry)
        Me.InputGroup.Controls.Add(Me.Select_Button)
        Me.InputGroup.Controls.Add(Me.EndDate_Label)
        Me.InputGroup.Controls.Add(Me.StartDate_Label)
        Me.InputGroup.Controls.Add(Me.InputFormat_Label)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(8, 3)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(550, 251)
        Me.InputGroup.TabIndex = 47
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'InputFormat2
        '
        Me.InputFormat2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat2.Location = New System.Drawing.Point(357, 109)
        Me.InputFormat2.Name = "InputFormat2"
        Me.InputFormat2.Size = New System.Drawing.Size(179, 24)
        Me.InputFormat2.TabIndex = 10
        Me.InputFormat2.Text = "Year / Data"
        '
        'InputFormat1
        '
        Me.InputFormat1.Checked = True
        Me.InputFormat1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat1.Location = New System.Drawing.Point(357, 83)
        Me.InputFormat1.Name = "InputFormat1"
        Me.InputFormat1.Size = New System.Drawing.Size(179, 24)
        Me.InputFormat1.TabIndex = 9
        Me.InputFormat1.TabStop = True
        Me.InputFormat1.Text = "Year / Month / Data"
        '
        'Station2Entry
        '
        Me.Station2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station2Entry.Location = New System.Drawing.Point(171, 118)
        Me.Station2Entry.Name = "Station2Entry"
        Me.Station2Entry.Size = New System.Drawing.Size(56, 22)
        Me.Station2Entry.TabIndex = 4
        '
        'EndMonthEntry_Label
        '
        Me.EndMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonthEntry_Label.Location = New System.Drawing.Point(243, 226)
        Me.EndMonthEntry_Label.Name = "EndMonthEntry_Label"
        Me.EndMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.EndMonthEntry_Label.TabIndex = 70
        Me.EndMonthEntry_Label.Text = "Month"
        Me.EndMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Station2_Label
        '
        Me.Station2_Label.BackColor = System.Drawing.Color.Transparent
        Me.Station2_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station2_Label.Location = New System.Drawing.Point(7, 118)
        Me.Station2_Label.Name = "Station2_Label"
        Me.Station2_Label.Size = New System.Drawing.Size(160, 24)
        Me.Station2_Label.TabIndex = 123
        Me.Station2_Label.Text = "Station 2 Column:"
        Me.Station2_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndYearEntry_Label
        '
        Me.EndYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry_Label.Location = New System.Drawing.Point(171, 226)
        Me.EndYearEntry_Label.Name = "EndYearEntry_Label"
        Me.EndYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.EndYearEntry_Label.TabIndex = 69
        Me.EndYearEntry_Label.Text = "Year"
        Me.EndYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Station1Entry
        '
        Me.Station1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station1Entry.Location = New System.Drawing.Point(171, 87)
        Me.Station1Entry.Name = "Station1Entry"
        Me.Station1Entry.Size = New System.Drawing.Size(56, 22)
        Me.Station1Entry.TabIndex = 3
        '
        'StartMonthEntry_Label
        '
        Me.StartMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthEntry_Label.Location = New System.Drawing.Point(243, 174)
        Me.StartMonthEntry_Label.Name = "StartMonthEntry_Label"
        Me.StartMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartMonthEntry_Label.TabIndex = 67
        Me.StartMonthEntry_Label.Text = "Month"
        Me.StartMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Station1_Label
        '
        Me.Station1_Label.BackColor = System.Drawing.Color.Transparent
        Me.Station1_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station1_Label.Location = New System.Drawing.Point(7, 86)
        Me.Station1_Label.Name = "Station1_Label"
        Me.Station1_Label.Size = New System.Drawing.Size(160, 24)
        Me.Station1_Label.TabIndex = 122
        Me.Station1_Label.Text = "Station 1 Column:"
        Me.Station1_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartYearEntry_Label
        '
        Me.StartYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry_Label.Location = New System.Drawing.Point(171, 174)
        Me.StartYearEntry_Label.Name = "StartYearEntry_Label"
        Me.StartYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartYearEntry_Label.TabIndex = 66
        Me.StartYearEntry_Label.Text = "Year"
        Me.StartYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(171, 56)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'EndMonthEntry
        '
        Me.EndMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonthEntry.Location = New System.Drawing.Point(243, 202)
        Me.EndMonthEntry.Name = "EndMonthEntry"
        Me.EndMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndMonthEntry.TabIndex = 8
        '
        'DataRowStart_Label
        '
        Me.DataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart_Label.Location = New System.Drawing.Point(7, 54)
        Me.DataRowStart_Label.Name = "DataRowStart_Label"
        Me.DataRowStart_Label.Size = New System.Drawing.Size(160, 24)
        Me.DataRowStart_Label.TabIndex = 34
        Me.DataRowStart_Label.Text = "Start Row:"
        Me.DataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndYearEntry
        '
        Me.EndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry.Location = New System.Drawing.Point(171, 202)
        Me.EndYearEntry.Name = "EndYearEntry"
        Me.EndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndYearEntry.TabIndex = 7
        '
        'FileLocation
        '
        Me.FileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation.Location = New System.Drawing.Point(134, 25)
        Me.FileLocation.Name = "FileLocation"
        Me.FileLocation.ReadOnly = True
        Me.FileLocation.Size = New System.Drawing.Size(258, 22)
        Me.FileLocation.TabIndex = 8
        Me.FileLocation.TabStop = False
        '
        'StartMonthEntry
        '
        Me.StartMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthEntry.Location = New System.Drawing.Point(243, 150)
        Me.StartMonthEntry.Name = "StartMonthEntry"
        Me.StartMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartMonthEntry.TabIndex = 6
        '
        'Location_Label
        '
        Me.Location_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location_Label.Location = New System.Drawing.Point(7, 24)
        Me.Location_Label.Name = "Location_Label"
        Me.Location_Label.Size = New System.Drawing.Size(121, 24)
        Me.Location_Label.TabIndex = 7
        Me.Location_Label.Text = "Input File:"
        Me.Location_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartYearEntry
        '
        Me.StartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry.Location = New System.Drawing.Point(171, 150)
        Me.StartYearEntry.Name = "StartYearEntry"
        Me.StartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartYearEntry.TabIndex = 5
        '
        'Select_Button
        '
        Me.Select_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.Select_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Select_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Select_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Select_Button.Location = New System.Drawing.Point(398, 24)
        Me.Select_Button.Name = "Select_Button"
        Me.Select_Button.Size = New System.Drawing.Size(144, 24)
        Me.Select_Button.TabIndex = 1
        Me.Select_Button.Text = "Browse..."
        Me.Select_Button.UseVisualStyleBackColor = False
        '
        'EndDate_Label
        '
        Me.EndDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDate_Label.Location = New System.Drawing.Point(8, 202)
        Me.EndDate_Label.Name = "EndDate_Label"
        Me.EndDate_Label.Size = New System.Drawing.Size(120, 22)
        Me.EndDate_Label.TabIndex = 65
        Me.EndDate_Label.Text = "End Analysis:"
        Me.EndDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartDate_Label
        '
        Me.StartDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDate_Label.Location = New System.Drawing.Point(8, 150)
        Me.StartDate_Label.Name = "StartDate_Label"
        Me.StartDate_Label.Size = New System.Drawing.Size(120, 22)
        Me.StartDate_Label.TabIndex = 64
        Me.StartDate_Label.Text = "Start Analysis:"
        Me.StartDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFormat_Label
        '
        Me.InputFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat_Label.Location = New System.Drawing.Point(335, 56)
        Me.InputFormat_Label.Name = "InputFormat_Label"
        Me.InputFormat_Label.Size = New System.Drawing.Size(160, 24)
        Me.InputFormat_Label.TabIndex = 57
        Me.InputFormat_Label.Text = "Input Data Format:"
        Me.InputFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(4, 723)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 46
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(521, 693)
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
        Me.Percent0.Location = New System.Drawing.Point(0, 693)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 42
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(32, 693)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(489, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 41
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(212, 652)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 5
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
        Me.OutputGroup.Location = New System.Drawing.Point(7, 545)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(551, 97)
        Me.OutputGroup.TabIndex = 4
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(139, 61)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(253, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(6, 60)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(127, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(139, 26)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(253, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(7, 26)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(126, 22)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(398, 24)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'AnalysisParametersGroup
        '
        Me.AnalysisParametersGroup.BackColor = System.Drawing.Color.Transparent
        Me.AnalysisParametersGroup.Controls.Add(Me.AnalysisTypePanel)
        Me.AnalysisParametersGroup.Controls.Add(Me.BreakpointAnalysis_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.BreakpointMonthEntry_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.BreakpointYearEntry_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.BreakpointMonthEntry)
        Me.AnalysisParametersGroup.Controls.Add(Me.BreakpointYearEntry)
        Me.AnalysisParametersGroup.Controls.Add(Me.SuspectedBreakpoint_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.AnalyzeBreakpoint)
        Me.AnalysisParametersGroup.Controls.Add(Me.DetectBreakpoint)
        Me.AnalysisParametersGroup.Controls.Add(Me.AnalysisType_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.SegmentPointsEntry_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.SegmentPointsEntry)
        Me.AnalysisParametersGroup.Controls.Add(Me.ToleranceLevelEntry_Label)
        Me.AnalysisParametersGroup.Controls.Add(Me.ToleranceLevelEntry)
        Me.AnalysisParametersGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisParametersGroup.Location = New System.Drawing.Point(7, 260)
        Me.AnalysisParametersGroup.Name = "AnalysisParametersGroup"
        Me.AnalysisParametersGroup.Size = New System.Drawing.Size(551, 279)
        Me.AnalysisParametersGroup.TabIndex = 3
        Me.AnalysisParametersGroup.TabStop = False
        Me.AnalysisParametersGroup.Text = "Analysis Parameters"
        '
        'AnalysisTypePanel
        '
        Me.AnalysisTypePanel.Controls.Add(Me.CumProportionSeries)
        Me.AnalysisTypePanel.Controls.Add(Me.DoubleMassAnalysis)
        Me.AnalysisTypePanel.Controls.Add(Me.CumDifferenceSeries)
        Me.AnalysisTypePanel.Location = New System.Drawing.Point(12, 48)
        Me.AnalysisTypePanel.Name = "AnalysisTypePanel"
        Me.AnalysisTypePanel.Size = New System.Drawing.Size(275, 78)
        Me.AnalysisTypePanel.TabIndex = 89
        '
        'CumProportionSeries
        '
        Me.CumProportionSeries.AutoSize = True
        Me.CumProportionSeries.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CumProportionSeries.Location = New System.Drawing.Point(15, 55)
        Me.CumProportionSeries.Name = "CumProportionSeries"
        Me.CumProportionSeries.Size = New System.Drawing.Size(245, 20)
        Me.CumProportionSeries.TabIndex = 3
        Me.CumProportionSeries.Text = "Cumulated Proportion Series Analysis"
        Me.CumProportionSeries.UseVisualStyleBackColor = True
        '
        'DoubleMassAnalysis
        '
        Me.DoubleMassAnalysis.AutoSize = True
        Me.DoubleMassAnalysis.Checked = True
        Me.DoubleMassAnalysis.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoubleMassAnalysis.Location = New System.Drawing.Point(15, 3)
        Me.DoubleMassAnalysis.Name = "DoubleMassAnalysis"
        Me.DoubleMassAnalysis.Size = New System.Drawing.Size(155, 20)
        Me.DoubleMassAnalysis.TabIndex = 1
        Me.DoubleMassAnalysis.TabStop = True
        Me.DoubleMassAnalysis.Text = "Double Mass Analysis"
        Me.DoubleMassAnalysis.UseVisualStyleBackColor = True
        '
        'CumDifferenceSeries
        '
        Me.CumDifferenceSeries.AutoSize = True
        Me.CumDifferenceSeries.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CumDifferenceSeries.Location = New System.Drawing.Point(15, 29)
        Me.CumDifferenceSeries.Name = "CumDifferenceSeries"
        Me.CumDifferenceSeries.Size = New System.Drawing.Size(243, 20)
        Me.CumDifferenceSeries.TabIndex = 2
        Me.CumDifferenceSeries.Text = "Cumulated Difference Series Analysis"
        Me.CumDifferenceSeries.UseVisualStyleBackColor = True
        '
        'BreakpointAnalysis_Label
        '
        Me.BreakpointAnalysis_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BreakpointAnalysis_Label.Location = New System.Drawing.Point(8, 128)
        Me.BreakpointAnalysis_Label.Name = "BreakpointAnalysis_Label"
        Me.BreakpointAnalysis_Label.Size = New System.Drawing.Size(211, 24)
        Me.BreakpointAnalysis_Label.TabIndex = 86
        Me.BreakpointAnalysis_Label.Text = "Type of Breakpoint Analysis:"
        Me.BreakpointAnalysis_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BreakpointMonthEntry_Label
        '
        Me.BreakpointMonthEntry_Label.Enabled = False
        Me.BreakpointMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BreakpointMonthEntry_Label.Location = New System.Drawing.Point(365, 253)
        Me.BreakpointMonthEntry_Label.Name = "BreakpointMonthEntry_Label"
        Me.BreakpointMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.BreakpointMonthEntry_Label.TabIndex = 84
        Me.BreakpointMonthEntry_Label.Text = "Month"
        Me.BreakpointMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BreakpointYearEntry_Label
        '
        Me.BreakpointYearEntry_Label.Enabled = False
        Me.BreakpointYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BreakpointYearEntry_Label.Location = New System.Drawing.Point(293, 253)
        Me.BreakpointYearEntry_Label.Name = "BreakpointYearEntry_Label"
        Me.BreakpointYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.BreakpointYearEntry_Label.TabIndex = 83
        Me.BreakpointYearEntry_Label.Text = "Year"
        Me.BreakpointYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BreakpointMonthEntry
        '
        Me.BreakpointMonthEntry.Enabled = False
        Me.BreakpointMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BreakpointMonthEntry.Location = New System.Drawing.Point(365, 229)
        Me.BreakpointMonthEntry.Name = "BreakpointMonthEntry"
        Me.BreakpointMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.BreakpointMonthEntry.TabIndex = 16
        '
        'BreakpointYearEntry
        '
        Me.BreakpointYearEntry.Enabled = False
        Me.BreakpointYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BreakpointYearEntry.Location = New System.Drawing.Point(293, 229)
        Me.BreakpointYearEntry.Name = "BreakpointYearEntry"
        Me.BreakpointYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.BreakpointYearEntry.TabIndex = 15
        '
        'SuspectedBreakpoint_Label
        '
        Me.SuspectedBreakpoint_Label.Enabled = False
        Me.SuspectedBreakpoint_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuspectedBreakpoint_Label.Location = New System.Drawing.Point(51, 229)
        Me.SuspectedBreakpoint_Label.Name = "SuspectedBreakpoint_Label"
        Me.SuspectedBreakpoint_Label.Size = New System.Drawing.Size(236, 22)
        Me.SuspectedBreakpoint_Label.TabIndex = 82
        Me.SuspectedBreakpoint_Label.Text = "Date of Suspected Breakpoint:"
        Me.SuspectedBreakpoint_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AnalyzeBreakpoint
        '
        Me.AnalyzeBreakpoint.AutoSize = True
        Me.AnalyzeBreakpoint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalyzeBreakpoint.Location = New System.Drawing.Point(27, 206)
        Me.AnalyzeBreakpoint.Name = "AnalyzeBreakpoint"
        Me.AnalyzeBreakpoint.Size = New System.Drawing.Size(205, 20)
        Me.AnalyzeBreakpoint.TabIndex = 12
        Me.AnalyzeBreakpoint.Text = "Analyze Suspected Breakpoint"
        Me.AnalyzeBreakpoint.UseVisualStyleBackColor = True
        '
        'DetectBreakpoint
        '
        Me.DetectBreakpoint.AutoSize = True
        Me.DetectBreakpoint.Checked = True
        Me.DetectBreakpoint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetectBreakpoint.Location = New System.Drawing.Point(27, 155)
        Me.DetectBreakpoint.Name = "DetectBreakpoint"
        Me.DetectBreakpoint.Size = New System.Drawing.Size(191, 20)
        Me.DetectBreakpoint.TabIndex = 11
        Me.DetectBreakpoint.TabStop = True
        Me.DetectBreakpoint.Text = "Detect Possible Breakpoints"
        Me.DetectBreakpoint.UseVisualStyleBackColor = True
        '
        'AnalysisType_Label
        '
        Me.AnalysisType_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisType_Label.Location = New System.Drawing.Point(8, 21)
        Me.AnalysisType_Label.Name = "AnalysisType_Label"
        Me.AnalysisType_Label.Size = New System.Drawing.Size(211, 24)
        Me.AnalysisType_Label.TabIndex = 78
        Me.AnalysisType_Label.Text = "Type of Analysis:"
        Me.AnalysisType_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SegmentPointsEntry_Label
        '
        Me.SegmentPointsEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SegmentPointsEntry_Label.Location = New System.Drawing.Point(51, 178)
        Me.SegmentPointsEntry_Label.Name = "SegmentPointsEntry_Label"
        Me.SegmentPointsEntry_Label.Size = New System.Drawing.Size(236, 24)
        Me.SegmentPointsEntry_Label.TabIndex = 72
        Me.SegmentPointsEntry_Label.Text = "Initial Points to Analyze per Segment:"
        Me.SegmentPointsEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SegmentPointsEntry
        '
        Me.SegmentPointsEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SegmentPointsEntry.Location = New System.Drawing.Point(293, 179)
        Me.SegmentPointsEntry.Name = "SegmentPointsEntry"
        Me.SegmentPointsEntry.Size = New System.Drawing.Size(56, 22)
        Me.SegmentPointsEntry.TabIndex = 13
        Me.SegmentPointsEntry.Text = "9"
        '
        'ToleranceLevelEntry_Label
        '
        Me.ToleranceLevelEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToleranceLevelEntry_Label.Location = New System.Drawing.Point(360, 178)
        Me.ToleranceLevelEntry_Label.Name = "ToleranceLevelEntry_Label"
        Me.ToleranceLevelEntry_Label.Size = New System.Drawing.Size(104, 24)
        Me.ToleranceLevelEntry_Label.TabIndex = 54
        Me.ToleranceLevelEntry_Label.Text = "Tolerance Level:"
        Me.ToleranceLevelEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToleranceLevelEntry
        '
        Me.ToleranceLevelEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToleranceLevelEntry.Location = New System.Drawing.Point(470, 179)
        Me.ToleranceLevelEntry.Name = "ToleranceLevelEntry"
        Me.ToleranceLevelEntry.Size = New System.Drawing.Size(56, 22)
        Me.ToleranceLevelEntry.TabIndex = 14
        Me.ToleranceLevelEntry.Text = "2.0"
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
        'CumSeries
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(566, 739)
        Me.Controls.Add(Me.Background)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "cumseries.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CumSeries"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cumulated Series Analysis"
        Me.Background.ResumeLayout(False)
        Me.Background.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.AnalysisParametersGroup.ResumeLayout(False)
        Me.AnalysisParametersGroup.PerformLayout()
        Me.AnalysisTypePanel.ResumeLayout(False)
        Me.AnalysisTypePanel.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Background As VbPowerPack.BlendPanel
    Friend WithEvents Status_Label As System.Windows.Forms.Label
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
    Friend WithEvents AnalysisParametersGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ToleranceLevelEntry_Label As System.Windows.Forms.Label
    Friend WithEvents ToleranceLevelEntry As System.Windows.Forms.TextBox
    Friend WithEvents SegmentPointsEntry_Label As System.Windows.Forms.Label
    Friend WithEvents SegmentPointsEntry As System.Windows.Forms.TextBox
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents AnalyzeBreakpoint As System.Windows.Forms.RadioButton
    Friend WithEvents DetectBreakpoint As System.Windows.Forms.RadioButton
    Friend WithEvents AnalysisType_Label As System.Windows.Forms.Label
    Friend WithEvents BreakpointMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents BreakpointYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents BreakpointMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents BreakpointYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents SuspectedBreakpoint_Label As System.Windows.Forms.Label
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InputFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents InputFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents Station2Entry As System.Windows.Forms.TextBox
    Friend WithEvents EndMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents Station2_Label As System.Windows.Forms.Label
    Friend WithEvents EndYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents Station1Entry As System.Windows.Forms.TextBox
    Friend WithEvents StartMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents Station1_Label As System.Windows.Forms.Label
    Friend WithEvents StartYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents EndMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents DataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents EndYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents FileLocation As System.Windows.Forms.TextBox
    Friend WithEvents StartMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents Location_Label As System.Windows.Forms.Label
    Friend WithEvents StartYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents Select_Button As System.Windows.Forms.Button
    Friend WithEvents EndDate_Label As System.Windows.Forms.Label
    Friend WithEvents StartDate_Label As System.Windows.Forms.Label
    Friend WithEvents InputFormat_Label As System.Windows.Forms.Label
    Friend WithEvents BreakpointAnalysis_Label As System.Windows.Forms.Label
    Friend WithEvents CumDifferenceSeries As System.Windows.Forms.RadioButton
    Friend WithEvents DoubleMassAnalysis As System.Windows.Forms.RadioButton
    Friend WithEvents AnalysisTypePanel As System.Windows.Forms.Panel
    Friend WithEvents CumProportionSeries As System.Windows.Forms.RadioButton
End Class
