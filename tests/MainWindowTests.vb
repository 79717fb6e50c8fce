Imports System.Reflection

Public Class MainWindowTests

    <Fact>
    Public Sub TheProgramStartsOnMainAndEveryMenuItemOpensItsWindow()
        OnUi(Sub()
                 Dim App As New Global.SyriZa.My.MyApplication
                 App.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
                 Dim StartForm As Form = CType(GetMember(App, "MainForm"), Form)
                 Assert.Same(MainParent, StartForm)
                 Assert.True(StartForm.IsMdiContainer)

                 Dim Expected As New Dictionary(Of ToolStripMenuItem, String) From {
                     {MainParent.DataEntryAndGapToolStripMenuItem, "Data Entry"},
                     {MainParent.AddMissingDatesToolStripMenuItem, "Missing Dates"},
                     {MainParent.TransformMonthlyPrecipDataToolStripMenuItem, "Transform"},
                     {MainParent.ExtractGHCNDailyStationDataToolStripMenuItem, "GHCN Daily"},
                     {MainParent.ExtractGHCNMonthlyStationDataToolStripMenuItem, "GHCN Monthly"},
                     {MainParent.ExtractIGRADataToolStripMenuItem, "IGRA"},
                     {MainParent.ExtractUSHCNMonthlyStationDataToolStripMenuItem, "USHCN"},
                     {MainParent.DoubleMassAnalysisToolStripMenuItem, "Double Mass"},
                     {MainParent.DifferenceSeriesPlotToolStripMenuItem, "Difference"},
                     {MainParent.SpaghettiPlotToolStripMenuItem, "Spaghetti"},
                     {MainParent.ScreenInterhoulyTempRangesToolStripMenuItem, "Interhourly"},
                     {MainParent.AdjustStationSegmentsToolStripMenuItem, "Segments"},
                     {MainParent.ComputeDailyMeanTemperaturesToolStripMenuItem, "Daily Mean"},
                     {MainParent.ReconstructTemperatureToolStripMenuItem, "Reconstruct Temperature"},
                     {MainParent.AdjustDailyTemperatureDataToolStripMenuItem, "Adjust Daily"},
                     {MainParent.ConvertTemperatureUnitsToolStripMenuItem, "Temperature Units"},
                     {MainParent.TemperatureAnalysisToolStripMenuItem, "Temperature Analysis"},
                     {MainParent.ScreenPrecipitationDataToolStripMenuItem, "Screen Precipitation"},
                     {MainParent.ComputePrecipitationTotalsToolStripMenuItem, "Totals"},
                     {MainParent.ComputePrecipitationPercentagesToolStripMenuItem, "Percent"},
                     {MainParent.EstimatePrecipitationToolStripMenuItem, "Estimate Precipitation"},
                     {MainParent.ReconstructPrecipitationToolStripMenuItem, "Reconstruct Precipitation"},
                     {MainParent.ConvertPrecipitationUnitsToolStripMenuItem, "Precipitation Units"},
                     {MainParent.ColdWaveAnalysisToolStripMenuItem, "Cold Wave"},
                     {MainParent.ReturnTimeAnalysisToolStripMenuItem, "Return Time"},
                     {MainParent.ThresholdAnalysisToolStripMenuItem, "Threshold"},
                     {MainParent.TimeSeriesPlotToolStripMenuItem, "Time Series"},
                     {MainParent.CheckForUpdatesToolStripMenuItem, "Update"},
                     {MainParent.AboutToolStripMenuItem, "About"}}
                 For Each Item As KeyValuePair(Of ToolStripMenuItem, String) In Expected
                     Dim Before As Integer = MainParent.MdiChildren.Length
                     Item.Key.PerformClick()
                     Pump(50)
                     Assert.Equal(Before + 1, MainParent.MdiChildren.Length)
                     Dim Opened As Form = MainParent.MdiChildren.Last()
                     Assert.Contains(Item.Value, Opened.Text)
                     Opened.Close()
                     Pump(20)
                 Next
             End Sub)
    End Sub

End Class
