''' <summary>
''' MDI container for the whole toolkit. Each menu item opens one tool window, guarded by its own
''' module-level display flag so that only one copy of each window can be open.
''' </summary>
Public Class Main

    ''' <summary>
    ''' Points the F1 help provider at the user's guide, so help opens on the introduction.html
    ''' topic the designer assigned to this form.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MainParent must hold this form before any menu handler runs, because every child window
        ' takes it as its MdiParent. Load runs before the menus can be clicked, so the order
        ' holds. The user's guide path is built from the folder that holds the program file, so it
        ' does not depend on the working directory the program was started from.
        MainParent = Me
        'Retrieve the directory location of the SyriZaUG.chm file
        SyriZaDirectory = Application.StartupPath
        'Determine the location of the SyriZaUG.chm file
        SyriZaUG = SyriZaDirectory + "\SyriZaUG.chm"
        'Point the system help file to the user's guide help file
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    ''' <summary>
    ''' Closing the MDI parent closes every open child window too.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Exit the program'
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both checks are needed, since no child window may be open, and an open child may have no
    ''' focused control.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        'Copies the active control's text into system clipboard'
        If Me.ActiveMdiChild IsNot Nothing AndAlso Me.ActiveMdiChild.ActiveControl IsNot Nothing Then
            ' SetDataObject without the copy flag keeps the data only while this program is
            ' running. Only the Text property is copied, so the selection inside the control plays
            ' no part.
            Clipboard.SetDataObject(Me.ActiveMdiChild.ActiveControl.Text)
        End If
    End Sub

    ''' <summary>
    ''' Pastes into the focused control of the active child window. Nothing happens when no child
    ''' window or control is active.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        'Returns a copy of the data currently stored in the Clipboard'
        Dim iData As IDataObject = Clipboard.GetDataObject()

        'Pastes any text data stored in the clipboard object'
        If Me.ActiveMdiChild IsNot Nothing AndAlso Me.ActiveMdiChild.ActiveControl IsNot Nothing Then
            ' The whole Text of the control is replaced rather than inserted at the caret. When
            ' the clipboard holds no text, GetData returns Nothing, or there is no data object at
            ' all, and the control is left empty.
            Me.ActiveMdiChild.ActiveControl.Text = If(iData Is Nothing, Nothing, CType(iData.GetData(DataFormats.Text), String))
        End If
    End Sub

    Private Sub DataEntryAndGapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataEntryAndGapToolStripMenuItem.Click
        'The module variable DataEntryDisp allows only the creation
        'of one data entry form window
        If DataEntryDisp = 0 Then
            ' The flag is raised before the window is created, and while it is nonzero further
            ' clicks do nothing. Another copy of this window can open only after the flag is set
            ' back to 0.
            DataEntryDisp = 1
            Dim placeform As DataEntry = New DataEntry
            ' Setting MdiParent before Show makes the window open inside the main window. It is
            ' also listed under the Window menu, which the designer sets as the MDI window list.
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub AddMissingDatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMissingDatesToolStripMenuItem.Click
        'The module variable AddMissingDatesDisp allows only the creation
        'of one missing dates window
        If AddMissingDatesDisp = 0 Then
            ' Same single-window rule as the data entry window, using this tool's own flag.
            AddMissingDatesDisp = 1
            Dim placeform As AddMissingDates = New AddMissingDates
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub TransformMonthlyPrecipDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransformMonthlyPrecipDataToolStripMenuItem.Click
        'The module variable TransformMonthDisp allows only the creation
        'of one Transform monthly data window
        If TransformMonthDisp = 0 Then
            TransformMonthDisp = 1
            Dim placeform As TransformMonth = New TransformMonth
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ExtractGHCNDailyStationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractGHCNDailyStationDataToolStripMenuItem.Click
        'The module variable ExtractGHCNDailyDisp allows only the creation
        'of one extract GHCN Daily Station data window
        If ExtractGHCNDailyDisp = 0 Then
            ExtractGHCNDailyDisp = 1
            Dim placeform As ExtractGHCNDaily = New ExtractGHCNDaily
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ExtractGHCNMonthlyStationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractGHCNMonthlyStationDataToolStripMenuItem.Click
        'The module variable ExtractGHCNMonthlyDisp allows only the creation
        'of one extract GHCN Monthly Station data window
        If ExtractGHCNMonthlyDisp = 0 Then
            ExtractGHCNMonthlyDisp = 1
            Dim placeform As ExtractGHCNMonthly = New ExtractGHCNMonthly
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ExtractIGRADataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractIGRADataToolStripMenuItem.Click
        'The module variable ExtractIGRADisp allows only the creation
        'of one extract IGRA data window
        If ExtractIGRADisp = 0 Then
            ExtractIGRADisp = 1
            Dim placeform As ExtractIGRA = New ExtractIGRA
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ExtractUSHCNMonthlyStationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractUSHCNMonthlyStationDataToolStripMenuItem.Click
        'The module variable ExtractUSHCNMonthlyDisp allows only the creation
        'of one extract USHCN Monthly Station data window
        If ExtractUSHCNMonthlyDisp = 0 Then
            ExtractUSHCNMonthlyDisp = 1
            Dim placeform As ExtractUSHCNMonthly = New ExtractUSHCNMonthly
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub DoubleMassAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleMassAnalysisToolStripMenuItem.Click
        'The module variable DoubleMassDisp allows only the creation
        'of one double mass anatysis window
        If DoubleMassDisp = 0 Then
            DoubleMassDisp = 1
            Dim placeform As DoubleMass = New DoubleMass
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub DifferenceSeriesPlotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DifferenceSeriesPlotToolStripMenuItem.Click
        'The module variable DifferencePlotDisp allows only the creation
        'of one difference plot window
        If DifferencePlotDisp = 0 Then
            DifferencePlotDisp = 1
            Dim placeform As DifferencePlot = New DifferencePlot
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub SpaghettiPlotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpaghettiPlotToolStripMenuItem.Click
        'The module variable SpaghettiPlotsDisp allows only the creation
        'of one spaghetti plots window
        If SpaghettiPlotsDisp = 0 Then
            SpaghettiPlotsDisp = 1
            Dim placeform As SpaghettiPlots = New SpaghettiPlots
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ScreenInterhoulyTempRangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreenInterhoulyTempRangesToolStripMenuItem.Click
        'The module variable IntTempRangeDisp allows only the creation
        'of one Screen Interhourly window
        If IntTempRangeDisp = 0 Then
            IntTempRangeDisp = 1
            Dim placeform As IntTempRange = New IntTempRange
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub AdjustStationSegmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustStationSegmentsToolStripMenuItem.Click
        'The module variable AdjustStationSegmentsDisp allows only the creation of one adjust station segments window
        If AdjustStationSegmentsDisp = 0 Then
            AdjustStationSegmentsDisp = 1
            Dim placeform As AdjustStationSegments = New AdjustStationSegments
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ComputeDailyMeanTemperaturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeDailyMeanTemperaturesToolStripMenuItem.Click
        'The module variable DailyMeanDisp allows only the creation
        'of one daily mean window
        If DailyMeanDisp = 0 Then
            DailyMeanDisp = 1
            Dim placeform As DailyMean = New DailyMean
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ReconstructTemperatureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReconstructTemperatureToolStripMenuItem.Click
        'The module variable ReconstructTempDisp allows only the creation of one reconstruct temperature window

        If ReconstructTempDisp = 0 Then
            ReconstructTempDisp = 1
            Dim placeform As ReconstructTemp = New ReconstructTemp
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub


    ''' <summary>
    ''' The flag for this window is separate from the one for adjusting station segments, so both
    ''' windows can be open at the same time.
    ''' </summary>
    Private Sub AdjustDailyTemperatureDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjustDailyTemperatureDataToolStripMenuItem.Click
        'The module variable AdjustDailyTempDisp allows only the creation of one adjust daily temperature data window

        If AdjustDailyTempDisp = 0 Then
            AdjustDailyTempDisp = 1
            Dim placeform As AdjustDailyTemp = New AdjustDailyTemp
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ConvertTemperatureUnitsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertTemperatureUnitsToolStripMenuItem.Click
        'The module variable TempUnitsDisp allows only the creation
        'of one temperature units window
        If TempUnitsDisp = 0 Then
            TempUnitsDisp = 1
            Dim placeform As TempUnits = New TempUnits
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub TemperatureAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemperatureAnalysisToolStripMenuItem.Click
        'The module variable TempAnalysisDisp allows only the creation
        'of one temperature analysis window

        If TempAnalysisDisp = 0 Then
            TempAnalysisDisp = 1
            Dim placeform As TempAnalysis = New TempAnalysis
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ScreenPrecipitationDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreenPrecipitationDataToolStripMenuItem.Click
        'The module variable ScreenPrecipDisp allows only the creation of one screen precipitation data window

        If ScreenPrecipDisp = 0 Then
            ScreenPrecipDisp = 1
            Dim placeform As ScreenPrecip = New ScreenPrecip
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ComputePrecipitationTotalsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputePrecipitationTotalsToolStripMenuItem.Click
        'The module variable PrecipTotalsDisp allows only the creation of one precipitation totals window

        If PrecipTotalsDisp = 0 Then
            PrecipTotalsDisp = 1
            Dim placeform As PrecipTotals = New PrecipTotals
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ComputePrecipitationPercentagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputePrecipitationPercentagesToolStripMenuItem.Click
        'The module variable PrecipPercentDisp allows only the creation of one precipitation percentages window

        If PrecipPercentDisp = 0 Then
            PrecipPercentDisp = 1
            Dim placeform As PrecipPercent = New PrecipPercent
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub EstimatePrecipitationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstimatePrecipitationToolStripMenuItem.Click
        'The module variable EstimatePrecipDisp allows only the creation of one estimate precipitation window

        If EstimatePrecipDisp = 0 Then
            EstimatePrecipDisp = 1
            Dim placeform As EstimatePrecip = New EstimatePrecip
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ReconstructPrecipitationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReconstructPrecipitationToolStripMenuItem.Click
        'The module variable ReconstructPrecipDisp allows only the creation of one reconstruct precipitation window

        If ReconstructPrecipDisp = 0 Then
            ReconstructPrecipDisp = 1
            Dim placeform As ReconstructPrecip = New ReconstructPrecip
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ConvertPrecipitationUnitsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertPrecipitationUnitsToolStripMenuItem.Click
        'The module variable PrecipUnitsDisp allows only the creation
        'of one precipitation units window
        If PrecipUnitsDisp = 0 Then
            PrecipUnitsDisp = 1
            Dim placeform As PrecipUnits = New PrecipUnits
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ColdWaveAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColdWaveAnalysisToolStripMenuItem.Click
        'The module variable ColdWavesDisp allows only the creation
        'of one cold waves window
        If ColdWavesDisp = 0 Then
            ColdWavesDisp = 1
            Dim placeform As ColdWaves = New ColdWaves
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ReturnTimeAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnTimeAnalysisToolStripMenuItem.Click
        'The module variable ReturnTimeDisp allows only the creation
        'of one return time windows
        If ReturnTimeDisp = 0 Then
            ReturnTimeDisp = 1
            Dim placeform As ReturnTime = New ReturnTime
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub ThresholdAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThresholdAnalysisToolStripMenuItem.Click
        'The module variable ThresholdAnalysisDisp allows only the creation of one threshold analysis window
        If ThresholdAnalysisDisp = 0 Then
            ThresholdAnalysisDisp = 1
            Dim placeform As ThresholdAnalysis = New ThresholdAnalysis
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub TimeSeriesPlotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeSeriesPlotToolStripMenuItem.Click
        'The module variable TimeSeriesPlotDisp allows only the creation of one time series plot window

        If TimeSeriesPlotDisp = 0 Then
            TimeSeriesPlotDisp = 1
            Dim placeform As TimeSeriesPlot = New TimeSeriesPlot
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub


    Private Sub SyriZaHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyriZaHelpToollStripMenuItem.Click
        ' Process.Start hands the path to the shell, so the .chm opens in the viewer associated
        ' with that file type, outside the main window. F1 on the main form goes through
        ' SyriZaHelp instead, using the namespace set in Load.
        System.Diagnostics.Process.Start(SyriZaUG)
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        'The module variable UpdateDisp allows only the creation of one update window
        If UpdateDisp = 0 Then
            UpdateDisp = 1
            ' The update check opens as a child window like the other tools and follows the same
            ' single-window rule.
            Dim placeform As Update = New Update
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        'The module variable AboutDisp allows only the creation
        'of one about application window
        If AboutDisp = 0 Then
            AboutDisp = 1
            ' The about window is also a child of the main window, not a modal dialog, so the
            ' other tools stay usable while it is open.
            Dim placeform As About = New About
            placeform.MdiParent = MainParent
            placeform.Show()
        End If
    End Sub

End Class
