Imports System.IO

''' <summary>
''' Runs the temperature tools on small built files: interhourly range screening, daily adjustment,
''' temperature analysis, unit conversion, station segment adjustment and daily means. Each test
''' compares the written output lines with values worked out from the inputs.
''' </summary>
Public Class TemperatureTests

    ' An hourly row: Year, Month, Day, hours 1 to 24, then the minimum and maximum columns.
    Private Shared Function Hourly(ByVal Month As Integer, ByVal Day As Integer, ByVal Noon As Double, ByVal OnePm As Double) As String
        Dim Values As New List(Of Object) From {2000, Month, Day}
        For Hour As Integer = 1 To 24
            ' Every hour reads 10 except hours 12 and 13. So a day's range from 6 a.m. to 12 p.m.
            ' is Noon - 10, and a -99 OnePm leaves the 1 p.m. reading missing.
            Values.Add(If(Hour = 12, Noon, If(Hour = 13, OnePm, 10.0)))
        Next
        Values.Add(10)
        Values.Add(10)
        Return Row(Values.ToArray())
    End Function

    ' Runs Screen Interhourly Temperature Ranges with the noon option (6 a.m. to 12 p.m.) on the
    ' hourly modern rows and on historical AM/PM rows under a heading, and returns the tool.
    Private Shared Function ScreenRanges(ByVal Modern As List(Of String), ByVal ParamArray Historical() As String) As IntTempRange
        ' The historical file gets one heading row ahead of the AM and PM columns, which Column1
        ' and Column2 point at as columns 4 and 5.
        Dim HistoricalFile As String = DataFile({Row("Year", "Month", "Day", "AM", "PM")}.Concat(Historical).ToArray())
        Dim Tool As IntTempRange = Open(Of IntTempRange)(MainParent.ScreenInterhoulyTempRangesToolStripMenuItem)
        SetMember(Tool, "IntTempRange_HistoricalInput", HistoricalFile)
        SetMember(Tool, "IntTempRange_ModernInput", DataFile(Modern.ToArray()))
        ' The output path is kept in IntTempRange_Output, which the tests read back after the run.
        IntTempRange_Output = OutputBeside(HistoricalFile)
        Tool.HistDataRowStart.Text = "1"
        Tool.Column1.Text = "4"
        Tool.Column2.Text = "5"
        Tool.ModDataRowStart.Text = "1"
        Tool.TopHourCorrection.Text = "0"
        Tool.SolarTimeCorrection.Text = "0"
        Tool.Time1.SelectedIndex = 1
        Tool.Time2.SelectedIndex = 0
        Tool.HeaderInfo.Text = "Ranges"
        ' The tool has already run when it is returned, so callers only inspect its status,
        ' messages and output.
        RunTool(Tool)
        Return Tool
    End Function

    ' Two modern days in each of the months, with the range from 6 a.m. to 12 p.m. equal to the
    ' month number.
    Private Shared Function ModernDays(ByVal Months As IEnumerable(Of Integer)) As List(Of String)
        Dim Modern As New List(Of String) From {"Modern"}
        For Each Month As Integer In Months
            ' Noon is 10 + Month against 10 at 6 a.m., so January days give a range of 1 and
            ' December days 12.
            Modern.Add(Hourly(Month, 1, 10 + Month, 10))
            Modern.Add(Hourly(Month, 2, 10 + Month, 10))
        Next
        Return Modern
    End Function

    <Fact>
    Public Sub InterhourlyRangesSkipADayMissingAColumnOfTheNoonOption()
        OnUi(Sub()
                 ' The range from 6 a.m. to 12 p.m. is the month number; a second January day has
                 ' 1 p.m. missing and must be skipped.
                 Dim Modern As List(Of String) = ModernDays(Enumerable.Range(1, 12))
                 ' Had this day counted, its range 40 - 10 = 30 would lift January far above 1,
                 ' and the Jan row below would not read all 1s.
                 Modern.Add(Hourly(1, 3, 40, -99))
                 Dim Tool As IntTempRange = ScreenRanges(Modern, Row(1900, 1, 1, 10, 10.5), Row(1900, 1, 2, 10, 15))

                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Dim Output() As String = File.ReadAllLines(IntTempRange_Output)
                 ' With the third day skipped, both January ranges are 1, so every figure in its
                 ' row is 1. December's are all 12.
                 Assert.Contains(Row("Jan", 1, 1, 1, 1, 1), Output)
                 Assert.Contains(Row("Dec", 12, 12, 12, 12, 12), Output)
                 ' Historical ranges above the January maximum are marked H+.
                 Assert.Contains(Row(1900, 1, 1, 0.5, "L-"), Output)
                 ' 15 - 10 = 5 lies above January's largest modern range of 1.
                 Assert.Contains(Row(1900, 1, 2, 5, "H+"), Output)
             End Sub)
    End Sub

    <Fact>
    Public Sub InterhourlyRangesWriteARepeatedHistoricalDayWithoutFilling()
        OnUi(Sub()
                 ' Each historical row reads 10 and 11, a difference of 1. Day 2 appears twice and
                 ' day 3 not at all.
                 Dim Tool As IntTempRange = ScreenRanges(ModernDays(Enumerable.Range(1, 12)), Row(1900, 1, 1, 10, 11), Row(1900, 1, 2, 10, 11), Row(1900, 1, 2, 10, 11), Row(1900, 1, 4, 10, 11))
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Dim Output() As String = File.ReadAllLines(IntTempRange_Output)
                 ' After the Diff heading, the repeated day 2 is written twice as it stands, and
                 ' only the real gap, day 3, is filled with -99. A difference of 1 equals
                 ' January's range, so no flag is set.
                 Assert.Equal({Row(1900, 1, 1, 1, " "), Row(1900, 1, 2, 1, " "), Row(1900, 1, 2, 1, " "), Row(1900, 1, 3, -99, " "), Row(1900, 1, 4, 1, " ")}, Output.Skip(Array.IndexOf(Output, Row("Year", "Month", "Day", "Diff", "Flags")) + 1))
             End Sub)
    End Sub

    <Fact>
    Public Sub InterhourlyRangesReportAMonthThatTheModernDataLackAndReleaseTheFiles()
        OnUi(Sub()
                 ' Months 1 to 11 leave December without modern days, so the run must fail with
                 ' the single message below.
                 Dim Tool As IntTempRange = ScreenRanges(ModernDays(Enumerable.Range(1, 11)), Row(1900, 1, 1, 10, 11))
                 Assert.Equal("Status:  Run Failed", Tool.Status_Label.Text)
                 Assert.Equal({"The modern data file needs at least two interhourly temperature ranges in every month."}, Messages)
                 ' After the failed tool is closed, a fresh one given all twelve months must
                 ' complete.
                 Tool.Close()
                 Tool = ScreenRanges(ModernDays(Enumerable.Range(1, 12)), Row(1900, 1, 1, 10, 11))
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AdjustDailyTemperatureChargesAMissingFirstDayToItsOwnMonth()
        OnUi(Sub()
                 Dim Daily As New List(Of String) From {Row("Year", "Month", "Day", "Temp")}
                 For Month As Integer = 1 To 3
                     For Day As Integer = 1 To 3
                         ' Each month reads Month * 10 on its three days, except 2/1/2000, which
                         ' is -99.
                         Daily.Add(Row(2000, Month, Day, If(Month = 2 And Day = 1, -99, Month * 10)))
                     Next
                 Next
                 Dim DailyFile As String = DataFile(Daily.ToArray())
                 ' The monthly values 11, 20 and 29 lie 1 above, level with and 1 below the daily
                 ' 10, 20 and 30.
                 Dim MonthlyFile As String = DataFile(Row("Year", "Month", "Temp"), Row(2000, 1, 11), Row(2000, 2, 20), Row(2000, 3, 29))

                 Dim Tool As AdjustDailyTemp = Open(Of AdjustDailyTemp)(MainParent.AdjustDailyTemperatureDataToolStripMenuItem)
                 SetMember(Tool, "AdjustDailyTemp_DailyTempInput", DailyFile)
                 SetMember(Tool, "AdjustDailyTemp_MonthlyTempInput", MonthlyFile)
                 SetMember(Tool, "AdjustDailyTemp_Output", OutputBeside(DailyFile))
                 Tool.DailyTempDataRowStart.Text = "1"
                 Tool.MonthlyTempDataRowStart.Text = "1"
                 Tool.HeaderInfo.Text = "Adjusted"
                 RunTool(Tool)

                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 ' January adjusts by 11 - 10 = 1 and March by 29 - 30 = -1. The missing first day
                 ' of February leaves only February's own adjustment at -99.
                 Assert.Equal({"Adjusted Adjustments", "", Row("Year", "Month", "Adjustment"), Row(2000, 1, 1), Row(2000, 2, -99), Row(2000, 3, -1)},
                              File.ReadAllLines(OutputBeside(DailyFile, "output Adjustments.txt")))
                 Dim Days() As String = File.ReadAllLines(OutputBeside(DailyFile))
                 ' Days(3) is the first data row, 10 + 1 = 11. Days(11) is the ninth, 3/3/2000,
                 ' where 30 - 1 = 29.
                 Assert.Equal(Row(2000, 1, 1, 11), Days(3))
                 Assert.Equal(Row(2000, 3, 3, 29), Days(11))
             End Sub)
    End Sub

    <Fact>
    Public Sub TemperatureAnalysisMonthlyMaximumTakesEachMonthsOwnError()
        OnUi(Sub()
                 ' January's maximum 4 carries error 0.7. February's maximum 5 sits on the row
                 ' whose error is -99, while its other day holds 0.2.
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Temp", "Error"),
                                                Row(2001, 1, 1, 3, 0.7), Row(2001, 1, 2, 4, 0.7), Row(2001, 2, 1, 5, -99), Row(2001, 2, 2, 4, 0.2))
                 Dim Tool As TempAnalysis = Open(Of TempAnalysis)(MainParent.TemperatureAnalysisToolStripMenuItem)
                 SetMember(Tool, "TempAnalysis_Input", Input)
                 SetMember(Tool, "TempAnalysis_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "4"
                 Tool.ErrorBars.Checked = True
                 Tool.ErrorColumn.Text = "5"
                 Tool.MaxButton.Checked = True
                 Tool.ComputeMonth.Checked = True
                 Tool.CheckJan.Checked = True
                 Tool.CheckFeb.Checked = True
                 Tool.HeaderInfo.Text = "Maximum"
                 RunTool(Tool)

                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Dim Output() As String = File.ReadAllLines(OutputBeside(Input))
                 ' Each month's error comes from its maximum's own row, so February shows -99
                 ' rather than 0.2. Its flag column reads 1 where January's reads 0.
                 Assert.Equal({"Maximum", "", Row("Year", "Month", "Max", "Error", "Flags"), Row(2001, 1, 4, 0.7, 0), Row(2001, 2, 5, -99, 1)}, Output)
             End Sub)
    End Sub

    <Fact>
    Public Sub ConvertTemperatureUnitsTurnsCelsiusIntoFahrenheitAndKeepsMissingDays()
        OnUi(Sub()
                 ' 10 C gives 10 * 9 / 5 + 32 = 50 F, and -40 is the same on both scales. The -99
                 ' must pass through unconverted rather than become -146.2.
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Temp"), Row(2000, 1, 1, 10), Row(2000, 1, 2, -99), Row(2000, 1, 3, -40))
                 Dim Tool As TempUnits = Open(Of TempUnits)(MainParent.ConvertTemperatureUnitsToolStripMenuItem)
                 SetMember(Tool, "TempUnits_Input", Input)
                 SetMember(Tool, "TempUnits_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "4"
                 Tool.OutputDegF.Checked = True
                 Tool.HeaderInfo.Text = "Fahrenheit"
                 RunTool(Tool)
                 Assert.Equal({"Fahrenheit", "", Row("Year", "Month", "Day", "Temp"), Row(2000, 1, 1, 50), Row(2000, 1, 2, -99), Row(2000, 1, 3, -40)},
                              File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

    <Fact>
    Public Sub ConvertTemperatureUnitsKeepsAMissingError()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Temp", "Error"), Row(2000, 1, 5, 0.0, -99), Row(2000, 1, 6, 10, 1))
                 Dim Tool As TempUnits = Open(Of TempUnits)(MainParent.ConvertTemperatureUnitsToolStripMenuItem)
                 SetMember(Tool, "TempUnits_Input", Input)
                 SetMember(Tool, "TempUnits_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "4"
                 Tool.ErrorBars.Checked = True
                 Tool.ErrorColumn.Text = "5"
                 Tool.OutputDegF.Checked = True
                 Tool.HeaderInfo.Text = "Fahrenheit"
                 RunTool(Tool)
                 ' The temperature 0 becomes 32 while the missing error stays -99. An error of 1
                 ' is scaled by 9 / 5 to 1.8 without the 32 offset.
                 Assert.Equal({Row(2000, 1, 5, 32, -99), Row(2000, 1, 6, 50, 1.8)}, File.ReadAllLines(OutputBeside(Input)).Skip(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub AdjustStationSegmentsShiftsTheReadingsToTheModernDailyCourse()
        OnUi(Sub()
                 ' The modern hours read 1 to 24, so 6 a.m., 12 p.m. and 6 p.m. lie -6, 0 and +6 from their
                 ' mean, where the historical readings lie -8, 0 and +8.
                 Dim Modern As New List(Of String) From {"Modern"}
                 For Day As Integer = 1 To 3
                     ' Each modern day lists readings 1 to 24 for hours 1 to 24, followed by 24
                     ' and 1 in the two trailing columns.
                     Modern.Add(Row(New Object() {2000, 1, Day}.Concat(Enumerable.Range(1, 24).Cast(Of Object)).Concat({24, 1}).ToArray()))
                 Next
                 Dim ModernFile As String = DataFile(Modern.ToArray())
                 ' Both historical days spread -8, 0 and +8 around their means of 12 and 13.
                 Dim HistoricalFile As String = DataFile(Row("Year", "Month", "Day", "AM", "PM", "Eve"), Row(1900, 1, 1, 4, 12, 20), Row(1900, 1, 2, 5, 13, 21))
                 Dim Tool As AdjustStationSegments = Open(Of AdjustStationSegments)(MainParent.AdjustStationSegmentsToolStripMenuItem)
                 SetMember(Tool, "AdjustStationSegments_HistoricalInput", HistoricalFile)
                 SetMember(Tool, "AdjustStationSegments_ModernInput", ModernFile)
                 SetMember(Tool, "AdjustStationSegments_Output", OutputBeside(HistoricalFile))
                 Tool.HistDataRowStart.Text = "1"
                 Tool.Column1.Text = "4"
                 Tool.Column2.Text = "5"
                 Tool.Column3.Text = "6"
                 Tool.ModDataRowStart.Text = "1"
                 Tool.TopHourCorrection.Text = "0"
                 Tool.SolarTimeCorrection.Text = "0"
                 Tool.Time1.SelectedIndex = 1
                 Tool.Time2.SelectedIndex = 0
                 Tool.Time3.SelectedIndex = 0
                 Tool.HeaderInfo.Text = "Segments"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 ' Each reading moves by +2, 0 and -2 toward the modern course. So 4, 12, 20
                 ' become 6, 12, 18, and 5, 13, 21 become 7, 13, 19.
                 Assert.Equal({"Segments", "", Row("Year", "Month", "Day", "6 a.m.", "12 p.m.", "6 p.m."), Row(1900, 1, 1, 6, 12, 18), Row(1900, 1, 2, 7, 13, 19)},
                              File.ReadAllLines(OutputBeside(HistoricalFile)))
                 ' After its three heading lines, the adjustment file lists those January shifts.
                 ' February, with no data in either file, shows NA.
                 Assert.Equal({Row("Jan", "6 a.m.", "", 2), Row("Jan", "12 p.m.", "", 0), Row("Jan", "6 p.m.", "", -2), Row("Feb", "6 a.m.", "", "NA")},
                              File.ReadAllLines(OutputBeside(HistoricalFile, "output Adjustments.txt")).Skip(3).Take(4))
             End Sub)
    End Sub

    <Fact>
    Public Sub DailyMeanAveragesTheMaximumAndMinimum()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Max", "Min"), Row(1900, 1, 1, 10, 2.5), Row(1900, 1, 2, -99, 3))
                 Dim Tool As DailyMean = Open(Of DailyMean)(MainParent.ComputeDailyMeanTemperaturesToolStripMenuItem)
                 SetMember(Tool, "DailyMean_HistoricalInput", Input)
                 SetMember(Tool, "DailyMean_Output", OutputBeside(Input))
                 Tool.MinMax.Checked = True
                 Tool.HistDataRowStart.Text = "1"
                 Tool.Column1.Text = "4"
                 Tool.Column2.Text = "5"
                 Tool.HeaderInfo.Text = "Means"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 ' (10 + 2.5) / 2 = 6.25 is written as 6.2. A missing maximum leaves the mean at
                 ' -99 rather than taking the minimum alone.
                 Assert.Equal({"Means", "", Row("Year", "Month", "Day", "Mean"), Row(1900, 1, 1, 6.2), Row(1900, 1, 2, -99)}, File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

End Class
