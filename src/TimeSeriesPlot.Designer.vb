<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeSeriesPlot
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeSeriesPlot))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PlotStats = New System.Windows.Forms.Label()
        Me.CopyBitmap = New System.Windows.Forms.Button()
        Me.PrintChart = New System.Windows.Forms.Button()
        Me.SaveChart = New System.Windows.Forms.Button()
        Me.CopyMetafile = New System.Windows.Forms.Button()
        Me.DataColumnEntry = New System.Windows.Forms.TextBox()
        Me.DataColumn_Label = New System.Windows.Forms.Label()
        Me.PlotMeanLine = New System.Windows.Forms.CheckBox()
        Me.PlotTrendLine = New System.Windows.Forms.CheckBox()
        Me.YAxisEntry = New System.Windows.Forms.TextBox()
        Me.TitleEntry = New System.Windows.Forms.TextBox()
        Me.YAxis_Label = New System.Windows.Forms.Label()
        Me.Title_Label = New System.Windows.Forms.Label()
        Me.EndYear_Label = New System.Windows.Forms.Label()
        Me.EndYearEntry = New System.Windows.Forms.TextBox()
        Me.StartYearEntry = New System.Windows.Forms.TextBox()
        Me.DataRowStartEntry = New System.Windows.Forms.TextBox()
        Me.DataRowStart_Label = New System.Windows.Forms.Label()
        Me.PlotOptions_Label = New System.Windows.Forms.Label()
        Me.TimeSeriesChart = New ZedGraph.ZedGraphControl()
        Me.InputFileLocation = New System.Windows.Forms.TextBox()
        Me.FileLocation_Label = New System.Windows.Forms.Label()
        Me.FileSelect_Button = New System.Windows.Forms.Button()
        Me.StartYear_Label = New System.Windows.Forms.Label()
        Me.Plot = New System.Windows.Forms.Button()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.PlotStats)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(350, 687)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 98)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Summary Statistics"
        '
        'PlotStats
        '
        Me.PlotStats.BackColor = System.Drawing.Color.Transparent
        Me.PlotStats.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotStats.Location = New System.Drawing.Point(13, 19)
        Me.PlotStats.Name = "PlotStats"
        Me.PlotStats.Size = New System.Drawing.Size(412, 69)
        Me.PlotStats.TabIndex = 94
        '
        'CopyBitmap
        '
        Me.CopyBitmap.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyBitmap.Enabled = False
        Me.CopyBitmap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyBitmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmap.Location = New System.Drawing.Point(15, 713)
        Me.CopyBitmap.Name = "CopyBitmap"
        Me.CopyBitmap.Size = New System.Drawing.Size(144, 32)
        Me.CopyBitmap.TabIndex = 11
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
        Me.PrintChart.Location = New System.Drawing.Point(170, 753)
        Me.PrintChart.Name = "PrintChart"
        Me.PrintChart.Size = New System.Drawing.Size(144, 32)
        Me.PrintChart.TabIndex = 14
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
        Me.SaveChart.Location = New System.Drawing.Point(15, 753)
        Me.SaveChart.Name = "SaveChart"
        Me.SaveChart.Size = New System.Drawing.Size(144, 32)
        Me.SaveChart.TabIndex = 13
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
        Me.CopyMetafile.Location = New System.Drawing.Point(170, 713)
        Me.CopyMetafile.Name = "CopyMetafile"
        Me.CopyMetafile.Size = New System.Drawing.Size(144, 32)
        Me.CopyMetafile.TabIndex = 12
        Me.CopyMetafile.Text = "Copy As Metafile"
        Me.CopyMetafile.UseVisualStyleBackColor = False
        '
        'DataColumnEntry
        '
        Me.DataColumnEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumnEntry.Location = New System.Drawing.Point(197, 612)
        Me.DataColumnEntry.Name = "DataColumnEntry"
        Me.DataColumnEntry.Size = New System.Drawing.Size(56, 22)
        Me.DataColumnEntry.TabIndex = 3
        '
        'DataColumn_Label
        '
        Me.DataColumn_Label.BackColor = System.Drawing.Color.Transparent
        Me.DataColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn_Label.Location = New System.Drawing.Point(12, 611)
        Me.DataColumn_Label.Name = "DataColumn_Label"
        Me.DataColumn_Label.Size = New System.Drawing.Size(179, 24)
        Me.DataColumn_Label.TabIndex = 96
        Me.DataColumn_Label.Text = "Data Column:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PlotMeanLine
        '
        Me.PlotMeanLine.AutoSize = True
        Me.PlotMeanLine.BackColor = System.Drawing.Color.Transparent
        Me.PlotMeanLine.Checked = True
        Me.PlotMeanLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PlotMeanLine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotMeanLine.Location = New System.Drawing.Point(366, 656)
        Me.PlotMeanLine.Name = "PlotMeanLine"
        Me.PlotMeanLine.Size = New System.Drawing.Size(114, 20)
        Me.PlotMeanLine.TabIndex = 9
        Me.PlotMeanLine.Text = "Plot Mean Line"
        Me.PlotMeanLine.UseVisualStyleBackColor = False
        '
        'PlotTrendLine
        '
        Me.PlotTrendLine.AutoSize = True
        Me.PlotTrendLine.BackColor = System.Drawing.Color.Transparent
        Me.PlotTrendLine.Checked = True
        Me.PlotTrendLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PlotTrendLine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotTrendLine.Location = New System.Drawing.Point(366, 625)
        Me.PlotTrendLine.Name = "PlotTrendLine"
        Me.PlotTrendLine.Size = New System.Drawing.Size(153, 20)
        Me.PlotTrendLine.TabIndex = 8
        Me.PlotTrendLine.Text = "Plot Linear Trend Line"
        Me.PlotTrendLine.UseVisualStyleBackColor = False
        '
        'YAxisEntry
        '
        Me.YAxisEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxisEntry.Location = New System.Drawing.Point(464, 587)
        Me.YAxisEntry.Name = "YAxisEntry"
        Me.YAxisEntry.Size = New System.Drawing.Size(156, 22)
        Me.YAxisEntry.TabIndex = 7
        '
        'TitleEntry
        '
        Me.TitleEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleEntry.Location = New System.Drawing.Point(464, 552)
        Me.TitleEntry.Name = "TitleEntry"
        Me.TitleEntry.Size = New System.Drawing.Size(156, 22)
        Me.TitleEntry.TabIndex = 6
        '
        'YAxis_Label
        '
        Me.YAxis_Label.BackColor = System.Drawing.Color.Transparent
        Me.YAxis_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxis_Label.Location = New System.Drawing.Point(363, 586)
        Me.YAxis_Label.Name = "YAxis_Label"
        Me.YAxis_Label.Size = New System.Drawing.Size(95, 24)
        Me.YAxis_Label.TabIndex = 88
        Me.YAxis_Label.Text = "Y-Axis Label:"
        Me.YAxis_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Title_Label
        '
        Me.Title_Label.BackColor = System.Drawing.Color.Transparent
        Me.Title_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title_Label.Location = New System.Drawing.Point(363, 551)
        Me.Title_Label.Name = "Title_Label"
        Me.Title_Label.Size = New System.Drawing.Size(95, 24)
        Me.Title_Label.TabIndex = 86
        Me.Title_Label.Text = "Title:"
        Me.Title_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndYear_Label
        '
        Me.EndYear_Label.BackColor = System.Drawing.Color.Transparent
        Me.EndYear_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYear_Label.Location = New System.Drawing.Point(12, 671)
        Me.EndYear_Label.Name = "EndYear_Label"
        Me.EndYear_Label.Size = New System.Drawing.Size(179, 24)
        Me.EndYear_Label.TabIndex = 85
        Me.EndYear_Label.Text = "End Year:"
        Me.EndYear_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EndYearEntry
        '
        Me.EndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry.Location = New System.Drawing.Point(197, 672)
        Me.EndYearEntry.Name = "EndYearEntry"
        Me.EndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndYearEntry.TabIndex = 5
        '
        'StartYearEntry
        '
        Me.StartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry.Location = New System.Drawing.Point(197, 642)
        Me.StartYearEntry.Name = "StartYearEntry"
        Me.StartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartYearEntry.TabIndex = 4
        '
        'DataRowStartEntry
        '
        Me.DataRowStartEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStartEntry.Location = New System.Drawing.Point(197, 582)
        Me.DataRowStartEntry.Name = "DataRowStartEntry"
        Me.DataRowStartEntry.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStartEntry.TabIndex = 2
        '
        'DataRowStart_Label
        '
        Me.DataRowStart_Label.BackColor = System.Drawing.Color.Transparent
        Me.DataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart_Label.Location = New System.Drawing.Point(12, 581)
        Me.DataRowStart_Label.Name = "DataRowStart_Label"
        Me.DataRowStart_Label.Size = New System.Drawing.Size(179, 24)
        Me.DataRowStart_Label.TabIndex = 84
        Me.DataRowStart_Label.Text = "Start Row:"
        Me.DataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PlotOptions_Label
        '
        Me.PlotOptions_Label.BackColor = System.Drawing.Color.Transparent
        Me.PlotOptions_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotOptions_Label.Location = New System.Drawing.Point(348, 524)
        Me.PlotOptions_Label.Name = "PlotOptions_Label"
        Me.PlotOptions_Label.Size = New System.Drawing.Size(110, 24)
        Me.PlotOptions_Label.TabIndex = 82
        Me.PlotOptions_Label.Text = "Plot Options:"
        Me.PlotOptions_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeSeriesChart
        '
        Me.TimeSeriesChart.IsShowCopyMessage = False
        Me.TimeSeriesChart.Location = New System.Drawing.Point(12, 12)
        Me.TimeSeriesChart.Name = "TimeSeriesChart"
        Me.TimeSeriesChart.ScrollGrace = 0.0R
        Me.TimeSeriesChart.ScrollMaxX = 0.0R
        Me.TimeSeriesChart.ScrollMaxY = 0.0R
        Me.TimeSeriesChart.ScrollMaxY2 = 0.0R
        Me.TimeSeriesChart.ScrollMinX = 0.0R
        Me.TimeSeriesChart.ScrollMinY = 0.0R
        Me.TimeSeriesChart.ScrollMinY2 = 0.0R
        Me.TimeSeriesChart.Size = New System.Drawing.Size(769, 500)
        Me.TimeSeriesChart.TabIndex = 80
        Me.TimeSeriesChart.Visible = False
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(36, 553)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(299, 22)
        Me.InputFileLocation.TabIndex = 76
        Me.InputFileLocation.TabStop = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.BackColor = System.Drawing.Color.Transparent
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(12, 525)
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
        Me.FileSelect_Button.Location = New System.Drawing.Point(191, 524)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'StartYear_Label
        '
        Me.StartYear_Label.BackColor = System.Drawing.Color.Transparent
        Me.StartYear_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYear_Label.Location = New System.Drawing.Point(12, 641)
        Me.StartYear_Label.Name = "StartYear_Label"
        Me.StartYear_Label.Size = New System.Drawing.Size(179, 24)
        Me.StartYear_Label.TabIndex = 69
        Me.StartYear_Label.Text = "Start Year:"
        Me.StartYear_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plot
        '
        Me.Plot.BackColor = System.Drawing.Color.Gainsboro
        Me.Plot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Plot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plot.Location = New System.Drawing.Point(637, 525)
        Me.Plot.Name = "Plot"
        Me.Plot.Size = New System.Drawing.Size(144, 32)
        Me.Plot.TabIndex = 10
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
        'TimeSeriesPlot
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(795, 795)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.TimeSeriesChart)
        Me.Controls.Add(Me.PrintChart)
        Me.Controls.Add(Me.Plot)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.StartYear_Label)
        Me.Controls.Add(Me.CopyMetafile)
        Me.Controls.Add(Me.FileSelect_Button)
        Me.Controls.Add(Me.DataColumnEntry)
        Me.Controls.Add(Me.FileLocation_Label)
        Me.Controls.Add(Me.DataColumn_Label)
        Me.Controls.Add(Me.InputFileLocation)
        Me.Controls.Add(Me.PlotMeanLine)
        Me.Controls.Add(Me.PlotOptions_Label)
        Me.Controls.Add(Me.PlotTrendLine)
        Me.Controls.Add(Me.DataRowStart_Label)
        Me.Controls.Add(Me.YAxisEntry)
        Me.Controls.Add(Me.DataRowStartEntry)
        Me.Controls.Add(Me.TitleEntry)
        Me.Controls.Add(Me.StartYearEntry)
        Me.Controls.Add(Me.YAxis_Label)
        Me.Controls.Add(Me.EndYearEntry)
        Me.Controls.Add(Me.Title_Label)
        Me.Controls.Add(Me.EndYear_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "timeseriesplot.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TimeSeriesPlot"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Series Plot"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EndYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents DataRowStartEntry As System.Windows.Forms.TextBox
    Friend WithEvents DataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents PlotOptions_Label As System.Windows.Forms.Label
    Friend WithEvents TimeSeriesChart As ZedGraph.ZedGraphControl
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents StartYear_Label As System.Windows.Forms.Label
    Friend WithEvents Plot As System.Windows.Forms.Button
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents EndYear_Label As System.Windows.Forms.Label
    Friend WithEvents Title_Label As System.Windows.Forms.Label
    Friend WithEvents YAxisEntry As System.Windows.Forms.TextBox
    Friend WithEvents TitleEntry As System.Windows.Forms.TextBox
    Friend WithEvents YAxis_Label As System.Windows.Forms.Label
    Friend WithEvents PlotTrendLine As System.Windows.Forms.CheckBox
    Friend WithEvents PlotStats As System.Windows.Forms.Label
    Friend WithEvents PlotMeanLine As System.Windows.Forms.CheckBox
    Friend WithEvents DataColumnEntry As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
