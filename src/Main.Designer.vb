<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatasetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataEntryAndGapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddMissingDatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TransformMonthlyPrecipDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtractGHCNDailyStationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtractGHCNMonthlyStationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtractIGRADataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HomogeneityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoubleMassAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DifferenceSeriesPlotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpaghettiPlotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemperatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScreenInterhoulyTempRangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdjustStationSegmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComputeDailyMeanTemperaturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReconstructTemperatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdjustDailyTemperatureDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertTemperatureUnitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemperatureAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrecipitationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScreenPrecipitationDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComputePrecipitationTotalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComputePrecipitationPercentagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EstimatePrecipitationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReconstructPrecipitationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertPrecipitationUnitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColdWaveAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReturnTimeAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThresholdAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TimeSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TimeSeriesPlotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SyriZaHelpToollStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.DatasetToolStripMenuItem, Me.HomogeneityToolStripMenuItem, Me.TemperatureToolStripMenuItem, Me.PrecipitationToolStripMenuItem, Me.EventsToolStripMenuItem, Me.TimeSeriesToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(932, 24)
        Me.MainMenu.TabIndex = 1
        Me.MainMenu.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'DatasetToolStripMenuItem
        '
        Me.DatasetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataEntryAndGapToolStripMenuItem, Me.AddMissingDatesToolStripMenuItem, Me.TransformMonthlyPrecipDataToolStripMenuItem, Me.ExtractGHCNDailyStationDataToolStripMenuItem, Me.ExtractGHCNMonthlyStationDataToolStripMenuItem, Me.ExtractIGRADataToolStripMenuItem, Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem})
        Me.DatasetToolStripMenuItem.Name = "DatasetToolStripMenuItem"
        Me.DatasetToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.DatasetToolStripMenuItem.Text = "&Dataset"
        '
        'DataEntryAndGapToolStripMenuItem
        '
        Me.DataEntryAndGapToolStripMenuItem.Name = "DataEntryAndGapToolStripMenuItem"
        Me.DataEntryAndGapToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.DataEntryAndGapToolStripMenuItem.Text = "Data &Entry and Gap Quality Control"
        '
        'AddMissingDatesToolStripMenuItem
        '
        Me.AddMissingDatesToolStripMenuItem.Name = "AddMissingDatesToolStripMenuItem"
        Me.AddMissingDatesToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.AddMissingDatesToolStripMenuItem.Text = "&Add Missing Dates"
        '
        'TransformMonthlyPrecipDataToolStripMenuItem
        '
        Me.TransformMonthlyPrecipDataToolStripMenuItem.Name = "TransformMonthlyPrecipDataToolStripMenuItem"
        Me.TransformMonthlyPrecipDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.TransformMonthlyPrecipDataToolStripMenuItem.Text = "&Transform Monthly Data"
        '
        'ExtractGHCNDailyStationDataToolStripMenuItem
        '
        Me.ExtractGHCNDailyStationDataToolStripMenuItem.Name = "ExtractGHCNDailyStationDataToolStripMenuItem"
        Me.ExtractGHCNDailyStationDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ExtractGHCNDailyStationDataToolStripMenuItem.Text = "Extract GHCN &Daily Station Data"
        '
        'ExtractGHCNMonthlyStationDataToolStripMenuItem
        '
        Me.ExtractGHCNMonthlyStationDataToolStripMenuItem.Name = "ExtractGHCNMonthlyStationDataToolStripMenuItem"
        Me.ExtractGHCNMonthlyStationDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ExtractGHCNMonthlyStationDataToolStripMenuItem.Text = "Extract GHCN &Monthly Station Data"
        '
        'ExtractIGRADataToolStripMenuItem
        '
        Me.ExtractIGRADataToolStripMenuItem.Name = "ExtractIGRADataToolStripMenuItem"
        Me.ExtractIGRADataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ExtractIGRADataToolStripMenuItem.Text = "Extract &IGRA Data"
        '
        'ExtractUSHCNMonthlyStationDataToolStripMenuItem
        '
        Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem.Name = "ExtractUSHCNMonthlyStationDataToolStripMenuItem"
        Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ExtractUSHCNMonthlyStationDataToolStripMenuItem.Text = "Extract &USHCN Monthly Station Data"
        '
        'HomogeneityToolStripMenuItem
        '
        Me.HomogeneityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoubleMassAnalysisToolStripMenuItem, Me.DifferenceSeriesPlotToolStripMenuItem, Me.SpaghettiPlotToolStripMenuItem})
        Me.HomogeneityToolStripMenuItem.Name = "HomogeneityToolStripMenuItem"
        Me.HomogeneityToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.HomogeneityToolStripMenuItem.Text = "Homo&geneity"
        '
        'DoubleMassAnalysisToolStripMenuItem
        '
        Me.DoubleMassAnalysisToolStripMenuItem.Name = "DoubleMassAnalysisToolStripMenuItem"
        Me.DoubleMassAnalysisToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DoubleMassAnalysisToolStripMenuItem.Text = "Double &Mass Analysis"
        '
        'DifferenceSeriesPlotToolStripMenuItem
        '
        Me.DifferenceSeriesPlotToolStripMenuItem.Name = "DifferenceSeriesPlotToolStripMenuItem"
        Me.DifferenceSeriesPlotToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DifferenceSeriesPlotToolStripMenuItem.Text = "&Difference Series Plot"
        '
        'SpaghettiPlotToolStripMenuItem
        '
        Me.SpaghettiPlotToolStripMenuItem.Name = "SpaghettiPlotToolStripMenuItem"
        Me.SpaghettiPlotToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SpaghettiPlotToolStripMenuItem.Text = "&Spaghetti Plot"
        '
        'TemperatureToolStripMenuItem
        '
        Me.TemperatureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScreenInterhoulyTempRangesToolStripMenuItem, Me.AdjustStationSegmentsToolStripMenuItem, Me.ComputeDailyMeanTemperaturesToolStripMenuItem, Me.ReconstructTemperatureToolStripMenuItem, Me.AdjustDailyTemperatureDataToolStripMenuItem, Me.ConvertTemperatureUnitsToolStripMenuItem, Me.TemperatureAnalysisToolStripMenuItem})
        Me.TemperatureToolStripMenuItem.Name = "TemperatureToolStripMenuItem"
        Me.TemperatureToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.TemperatureToolStripMenuItem.Text = "&Temperature"
        '
        'ScreenInterhoulyTempRangesToolStripMenuItem
        '
        Me.ScreenInterhoulyTempRangesToolStripMenuItem.Name = "ScreenInterhoulyTempRangesToolStripMenuItem"
        Me.ScreenInterhoulyTempRangesToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ScreenInterhoulyTempRangesToolStripMenuItem.Text = "Screen &Interhourly Temperature Ranges"
        '
        'AdjustStationSegmentsToolStripMenuItem
        '
        Me.AdjustStationSegmentsToolStripMenuItem.Name = "AdjustStationSegmentsToolStripMenuItem"
        Me.AdjustStationSegmentsToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.AdjustStationSegmentsToolStripMenuItem.Text = "Adjust Station &Segments"
        '
        'ComputeDailyMeanTemperaturesToolStripMenuItem
        '
        Me.ComputeDailyMeanTemperaturesToolStripMenuItem.Name = "ComputeDailyMeanTemperaturesToolStripMenuItem"
        Me.ComputeDailyMeanTemperaturesToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ComputeDailyMeanTemperaturesToolStripMenuItem.Text = "&Compute Daily Mean Temperatures"
        '
        'ReconstructTemperatureToolStripMenuItem
        '
        Me.ReconstructTemperatureToolStripMenuItem.Name = "ReconstructTemperatureToolStripMenuItem"
        Me.ReconstructTemperatureToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ReconstructTemperatureToolStripMenuItem.Text = "&Reconstruct Temperature"
        '
        'AdjustDailyTemperatureDataToolStripMenuItem
        '
        Me.AdjustDailyTemperatureDataToolStripMenuItem.Name = "AdjustDailyTemperatureDataToolStripMenuItem"
        Me.AdjustDailyTemperatureDataToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.AdjustDailyTemperatureDataToolStripMenuItem.Text = "&Adjust Daily Temperature Data"
        '
        'ConvertTemperatureUnitsToolStripMenuItem
        '
        Me.ConvertTemperatureUnitsToolStripMenuItem.Name = "ConvertTemperatureUnitsToolStripMenuItem"
        Me.ConvertTemperatureUnitsToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ConvertTemperatureUnitsToolStripMenuItem.Text = "Convert Temperature &Units"
        '
        'TemperatureAnalysisToolStripMenuItem
        '
        Me.TemperatureAnalysisToolStripMenuItem.Name = "TemperatureAnalysisToolStripMenuItem"
        Me.TemperatureAnalysisToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.TemperatureAnalysisToolStripMenuItem.Text = "Temperature &Analysis"
        '
        'PrecipitationToolStripMenuItem
        '
        Me.PrecipitationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScreenPrecipitationDataToolStripMenuItem, Me.ComputePrecipitationTotalsToolStripMenuItem, Me.ComputePrecipitationPercentagesToolStripMenuItem, Me.EstimatePrecipitationToolStripMenuItem, Me.ReconstructPrecipitationToolStripMenuItem, Me.ConvertPrecipitationUnitsToolStripMenuItem})
        Me.PrecipitationToolStripMenuItem.Name = "PrecipitationToolStripMenuItem"
        Me.PrecipitationToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.PrecipitationToolStripMenuItem.Text = "&Precipitation"
        '
        'ScreenPrecipitationDataToolStripMenuItem
        '
        Me.ScreenPrecipitationDataToolStripMenuItem.Name = "ScreenPrecipitationDataToolStripMenuItem"
        Me.ScreenPrecipitationDataToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ScreenPrecipitationDataToolStripMenuItem.Text = "&Screen Precipitation Data"
        '
        'ComputePrecipitationTotalsToolStripMenuItem
        '
        Me.ComputePrecipitationTotalsToolStripMenuItem.Name = "ComputePrecipitationTotalsToolStripMenuItem"
        Me.ComputePrecipitationTotalsToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ComputePrecipitationTotalsToolStripMenuItem.Text = "Compute Precipitation &Totals"
        '
        'ComputePrecipitationPercentagesToolStripMenuItem
        '
        Me.ComputePrecipitationPercentagesToolStripMenuItem.Name = "ComputePrecipitationPercentagesToolStripMenuItem"
        Me.ComputePrecipitationPercentagesToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ComputePrecipitationPercentagesToolStripMenuItem.Text = "Compute Precipitation &Percentages"
        '
        'EstimatePrecipitationToolStripMenuItem
        '
        Me.EstimatePrecipitationToolStripMenuItem.Name = "EstimatePrecipitationToolStripMenuItem"
        Me.EstimatePrecipitationToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.EstimatePrecipitationToolStripMenuItem.Text = "&Estimate Precipitation"
        '
        'ReconstructPrecipitationToolStripMenuItem
        '
        Me.ReconstructPrecipitationToolStripMenuItem.Name = "ReconstructPrecipitationToolStripMenuItem"
        Me.ReconstructPrecipitationToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ReconstructPrecipitationToolStripMenuItem.Text = "&Reconstruct Precipitation"
        '
        'ConvertPrecipitationUnitsToolStripMenuItem
        '
        Me.ConvertPrecipitationUnitsToolStripMenuItem.Name = "ConvertPrecipitationUnitsToolStripMenuItem"
        Me.ConvertPrecipitationUnitsToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ConvertPrecipitationUnitsToolStripMenuItem.Text = "&Convert Precipitation Units"
        '
        'EventsToolStripMenuItem
        '
        Me.EventsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColdWaveAnalysisToolStripMenuItem, Me.ReturnTimeAnalysisToolStripMenuItem, Me.ThresholdAnalysisToolStripMenuItem})
        Me.EventsToolStripMenuItem.Name = "EventsToolStripMenuItem"
        Me.EventsToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.EventsToolStripMenuItem.Text = "E&vents"
        '
        'ColdWaveAnalysisToolStripMenuItem
        '
        Me.ColdWaveAnalysisToolStripMenuItem.Name = "ColdWaveAnalysisToolStripMenuItem"
        Me.ColdWaveAnalysisToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ColdWaveAnalysisToolStripMenuItem.Text = "&Cold Wave Analysis"
        '
        'ReturnTimeAnalysisToolStripMenuItem
        '
        Me.ReturnTimeAnalysisToolStripMenuItem.Name = "ReturnTimeAnalysisToolStripMenuItem"
        Me.ReturnTimeAnalysisToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ReturnTimeAnalysisToolStripMenuItem.Text = "&Return Time Analysis"
        '
        'ThresholdAnalysisToolStripMenuItem
        '
        Me.ThresholdAnalysisToolStripMenuItem.Name = "ThresholdAnalysisToolStripMenuItem"
        Me.ThresholdAnalysisToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ThresholdAnalysisToolStripMenuItem.Text = "&Threshold Analysis"
        '
        'TimeSeriesToolStripMenuItem
        '
        Me.TimeSeriesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TimeSeriesPlotToolStripMenuItem})
        Me.TimeSeriesToolStripMenuItem.Name = "TimeSeriesToolStripMenuItem"
        Me.TimeSeriesToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.TimeSeriesToolStripMenuItem.Text = "Time &Series"
        '
        'TimeSeriesPlotToolStripMenuItem
        '
        Me.TimeSeriesPlotToolStripMenuItem.Name = "TimeSeriesPlotToolStripMenuItem"
        Me.TimeSeriesPlotToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.TimeSeriesPlotToolStripMenuItem.Text = "&Time Series Plot"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SyriZaHelpToollStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'SyriZaHelpToollStripMenuItem
        '
        Me.SyriZaHelpToollStripMenuItem.Name = "SyriZaHelpToollStripMenuItem"
        Me.SyriZaHelpToollStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SyriZaHelpToollStripMenuItem.Text = "&User's Guide..."
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "&Check for Updates..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "&About ZALVEBEX Tools"
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(932, 716)
        Me.Controls.Add(Me.MainMenu)
        Me.SyriZaHelp.SetHelpKeyword(Me, "introduction.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "Main"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZALVEBEX Tools"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatasetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataEntryAndGapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddMissingDatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemperatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScreenInterhoulyTempRangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrecipitationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputeDailyMeanTemperaturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertTemperatureUnitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemperatureAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScreenPrecipitationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputePrecipitationTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputePrecipitationPercentagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThresholdAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransformMonthlyPrecipDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyriZaHelpToollStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReconstructPrecipitationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstimatePrecipitationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertPrecipitationUnitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomogeneityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoubleMassAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnTimeAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeSeriesPlotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractGHCNDailyStationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractGHCNMonthlyStationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColdWaveAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdjustDailyTemperatureDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdjustStationSegmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReconstructTemperatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractUSHCNMonthlyStationDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DifferenceSeriesPlotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpaghettiPlotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtractIGRADataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
