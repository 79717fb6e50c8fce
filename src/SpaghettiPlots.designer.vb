<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpaghettiPlots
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpaghettiPlots))
        Me.MonthlyFormat = New System.Windows.Forms.RadioButton
        Me.YAxisEntry = New System.Windows.Forms.TextBox
        Me.TitleEntry = New System.Windows.Forms.TextBox
        Me.YAxis_Label = New System.Windows.Forms.Label
        Me.Title_Label = New System.Windows.Forms.Label
        Me.PlotOptions_Label = New System.Windows.Forms.Label
        Me.StartMonthEntry = New System.Windows.Forms.TextBox
        Me.DataFormat_Label = New System.Windows.Forms.Label
        Me.StartYearEntry = New System.Windows.Forms.TextBox
        Me.AnnualFormat = New System.Windows.Forms.RadioButton
        Me.DailyFormat = New System.Windows.Forms.RadioButton
        Me.StartDayEntry = New System.Windows.Forms.TextBox
        Me.CopyBitmap = New System.Windows.Forms.Button
        Me.PrintChart = New System.Windows.Forms.Button
        Me.StartYearEntry_Label = New System.Windows.Forms.Label
        Me.SaveChart = New System.Windows.Forms.Button
        Me.CopyMetafile = New System.Windows.Forms.Button
        Me.StartMonthEntry_Label = New System.Windows.Forms.Label
        Me.StartDayEntry_Label = New System.Windows.Forms.Label
        Me.DataRowStartEntry = New System.Windows.Forms.TextBox
        Me.EndDate_Label = New System.Windows.Forms.Label
        Me.DataRowStart_Label = New System.Windows.Forms.Label
        Me.StartDate_Label = New System.Windows.Forms.Label
        Me.StationList_Label = New System.Windows.Forms.Label
        Me.EndDayEntry_Label = New System.Windows.Forms.Label
        Me.StationList = New System.Windows.Forms.ListBox
        Me.EndYearEntry = New System.Windows.Forms.TextBox
        Me.SpaghettiChart = New ZedGraph.ZedGraphControl
        Me.EndMonthEntry_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.EndMonthEntry = New System.Windows.Forms.TextBox
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.EndYearEntry_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.EndDayEntry = New System.Windows.Forms.TextBox
        Me.TotalStationsEntry = New System.Windows.Forms.TextBox
        Me.TotalStations_Label = New System.Windows.Forms.Label
        Me.Plot = New System.Windows.Forms.Button
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MonthlyFormat
        '
        Me.MonthlyFormat.AutoSize = True
        Me.MonthlyFormat.BackColor = System.Drawing.Color.Transparent
        Me.MonthlyFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyFormat.Location = New System.Drawing.Point(357, 660)
        Me.MonthlyFormat.Name = "MonthlyFormat"
        Me.MonthlyFormat.Size = New System.Drawing.Size(139, 20)
        Me.MonthlyFormat.TabIndex = 7
        Me.MonthlyFormat.Text = "Year / Month / Data"
        Me.MonthlyFormat.UseVisualStyleBackColor = False
        '
        'YAxisEntry
        '
        Me.YAxisEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxisEntry.Location = New System.Drawing.Point(450, 582)
        Me.YAxisEntry.Name = "YAxisEntry"
        Me.YAxisEntry.Size = New System.Drawing.Size(156, 22)
        Me.YAxisEntry.TabIndex = 5
        '
        'TitleEntry
        '
        Me.TitleEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleEntry.Location = New System.Drawing.Point(450, 549)
        Me.TitleEntry.Name = "TitleEntry"
        Me.TitleEntry.Size = New System.Drawing.Size(156, 22)
        Me.TitleEntry.TabIndex = 4
        '
        'YAxis_Label
        '
        Me.YAxis_Label.BackColor = System.Drawing.Color.Transparent
        Me.YAxis_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxis_Label.Location = New System.Drawing.Point(349, 581)
        Me.YAxis_Label.Name = "YAxis_Label"
        Me.YAxis_Label.Size = New System.Drawing.Size(95, 24)
        Me.YAxis_Label.TabIndex = 117
        Me.YAxis_Label.Text = "Y-Axis Label:"
        Me.YAxis_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Title_Label
        '
        Me.Title_Label.BackColor = System.Drawing.Color.Transparent
        Me.Title_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title_Label.Location = New System.Drawing.Point(349, 548)
        Me.Title_Label.Name = "Title_Label"
        Me.Title_Label.Size = New System.Drawing.Size(95, 24)
        Me.Title_Label.TabIndex = 116
        Me.Title_Label.Text = "Title:"
        Me.Title_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PlotOptions_Label
        '
        Me.PlotOptions_Label.BackColor = System.Drawing.Color.Transparent
        Me.PlotOptions_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotOptions_Label.Location = New System.Drawing.Point(334, 523)
        Me.PlotOptions_Label.Name = "PlotOptions_Label"
        Me.PlotOptions_Label.Size = New System.Drawing.Size(110, 24)
        Me.PlotOptions_Label.TabIndex = 115
        Me.PlotOptions_Label.Text = "Plot Options:"
        Me.PlotOptions_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartMonthEntry
        '
        Me.StartMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthEntry.Location = New System.Drawing.Point(435, 732)
        Me.StartMonthEntry.Name = "StartMonthEntry"
        Me.StartMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartMonthEntry.TabIndex = 10
        '
        'DataFormat_Label
        '
        Me.DataFormat_Label.BackColor = System.Drawing.Color.Transparent
        Me.DataFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFormat_Label.Location = New System.Drawing.Point(334, 609)
        Me.DataFormat_Label.Name = "DataFormat_Label"
        Me.DataFormat_Label.Size = New System.Drawing.Size(157, 24)
        Me.DataFormat_Label.TabIndex = 112
        Me.DataFormat_Label.Text = "Input Data Format:"
        Me.DataFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartYearEntry
        '
        Me.StartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry.Location = New System.Drawing.Point(363, 732)
        Me.StartYearEntry.Name = "StartYearEntry"
        Me.StartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartYearEntry.TabIndex = 9
        '
        'AnnualFormat
        '
        Me.AnnualFormat.AutoSize = True
        Me.AnnualFormat.BackColor = System.Drawing.Color.Transparent
        Me.AnnualFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnualFormat.Location = New System.Drawing.Point(357, 685)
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
        Me.DailyFormat.Location = New System.Drawing.Point(357, 635)
        Me.DailyFormat.Name = "DailyFormat"
        Me.DailyFormat.Size = New System.Drawing.Size(174, 20)
        Me.DailyFormat.TabIndex = 6
        Me.DailyFormat.TabStop = True
        Me.DailyFormat.Text = "Year / Month / Day / Data"
        Me.DailyFormat.UseVisualStyleBackColor = False
        '
        'StartDayEntry
        '
        Me.StartDayEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDayEntry.Location = New System.Drawing.Point(507, 732)
        Me.StartDayEntry.Name = "StartDayEntry"
        Me.StartDayEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartDayEntry.TabIndex = 11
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
        Me.CopyBitmap.TabIndex = 16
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
        Me.PrintChart.TabIndex = 19
        Me.PrintChart.Text = "Print..."
        Me.PrintChart.UseVisualStyleBackColor = False
        '
        'StartYearEntry_Label
        '
        Me.StartYearEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry_Label.Location = New System.Drawing.Point(363, 756)
        Me.StartYearEntry_Label.Name = "StartYearEntry_Label"
        Me.StartYearEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartYearEntry_Label.TabIndex = 88
        Me.StartYearEntry_Label.Text = "Year"
        Me.StartYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.SaveChart.TabIndex = 18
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
        Me.CopyMetafile.TabIndex = 17
        Me.CopyMetafile.Text = "Copy As Metafile"
        Me.CopyMetafile.UseVisualStyleBackColor = False
        '
        'StartMonthEntry_Label
        '
        Me.StartMonthEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonthEntry_Label.Location = New System.Drawing.Point(435, 756)
        Me.StartMonthEntry_Label.Name = "StartMonthEntry_Label"
        Me.StartMonthEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartMonthEntry_Label.TabIndex = 89
        Me.StartMonthEntry_Label.Text = "Month"
        Me.StartMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDayEntry_Label
        '
        Me.StartDayEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartDayEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDayEntry_Label.Location = New System.Drawing.Point(507, 756)
        Me.StartDayEntry_Label.Name = "StartDayEntry_Label"
        Me.StartDayEntry_Label.Size = New System.Drawing.Size(56, 24)
        Me.StartDayEntry_Label.TabIndex = 90
        Me.StartDayEntry_Label.Text = "Day"
        Me.StartDayEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataRowStartEntry
        '
        Me.DataRowStartEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStartEntry.Location = New System.Drawing.Point(197, 585)
        Me.DataRowStartEntry.Name = "DataRowStartEntry"
        Me.DataRowStartEntry.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStartEntry.TabIndex = 2
        '
        'EndDate_Label
        '
        Me.EndDate_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDate_Label.Location = New System.Drawing.Point(334, 775)
        Me.EndDate_Label.Name = "EndDate_Label"
        Me.EndDate_Label.Size = New System.Drawing.Size(264, 26)
        Me.EndDate_Label.TabIndex = 98
        Me.EndDate_Label.Text = "End Plot:"
        Me.EndDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart_Label
        '
        Me.DataRowStart_Label.BackColor = System.Drawing.Color.Transparent
        Me.DataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart_Label.Location = New System.Drawing.Point(12, 584)
        Me.DataRowStart_Label.Name = "DataRowStart_Label"
        Me.DataRowStart_Label.Size = New System.Drawing.Size(179, 24)
        Me.DataRowStart_Label.TabIndex = 84
        Me.DataRowStart_Label.Text = "Start Row:"
        Me.DataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartDate_Label
        '
        Me.StartDate_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDate_Label.Location = New System.Drawing.Point(334, 704)
        Me.StartDate_Label.Name = "StartDate_Label"
        Me.StartDate_Label.Size = New System.Drawing.Size(264, 24)
        Me.StartDate_Label.TabIndex = 91
        Me.StartDate_Label.Text = "Start Plot:"
        Me.StartDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StationList_Label
        '
        Me.StationList_Label.BackColor = System.Drawing.Color.Transparent
        Me.StationList_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationList_Label.Location = New System.Drawing.Point(12, 650)
        Me.StationList_Label.Name = "StationList_Label"
        Me.StationList_Label.Size = New System.Drawing.Size(288, 24)
        Me.StationList_Label.TabIndex = 82
        Me.StationList_Label.Text = "List of Stations in Spaghetti Plot:"
        Me.StationList_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndDayEntry_Label
        '
        Me.EndDayEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndDayEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDayEntry_Label.Location = New System.Drawing.Point(507, 827)
        Me.EndDayEntry_Label.Name = "EndDayEntry_Label"
        Me.EndDayEntry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndDayEntry_Label.TabIndex = 97
        Me.EndDayEntry_Label.Text = "Day"
        Me.EndDayEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StationList
        '
        Me.StationList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationList.FormattingEnabled = True
        Me.StationList.ItemHeight = 16
        Me.StationList.Location = New System.Drawing.Point(15, 677)
        Me.StationList.Name = "StationList"
        Me.StationList.Size = New System.Drawing.Size(285, 164)
        Me.StationList.TabIndex = 16
        '
        'EndYearEntry
        '
        Me.EndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry.Location = New System.Drawing.Point(363, 803)
        Me.EndYearEntry.Name = "EndYearEntry"
        Me.EndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndYearEntry.TabIndex = 12
        '
        'SpaghettiChart
        '
        Me.SpaghettiChart.IsShowCopyMessage = False
        Me.SpaghettiChart.Location = New System.Drawing.Point(12, 12)
        Me.SpaghettiChart.Name = "SpaghettiChart"
        Me.SpaghettiChart.ScrollGrace = 0
        Me.SpaghettiChart.ScrollMaxX = 0
        Me.SpaghettiChart.ScrollMaxY = 0
        Me.SpaghettiChart.ScrollMaxY2 = 0
        Me.SpaghettiChart.ScrollMinX = 0
        Me.SpaghettiChart.ScrollMinY = 0
        Me.SpaghettiChart.ScrollMinY2 = 0
        Me.SpaghettiChart.Size = New System.Drawing.Size(769, 500)
        Me.SpaghettiChart.TabIndex = 80
        Me.SpaghettiChart.Visible = False
        '
        'EndMonthEntry_Label
        '
        Me.EndMonthEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndMonthEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonthEntry_Label.Location = New System.Drawing.Point(435, 827)
        Me.EndMonthEntry_Label.Name = "EndMonthEntry_Label"
        Me.EndMonthEntry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndMonthEntry_Label.TabIndex = 96
        Me.EndMonthEntry_Label.Text = "Month"
        Me.EndMonthEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'EndMonthEntry
        '
        Me.EndMonthEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonthEntry.Location = New System.Drawing.Point(435, 803)
        Me.EndMonthEntry.Name = "EndMonthEntry"
        Me.EndMonthEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndMonthEntry.TabIndex = 13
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
        'EndYearEntry_Label
        '
        Me.EndYearEntry_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndYearEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry_Label.Location = New System.Drawing.Point(363, 827)
        Me.EndYearEntry_Label.Name = "EndYearEntry_Label"
        Me.EndYearEntry_Label.Size = New System.Drawing.Size(56, 26)
        Me.EndYearEntry_Label.TabIndex = 95
        Me.EndYearEntry_Label.Text = "Year"
        Me.EndYearEntry_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'EndDayEntry
        '
        Me.EndDayEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDayEntry.Location = New System.Drawing.Point(507, 803)
        Me.EndDayEntry.Name = "EndDayEntry"
        Me.EndDayEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndDayEntry.TabIndex = 14
        '
        'TotalStationsEntry
        '
        Me.TotalStationsEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalStationsEntry.Location = New System.Drawing.Point(197, 619)
        Me.TotalStationsEntry.Name = "TotalStationsEntry"
        Me.TotalStationsEntry.Size = New System.Drawing.Size(56, 22)
        Me.TotalStationsEntry.TabIndex = 3
        '
        'TotalStations_Label
        '
        Me.TotalStations_Label.BackColor = System.Drawing.Color.Transparent
        Me.TotalStations_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalStations_Label.Location = New System.Drawing.Point(12, 618)
        Me.TotalStations_Label.Name = "TotalStations_Label"
        Me.TotalStations_Label.Size = New System.Drawing.Size(179, 24)
        Me.TotalStations_Label.TabIndex = 69
        Me.TotalStations_Label.Text = "Number of Input Stations:"
        Me.TotalStations_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plot
        '
        Me.Plot.BackColor = System.Drawing.Color.Gainsboro
        Me.Plot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Plot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plot.Location = New System.Drawing.Point(637, 811)
        Me.Plot.Name = "Plot"
        Me.Plot.Size = New System.Drawing.Size(144, 32)
        Me.Plot.TabIndex = 15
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
        'SpaghettiPlots
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(794, 856)
        Me.Controls.Add(Me.MonthlyFormat)
        Me.Controls.Add(Me.YAxisEntry)
        Me.Controls.Add(Me.SpaghettiChart)
        Me.Controls.Add(Me.TitleEntry)
        Me.Controls.Add(Me.Plot)
        Me.Controls.Add(Me.YAxis_Label)
        Me.Controls.Add(Me.TotalStations_Label)
        Me.Controls.Add(Me.Title_Label)
        Me.Controls.Add(Me.TotalStationsEntry)
        Me.Controls.Add(Me.PlotOptions_Label)
        Me.Controls.Add(Me.EndDayEntry)
        Me.Controls.Add(Me.StartMonthEntry)
        Me.Controls.Add(Me.FileSelect_Button)
        Me.Controls.Add(Me.DataFormat_Label)
        Me.Controls.Add(Me.EndYearEntry_Label)
        Me.Controls.Add(Me.StartYearEntry)
        Me.Controls.Add(Me.FileLocation_Label)
        Me.Controls.Add(Me.AnnualFormat)
        Me.Controls.Add(Me.EndMonthEntry)
        Me.Controls.Add(Me.DailyFormat)
        Me.Controls.Add(Me.InputFileLocation)
        Me.Controls.Add(Me.StartDayEntry)
        Me.Controls.Add(Me.EndMonthEntry_Label)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.EndYearEntry)
        Me.Controls.Add(Me.PrintChart)
        Me.Controls.Add(Me.StationList)
        Me.Controls.Add(Me.StartYearEntry_Label)
        Me.Controls.Add(Me.EndDayEntry_Label)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.StationList_Label)
        Me.Controls.Add(Me.CopyMetafile)
        Me.Controls.Add(Me.StartDate_Label)
        Me.Controls.Add(Me.StartMonthEntry_Label)
        Me.Controls.Add(Me.DataRowStart_Label)
        Me.Controls.Add(Me.StartDayEntry_Label)
        Me.Controls.Add(Me.EndDate_Label)
        Me.Controls.Add(Me.DataRowStartEntry)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "spaghettiplots.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SpaghettiPlots"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spaghetti Plot"
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StationList_Label As System.Windows.Forms.Label
    Friend WithEvents StationList As System.Windows.Forms.ListBox
    Friend WithEvents SpaghettiChart As ZedGraph.ZedGraphControl
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents TotalStationsEntry As System.Windows.Forms.TextBox
    Friend WithEvents TotalStations_Label As System.Windows.Forms.Label
    Friend WithEvents Plot As System.Windows.Forms.Button
    Friend WithEvents DataRowStartEntry As System.Windows.Forms.TextBox
    Friend WithEvents DataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents StartDayEntry_Label As System.Windows.Forms.Label
    Friend WithEvents StartMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents StartYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents StartDayEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartDate_Label As System.Windows.Forms.Label
    Friend WithEvents EndDate_Label As System.Windows.Forms.Label
    Friend WithEvents EndDayEntry_Label As System.Windows.Forms.Label
    Friend WithEvents EndMonthEntry_Label As System.Windows.Forms.Label
    Friend WithEvents EndYearEntry_Label As System.Windows.Forms.Label
    Friend WithEvents EndDayEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndMonthEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents AnnualFormat As System.Windows.Forms.RadioButton
    Friend WithEvents DailyFormat As System.Windows.Forms.RadioButton
    Friend WithEvents DataFormat_Label As System.Windows.Forms.Label
    Friend WithEvents YAxisEntry As System.Windows.Forms.TextBox
    Friend WithEvents TitleEntry As System.Windows.Forms.TextBox
    Friend WithEvents YAxis_Label As System.Windows.Forms.Label
    Friend WithEvents Title_Label As System.Windows.Forms.Label
    Friend WithEvents PlotOptions_Label As System.Windows.Forms.Label
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents MonthlyFormat As System.Windows.Forms.RadioButton
End Class
