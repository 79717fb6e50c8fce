<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DifferencePlot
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DifferencePlot))
        Me.TestResultsGroup = New System.Windows.Forms.GroupBox
        Me.TestResults = New System.Windows.Forms.Label
        Me.MonthlyFormat = New System.Windows.Forms.RadioButton
        Me.Segment2Group = New System.Windows.Forms.GroupBox
        Me.EndDate2_Label = New System.Windows.Forms.Label
        Me.EndDay2Entry = New System.Windows.Forms.TextBox
        Me.EndYear2Entry_Label = New System.Windows.Forms.Label
        Me.EndMonth2Entry = New System.Windows.Forms.TextBox
        Me.EndMonth2Entry_Label = New System.Windows.Forms.Label
        Me.EndYear2Entry = New System.Windows.Forms.TextBox
        Me.EndDay2Entry_Label = New System.Windows.Forms.Label
        Me.StartDate2_Label = New System.Windows.Forms.Label
        Me.StartMonth2Entry = New System.Windows.Forms.TextBox
        Me.StartDay2Entry_Label = New System.Windows.Forms.Label
        Me.StartMonth2Entry_Label = New System.Windows.Forms.Label
        Me.StartYear2Entry = New System.Windows.Forms.TextBox
        Me.StartYear2Entry_Label = New System.Windows.Forms.Label
        Me.StartDay2Entry = New System.Windows.Forms.TextBox
        Me.Segment1Group = New System.Windows.Forms.GroupBox
        Me.EndDate1_Label = New System.Windows.Forms.Label
        Me.EndDay1Entry = New System.Windows.Forms.TextBox
        Me.EndYear1Entry_Label = New System.Windows.Forms.Label
        Me.EndMonth1Entry = New System.Windows.Forms.TextBox
        Me.EndMonth1Entry_Label = New System.Windows.Forms.Label
        Me.EndYear1Entry = New System.Windows.Forms.TextBox
        Me.EndDay1Entry_Label = New System.Windows.Forms.Label
        Me.StartDate1_Label = New System.Windows.Forms.Label
        Me.StartMonth1Entry = New System.Windows.Forms.TextBox
        Me.StartDay1Entry_Label = New System.Windows.Forms.Label
        Me.StartMonth1Entry_Label = New System.Windows.Forms.Label
        Me.StartYear1Entry = New System.Windows.Forms.TextBox
        Me.StartYear1Entry_Label = New System.Windows.Forms.Label
        Me.StartDay1Entry = New System.Windows.Forms.TextBox
        Me.Station2Entry = New System.Windows.Forms.TextBox
        Me.Station2_Label = New System.Windows.Forms.Label
        Me.YAxisEntry = New System.Windows.Forms.TextBox
        Me.YAxis_Label = New System.Windows.Forms.Label
        Me.PlotOptions_Label = New System.Windows.Forms.Label
        Me.DataFormat_Label = New System.Windows.Forms.Label
        Me.AnnualFormat = New System.Windows.Forms.RadioButton
        Me.DailyFormat = New System.Windows.Forms.RadioButton
        Me.CopyBitmap = New System.Windows.Forms.Button
        Me.PrintChart = New System.Windows.Forms.Button
        Me.SaveChart = New System.Windows.Forms.Button
        Me.CopyMetafile = New System.Windows.Forms.Button
        Me.DataRowStartEntry = New System.Windows.Forms.TextBox
        Me.DataRowStart_Label = New System.Windows.Forms.Label
        Me.DifferenceChart = New ZedGraph.ZedGraphControl
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.Station1Entry = New System.Windows.Forms.TextBox
        Me.Station1_Label = New System.Windows.Forms.Label
        Me.Plot = New System.Windows.Forms.Button
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.TestResultsGroup.SuspendLayout()
        Me.Segment2Group.SuspendLayout()
        Me.Segment1Group.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TestResultsGroup
        '
        Me.TestResultsGroup.BackColor = System.Drawing.Color.Transparent
        Me.TestResultsGroup.Controls.Add(Me.TestResults)
        Me.TestResultsGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestResultsGroup.Location = New System.Drawing.Point(637, 681)
        Me.TestResultsGroup.Name = "TestResultsGroup"
        Me.TestResultsGroup.Size = New System.Drawing.Size(143, 145)
        Me.TestResultsGroup.TabIndex = 122
        Me.TestResultsGroup.TabStop = False
        Me.TestResultsGroup.Text = "T-Test Results"
        '
        'TestResults
        '
        Me.TestResults.BackColor = System.Drawing.Color.Transparent
        Me.TestResults.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestResults.Location = New System.Drawing.Point(6, 22)
        Me.TestResults.Name = "TestResults"
        Me.TestResults.Size = New System.Drawing.Size(131, 108)
        Me.TestResults.TabIndex = 121
        '
        'MonthlyFormat
        '
        Me.MonthlyFormat.AutoSize = True
        Me.MonthlyFormat.BackColor = System.Drawing.Color.Transparent
        Me.MonthlyFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyFormat.Location = New System.Drawing.Point(33, 784)
        Me.MonthlyFormat.Name = "MonthlyFormat"
        Me.MonthlyFormat.Size = New System.Drawing.Size(139, 20)
        Me.MonthlyFormat.TabIndex = 7
        Me.MonthlyFormat.Text = "Year / Month / Data"
        Me.MonthlyFormat.UseVisualStyleBackColor = False
        '
        'Segment2Group
        '
        Me.Segment2Group.BackColor = System.Drawing.Color.Transparent
        Me.Segment2Group.Controls.Add(Me.EndDate2_Label)
        Me.Segment2Group.Controls.Add(Me.EndDay2Entry)
        Me.Segment2Group.Controls.Add(Me.EndYear2Entry_Label)
        Me.Segment2Group.Controls.Add(Me.EndMonth2Entry)
        Me.Segment2Group.Controls.Add(Me.EndMonth2Entry_Label)
        Me.Segment2Group.Controls.Add(Me.EndYear2Entry)
        Me.Segment2Group.Controls.Add(Me.EndDay2Entry_Label)
        Me.Segment2Group.Controls.Add(Me.StartDate2_Label)
        Me.Segment2Group.Controls.Add(Me.StartMonth2Entry)
        Me.Segment2Group.Controls.Add(Me.StartDay2Entry_Label)
        Me.Segment2Group.Controls.Add(Me.StartMonth2Entry_Label)
        Me.Segment2Group.Controls.Add(Me.StartYear2Entry)
        Me.Segment2Group.Controls.Add(Me.StartYear2Entry_Label)
        Me.Segment2Group.Controls.Add(Me.StartDay2Entry)
        Me.Segment2Group.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Segment2Group.Location = New System.Drawing.Point(337, 696)
        Me.Segment2Group.Name = "Segment2Group"
        Me.Segment2Group.Size = New System.Drawing.Size(285, 172)
        Me.Segment2Group.TabIndex = 11
        Me.Segment2Group.TabStop = False
        Me.Segment2Group.Text = "Segment 2"
        '
        'EndDate2_Label
        '
        Me.EndDate2_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndDate2_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDate2_Label.Location = New System.Drawing.Point(10, 89)
        Me.EndDate2_Label.Name = "EndDate2_Label"
        Me.EndDate2_Label.Size = New System.Drawing.Size(264, 26)
        Me.EndDate2_Label.TabIndex = 98
        Me.EndDate2_Label.Text = "End Plot:"
        Me.EndDate2_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndDay2Entry
        '
        Me.EndDay2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDay2Entry.Location = New System.Drawing.Point(183, 117)
        Me.EndDay2Entry.Name = "EndDay2Entry"
        Me.EndDay2Entry.Size = New System.Drawing.Size(56, 22)
        Me.EndDay2Entry.TabIndex = 6
        '
        'EndYear2Entry_Label
        '
        Me.EndYear2Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndYear2Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYear2Entry_Label.Location = New System.Drawing.Point(39, 141)
        Me.EndYear2Entry_Label.Name = "EndYear2Entry_Label"
        Me.EndYear2Entry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndYear2Entry_Label.TabIndex = 95
        Me.EndYear2Entry_Label.Text = "Year"
        Me.EndYear2Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndMonth2Entry
        '
        Me.EndMonth2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth2Entry.Location = New System.Drawing.Point(111, 117)
        Me.EndMonth2Entry.Name = "EndMonth2Entry"
        Me.EndMonth2Entry.Size = New System.Drawing.Size(56, 22)
        Me.EndMonth2Entry.TabIndex = 5
        '
        'EndMonth2Entry_Label
        '
        Me.EndMonth2Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndMonth2Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth2Entry_Label.Location = New System.Drawing.Point(111, 141)
        Me.EndMonth2Entry_Label.Name = "EndMonth2Entry_Label"
        Me.EndMonth2Entry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndMonth2Entry_Label.TabIndex = 96
        Me.EndMonth2Entry_Label.Text = "Month"
        Me.EndMonth2Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndYear2Entry
        '
        Me.EndYear2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYear2Entry.Location = New System.Drawing.Point(39, 117)
        Me.EndYear2Entry.Name = "EndYear2Entry"
        Me.EndYear2Entry.Size = New System.Drawing.Size(56, 22)
        Me.EndYear2Entry.TabIndex = 4
        '
        'EndDay2Entry_Label
        '
        Me.EndDay2Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndDay2Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDay2Entry_Label.Location = New System.Drawing.Point(183, 141)
        Me.EndDay2Entry_Label.Name = "EndDay2Entry_Label"
        Me.EndDay2Entry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndDay2Entry_Label.TabIndex = 97
        Me.EndDay2Entry_Label.Text = "Day"
        Me.EndDay2Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDate2_Label
        '
        Me.StartDate2_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartDate2_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDate2_Label.Location = New System.Drawing.Point(10, 17)
        Me.StartDate2_Label.Name = "StartDate2_Label"
        Me.StartDate2_Label.Size = New System.Drawing.Size(264, 24)
        Me.StartDate2_Label.TabIndex = 91
        Me.StartDate2_Label.Text = "Start Plot:"
        Me.StartDate2_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartMonth2Entry
        '
        Me.StartMonth2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth2Entry.Location = New System.Drawing.Point(111, 43)
        Me.StartMonth2Entry.Name = "StartMonth2Entry"
        Me.StartMonth2Entry.Size = New System.Drawing.Size(56, 22)
        Me.StartMonth2Entry.TabIndex = 2
        '
        'StartDay2Entry_Label
        '
        Me.StartDay2Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartDay2Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDay2Entry_Label.Location = New System.Drawing.Point(183, 67)
        Me.StartDay2Entry_Label.Name = "StartDay2Entry_Label"
        Me.StartDay2Entry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartDay2Entry_Label.TabIndex = 90
        Me.StartDay2Entry_Label.Text = "Day"
        Me.StartDay2Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartMonth2Entry_Label
        '
        Me.StartMonth2Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartMonth2Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth2Entry_Label.Location = New System.Drawing.Point(111, 67)
        Me.StartMonth2Entry_Label.Name = "StartMonth2Entry_Label"
        Me.StartMonth2Entry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartMonth2Entry_Label.TabIndex = 89
        Me.StartMonth2Entry_Label.Text = "Month"
        Me.StartMonth2Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartYear2Entry
        '
        Me.StartYear2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYear2Entry.Location = New System.Drawing.Point(39, 43)
        Me.StartYear2Entry.Name = "StartYear2Entry"
        Me.StartYear2Entry.Size = New System.Drawing.Size(56, 22)
        Me.StartYear2Entry.TabIndex = 1
        '
        'StartYear2Entry_Label
        '
        Me.StartYear2Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartYear2Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYear2Entry_Label.Location = New System.Drawing.Point(39, 67)
        Me.StartYear2Entry_Label.Name = "StartYear2Entry_Label"
        Me.StartYear2Entry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartYear2Entry_Label.TabIndex = 88
        Me.StartYear2Entry_Label.Text = "Year"
        Me.StartYear2Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDay2Entry
        '
        Me.StartDay2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDay2Entry.Location = New System.Drawing.Point(183, 43)
        Me.StartDay2Entry.Name = "StartDay2Entry"
        Me.StartDay2Entry.Size = New System.Drawing.Size(56, 22)
        Me.StartDay2Entry.TabIndex = 3
        '
        'Segment1Group
        '
        Me.Segment1Group.BackColor = System.Drawing.Color.Transparent
        Me.Segment1Group.Controls.Add(Me.EndDate1_Label)
        Me.Segment1Group.Controls.Add(Me.EndDay1Entry)
        Me.Segment1Group.Controls.Add(Me.EndYear1Entry_Label)
        Me.Segment1Group.Controls.Add(Me.EndMonth1Entry)
        Me.Segment1Group.Controls.Add(Me.EndMonth1Entry_Label)
        Me.Segment1Group.Controls.Add(Me.EndYear1Entry)
        Me.Segment1Group.Controls.Add(Me.EndDay1Entry_Label)
        Me.Segment1Group.Controls.Add(Me.StartDate1_Label)
        Me.Segment1Group.Controls.Add(Me.StartMonth1Entry)
        Me.Segment1Group.Controls.Add(Me.StartDay1Entry_Label)
        Me.Segment1Group.Controls.Add(Me.StartMonth1Entry_Label)
        Me.Segment1Group.Controls.Add(Me.StartYear1Entry)
        Me.Segment1Group.Controls.Add(Me.StartYear1Entry_Label)
        Me.Segment1Group.Controls.Add(Me.StartDay1Entry)
        Me.Segment1Group.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Segment1Group.Location = New System.Drawing.Point(337, 518)
        Me.Segment1Group.Name = "Segment1Group"
        Me.Segment1Group.Size = New System.Drawing.Size(285, 172)
        Me.Segment1Group.TabIndex = 10
        Me.Segment1Group.TabStop = False
        Me.Segment1Group.Text = "Segment 1"
        '
        'EndDate1_Label
        '
        Me.EndDate1_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndDate1_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDate1_Label.Location = New System.Drawing.Point(10, 89)
        Me.EndDate1_Label.Name = "EndDate1_Label"
        Me.EndDate1_Label.Size = New System.Drawing.Size(264, 26)
        Me.EndDate1_Label.TabIndex = 98
        Me.EndDate1_Label.Text = "End Plot:"
        Me.EndDate1_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndDay1Entry
        '
        Me.EndDay1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDay1Entry.Location = New System.Drawing.Point(183, 117)
        Me.EndDay1Entry.Name = "EndDay1Entry"
        Me.EndDay1Entry.Size = New System.Drawing.Size(56, 22)
        Me.EndDay1Entry.TabIndex = 6
        '
        'EndYear1Entry_Label
        '
        Me.EndYear1Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndYear1Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYear1Entry_Label.Location = New System.Drawing.Point(39, 141)
        Me.EndYear1Entry_Label.Name = "EndYear1Entry_Label"
        Me.EndYear1Entry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndYear1Entry_Label.TabIndex = 95
        Me.EndYear1Entry_Label.Text = "Year"
        Me.EndYear1Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndMonth1Entry
        '
        Me.EndMonth1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth1Entry.Location = New System.Drawing.Point(111, 117)
        Me.EndMonth1Entry.Name = "EndMonth1Entry"
        Me.EndMonth1Entry.Size = New System.Drawing.Size(56, 22)
        Me.EndMonth1Entry.TabIndex = 5
        '
        'EndMonth1Entry_Label
        '
        Me.EndMonth1Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndMonth1Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth1Entry_Label.Location = New System.Drawing.Point(111, 141)
        Me.EndMonth1Entry_Label.Name = "EndMonth1Entry_Label"
        Me.EndMonth1Entry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndMonth1Entry_Label.TabIndex = 96
        Me.EndMonth1Entry_Label.Text = "Month"
        Me.EndMonth1Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndYear1Entry
        '
        Me.EndYear1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYear1Entry.Location = New System.Drawing.Point(39, 117)
        Me.EndYear1Entry.Name = "EndYear1Entry"
        Me.EndYear1Entry.Size = New System.Drawing.Size(56, 22)
        Me.EndYear1Entry.TabIndex = 4
        '
        'EndDay1Entry_Label
        '
        Me.EndDay1Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndDay1Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDay1Entry_Label.Location = New System.Drawing.Point(183, 141)
        Me.EndDay1Entry_Label.Name = "EndDay1Entry_Label"
        Me.EndDay1Entry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndDay1Entry_Label.TabIndex = 97
        Me.EndDay1Entry_Label.Text = "Day"
        Me.EndDay1Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDate1_Label
        '
        Me.StartDate1_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartDate1_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDate1_Label.Location = New System.Drawing.Point(10, 17)
        Me.StartDate1_Label.Name = "StartDate1_Label"
        Me.StartDate1_Label.Size = New System.Drawing.Size(264, 24)
        Me.StartDate1_Label.TabIndex = 91
        Me.StartDate1_Label.Text = "Start Plot:"
        Me.StartDate1_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartMonth1Entry
        '
        Me.StartMonth1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth1Entry.Location = New System.Drawing.Point(111, 43)
        Me.StartMonth1Entry.Name = "StartMonth1Entry"
        Me.StartMonth1Entry.Size = New System.Drawing.Size(56, 22)
        Me.StartMonth1Entry.TabIndex = 2
        '
        'StartDay1Entry_Label
        '
        Me.StartDay1Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartDay1Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDay1Entry_Label.Location = New System.Drawing.Point(183, 67)
        Me.StartDay1Entry_Label.Name = "StartDay1Entry_Label"
        Me.StartDay1Entry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartDay1Entry_Label.TabIndex = 90
        Me.StartDay1Entry_Label.Text = "Day"
        Me.StartDay1Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartMonth1Entry_Label
        '
        Me.StartMonth1Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartMonth1Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth1Entry_Label.Location = New System.Drawing.Point(111, 67)
        Me.StartMonth1Entry_Label.Name = "StartMonth1Entry_Label"
        Me.StartMonth1Entry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartMonth1Entry_Label.TabIndex = 89
        Me.StartMonth1Entry_Label.Text = "Month"
        Me.StartMonth1Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartYear1Entry
        '
        Me.StartYear1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYear1Entry.Location = New System.Drawing.Point(39, 43)
        Me.StartYear1Entry.Name = "StartYear1Entry"
        Me.StartYear1Entry.Size = New System.Drawing.Size(56, 22)
        Me.StartYear1Entry.TabIndex = 1
        '
        'StartYear1Entry_Label
        '
        Me.StartYear1Entry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartYear1Entry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYear1Entry_Label.Location = New System.Drawing.Point(39, 67)
        Me.StartYear1Entry_Label.Name = "StartYear1Entry_Label"
        Me.StartYear1Entry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartYear1Entry_Label.TabIndex = 88
        Me.StartYear1Entry_Label.Text = "Year"
        Me.StartYear1Entry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDay1Entry
        '
        Me.StartDay1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDay1Entry.Location = New System.Drawing.Point(183, 43)
        Me.StartDay1Entry.Name = "StartDay1Entry"
        Me.StartDay1Entry.Size = New System.Drawing.Size(56, 22)
        Me.StartDay1Entry.TabIndex = 3
        '
        'Station2Entry
        '
        Me.Station2Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station2Entry.Location = New System.Drawing.Point(197, 645)
        Me.Station2Entry.Name = "Station2Entry"
        Me.Station2Entry.Size = New System.Drawing.Size(56, 22)
        Me.Station2Entry.TabIndex = 4
        '
        'Station2_Label
        '
        Me.Station2_Label.BackColor = System.Drawing.Color.Transparent
        Me.Station2_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station2_Label.Location = New System.Drawing.Point(12, 644)
        Me.Station2_Label.Name = "Station2_Label"
        Me.Station2_Label.Size = New System.Drawing.Size(179, 24)
        Me.Station2_Label.TabIndex = 119
        Me.Station2_Label.Text = "Station 2 Column:"
        Me.Station2_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'YAxisEntry
        '
        Me.YAxisEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxisEntry.Location = New System.Drawing.Point(129, 703)
        Me.YAxisEntry.Name = "YAxisEntry"
        Me.YAxisEntry.Size = New System.Drawing.Size(156, 22)
        Me.YAxisEntry.TabIndex = 5
        '
        'YAxis_Label
        '
        Me.YAxis_Label.BackColor = System.Drawing.Color.Transparent
        Me.YAxis_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxis_Label.Location = New System.Drawing.Point(28, 702)
        Me.YAxis_Label.Name = "YAxis_Label"
        Me.YAxis_Label.Size = New System.Drawing.Size(95, 24)
        Me.YAxis_Label.TabIndex = 117
        Me.YAxis_Label.Text = "Y-Axis Label:"
        Me.YAxis_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PlotOptions_Label
        '
        Me.PlotOptions_Label.BackColor = System.Drawing.Color.Transparent
        Me.PlotOptions_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotOptions_Label.Location = New System.Drawing.Point(13, 673)
        Me.PlotOptions_Label.Name = "PlotOptions_Label"
        Me.PlotOptions_Label.Size = New System.Drawing.Size(110, 24)
        Me.PlotOptions_Label.TabIndex = 115
        Me.PlotOptions_Label.Text = "Plot Options:"
        Me.PlotOptions_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataFormat_Label
        '
        Me.DataFormat_Label.BackColor = System.Drawing.Color.Transparent
        Me.DataFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFormat_Label.Location = New System.Drawing.Point(13, 731)
        Me.DataFormat_Label.Name = "DataFormat_Label"
        Me.DataFormat_Label.Size = New System.Drawing.Size(157, 24)
        Me.DataFormat_Label.TabIndex = 112
        Me.DataFormat_Label.Text = "Input Data Format:"
        Me.DataFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AnnualFormat
        '
        Me.AnnualFormat.AutoSize = True
        Me.AnnualFormat.BackColor = System.Drawing.Color.Transparent
        Me.AnnualFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnualFormat.Location = New System.Drawing.Point(33, 810)
        Me.AnnualFormat.Name = "AnnualFormat"
        Me.AnnualFormat.Size = New System.Drawing.Size(91, 20)
        Me.AnnualFormat.TabIndex = 8
        Me.AnnualFormat.Text = "Year / Data"
        Me.AnnualFormat.UseVisualStyleBackColor = False
        '
        'DailyFormat
        '
        Me.DailyFormat.AutoSize = True
        Me.DailyFormat.BackColor = System.Drawing.Color.Transparent
        Me.DailyFormat.Checked = True
        Me.DailyFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyFormat.Location = New System.Drawing.Point(33, 758)
        Me.DailyFormat.Name = "DailyFormat"
        Me.DailyFormat.Size = New System.Drawing.Size(174, 20)
        Me.DailyFormat.TabIndex = 6
        Me.DailyFormat.TabStop = True
        Me.DailyFormat.Text = "Year / Month / Day / Data"
        Me.DailyFormat.UseVisualStyleBackColor = False
        '
        'CopyBitmap
        '
        Me.CopyBitmap.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyBitmap.Enabled = False
        Me.CopyBitmap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyBitmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmap.Location = New System.Drawing.Point(637, 524)
        Me.CopyBitmap.Name = "CopyBitmap"
        Me.CopyBitmap.Size = New System.Drawing.Size(144, 32)
        Me.CopyBitmap.TabIndex = 13
        Me.CopyBitmap.Text = "Copy As Bitmap"
        Me.CopyBitmap.UseVisualStyleBackColor = False
        '
        'PrintChart
        '
        Me.PrintChart.BackColor = System.Drawing.Color.Gainsboro
        Me.PrintChart.Enabled = False
        Me.PrintChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.PrintChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintChart.Location = New System.Drawing.Point(637, 643)
        Me.PrintChart.Name = "PrintChart"
        Me.PrintChart.Size = New System.Drawing.Size(144, 32)
        Me.PrintChart.TabIndex = 16
        Me.PrintChart.Text = "Print..."
        Me.PrintChart.UseVisualStyleBackColor = False
        '
        'SaveChart
        '
        Me.SaveChart.BackColor = System.Drawing.Color.Gainsboro
        Me.SaveChart.Enabled = False
        Me.SaveChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.SaveChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveChart.Location = New System.Drawing.Point(637, 604)
        Me.SaveChart.Name = "SaveChart"
        Me.SaveChart.Size = New System.Drawing.Size(144, 32)
        Me.SaveChart.TabIndex = 15
        Me.SaveChart.Text = "Save As..."
        Me.SaveChart.UseVisualStyleBackColor = False
        '
        'CopyMetafile
        '
        Me.CopyMetafile.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyMetafile.Enabled = False
        Me.CopyMetafile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyMetafile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyMetafile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyMetafile.Location = New System.Drawing.Point(637, 564)
        Me.CopyMetafile.Name = "CopyMetafile"
        Me.CopyMetafile.Size = New System.Drawing.Size(144, 32)
        Me.CopyMetafile.TabIndex = 14
        Me.CopyMetafile.Text = "Copy As Metafile"
        Me.CopyMetafile.UseVisualStyleBackColor = False
        '
        'DataRowStartEntry
        '
        Me.DataRowStartEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStartEntry.Location = New System.Drawing.Point(197, 583)
        Me.DataRowStartEntry.Name = "DataRowStartEntry"
        Me.DataRowStartEntry.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStartEntry.TabIndex = 2
        '
        'DataRowStart_Label
        '
        Me.DataRowStart_Label.BackColor = System.Drawing.Color.Transparent
        Me.DataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart_Label.Location = New System.Drawing.Point(12, 582)
        Me.DataRowStart_Label.Name = "DataRowStart_Label"
        Me.DataRowStart_Label.Size = New System.Drawing.Size(179, 24)
        Me.DataRowStart_Label.TabIndex = 84
        Me.DataRowStart_Label.Text = "Start Row:"
        Me.DataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DifferenceChart
        '
        Me.DifferenceChart.IsShowCopyMessage = False
        Me.DifferenceChart.Location = New System.Drawing.Point(12, 12)
        Me.DifferenceChart.Name = "DifferenceChart"
        Me.DifferenceChart.ScrollGrace = 0
        Me.DifferenceChart.ScrollMaxX = 0
        Me.DifferenceChart.ScrollMaxY = 0
        Me.DifferenceChart.ScrollMaxY2 = 0
        Me.DifferenceChart.ScrollMinX = 0
        Me.DifferenceChart.ScrollMinY = 0
        Me.DifferenceChart.ScrollMinY2 = 0
        Me.DifferenceChart.Size = New System.Drawing.Size(769, 500)
        Me.DifferenceChart.TabIndex = 80
        Me.DifferenceChart.Visible = False
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(36, 552)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(287, 22)
        Me.InputFileLocation.TabIndex = 76
        Me.InputFileLocation.TabStop = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.BackColor = System.Drawing.Color.Transparent
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(12, 524)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(144, 24)
        Me.FileLocation_Label.TabIndex = 75
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileSelect_Button
        '
        Me.FileSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSelect_Button.Location = New System.Drawing.Point(179, 524)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'Station1Entry
        '
        Me.Station1Entry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station1Entry.Location = New System.Drawing.Point(197, 614)
        Me.Station1Entry.Name = "Station1Entry"
        Me.Station1Entry.Size = New System.Drawing.Size(56, 22)
        Me.Station1Entry.TabIndex = 3
        '
        'Station1_Label
        '
        Me.Station1_Label.BackColor = System.Drawing.Color.Transparent
        Me.Station1_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Station1_Label.Location = New System.Drawing.Point(12, 613)
        Me.Station1_Label.Name = "Station1_Label"
        Me.Station1_Label.Size = New System.Drawing.Size(179, 24)
        Me.Station1_Label.TabIndex = 69
        Me.Station1_Label.Text = "Station 1 Column:"
        Me.Station1_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plot
        '
        Me.Plot.BackColor = System.Drawing.Color.Gainsboro
        Me.Plot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Plot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plot.Location = New System.Drawing.Point(637, 836)
        Me.Plot.Name = "Plot"
        Me.Plot.Size = New System.Drawing.Size(144, 32)
        Me.Plot.TabIndex = 12
        Me.Plot.Text = "Plot"
        Me.Plot.UseVisualStyleBackColor = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'DifferencePlot
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(797, 878)
        Me.Controls.Add(Me.TestResultsGroup)
        Me.Controls.Add(Me.MonthlyFormat)
        Me.Controls.Add(Me.DifferenceChart)
        Me.Controls.Add(Me.Segment2Group)
        Me.Controls.Add(Me.Plot)
        Me.Controls.Add(Me.Segment1Group)
        Me.Controls.Add(Me.Station1_Label)
        Me.Controls.Add(Me.Station2Entry)
        Me.Controls.Add(Me.Station1Entry)
        Me.Controls.Add(Me.Station2_Label)
        Me.Controls.Add(Me.FileSelect_Button)
        Me.Controls.Add(Me.YAxisEntry)
        Me.Controls.Add(Me.FileLocation_Label)
        Me.Controls.Add(Me.YAxis_Label)
        Me.Controls.Add(Me.InputFileLocation)
        Me.Controls.Add(Me.PlotOptions_Label)
        Me.Controls.Add(Me.DataRowStart_Label)
        Me.Controls.Add(Me.DataFormat_Label)
        Me.Controls.Add(Me.DataRowStartEntry)
        Me.Controls.Add(Me.AnnualFormat)
        Me.Controls.Add(Me.CopyMetafile)
        Me.Controls.Add(Me.DailyFormat)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.PrintChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "differenceplot.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DifferencePlot"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Difference Series Plot"
        Me.TestResultsGroup.ResumeLayout(False)
        Me.Segment2Group.ResumeLayout(False)
        Me.Segment2Group.PerformLayout()
        Me.Segment1Group.ResumeLayout(False)
        Me.Segment1Group.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents YAxisEntry As System.Windows.Forms.TextBox
    Friend WithEvents YAxis_Label As System.Windows.Forms.Label
    Friend WithEvents PlotOptions_Label As System.Windows.Forms.Label
    Friend WithEvents StartMonth1Entry As System.Windows.Forms.TextBox
    Friend WithEvents DataFormat_Label As System.Windows.Forms.Label
    Friend WithEvents StartYear1Entry As System.Windows.Forms.TextBox
    Friend WithEvents AnnualFormat As System.Windows.Forms.RadioButton
    Friend WithEvents DailyFormat As System.Windows.Forms.RadioButton
    Friend WithEvents StartDay1Entry As System.Windows.Forms.TextBox
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents StartYear1Entry_Label As System.Windows.Forms.Label
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents StartMonth1Entry_Label As System.Windows.Forms.Label
    Friend WithEvents StartDay1Entry_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStartEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndDate1_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents StartDate1_Label As System.Windows.Forms.Label
    Friend WithEvents EndDay1Entry_Label As System.Windows.Forms.Label
    Friend WithEvents EndYear1Entry As System.Windows.Forms.TextBox
    Friend WithEvents DifferenceChart As ZedGraph.ZedGraphControl
    Friend WithEvents EndMonth1Entry_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents EndMonth1Entry As System.Windows.Forms.TextBox
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents EndYear1Entry_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents EndDay1Entry As System.Windows.Forms.TextBox
    Friend WithEvents Station1Entry As System.Windows.Forms.TextBox
    Friend WithEvents Station1_Label As System.Windows.Forms.Label
    Friend WithEvents Plot As System.Windows.Forms.Button
    Friend WithEvents Segment1Group As System.Windows.Forms.GroupBox
    Friend WithEvents Station2Entry As System.Windows.Forms.TextBox
    Friend WithEvents Station2_Label As System.Windows.Forms.Label
    Friend WithEvents Segment2Group As System.Windows.Forms.GroupBox
    Friend WithEvents EndDate2_Label As System.Windows.Forms.Label
    Friend WithEvents EndDay2Entry As System.Windows.Forms.TextBox
    Friend WithEvents EndYear2Entry_Label As System.Windows.Forms.Label
    Friend WithEvents EndMonth2Entry As System.Windows.Forms.TextBox
    Friend WithEvents EndMonth2Entry_Label As System.Windows.Forms.Label
    Friend WithEvents EndYear2Entry As System.Windows.Forms.TextBox
    Friend WithEvents EndDay2Entry_Label As System.Windows.Forms.Label
    Friend WithEvents StartDate2_Label As System.Windows.Forms.Label
    Friend WithEvents StartMonth2Entry As System.Windows.Forms.TextBox
    Friend WithEvents StartDay2Entry_Label As System.Windows.Forms.Label
    Friend WithEvents StartMonth2Entry_Label As System.Windows.Forms.Label
    Friend WithEvents StartYear2Entry As System.Windows.Forms.TextBox
    Friend WithEvents StartYear2Entry_Label As System.Windows.Forms.Label
    Friend WithEvents StartDay2Entry As System.Windows.Forms.TextBox
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents TestResults As System.Windows.Forms.Label
    Friend WithEvents MonthlyFormat As System.Windows.Forms.RadioButton
    Friend WithEvents TestResultsGroup As System.Windows.Forms.GroupBox
End Class
