Imports System.IO

''' <summary>
''' Checks the event-counting tools: Cold Wave Analysis through the ColdWaves helper, then Return
''' Time and Threshold Analysis directly. Each test writes a tab-separated input, opens the tool
''' from the main menu, sets its path fields and controls, runs its worker and compares the output
''' file's lines. In the outputs compared in full, the first two lines are the header text and an
''' empty line.
''' </summary>
Public Class EventsTests

    ' Runs Cold Wave Analysis for January on daily rows (Year, Month, Day, Temp[, Error]) under a
    ' comment line and the heading on Start Row 2, and returns the lines of the output file.
    Private Shared Function ColdWaves(ByVal Setup As Action(Of ColdWaves), ByVal ParamArray Days() As String) As String()
        ' The comment line puts the heading on the second line, which is why Start Row is 2; each
        ' Days string is that day's Temp, or Temp and Error already joined by a tab.
        Dim Lines As New List(Of String) From {"# one station", Row("Year", "Month", "Day", "Temp", "Error")}
        For Day As Integer = 1 To Days.Length
            Lines.Add(Row(2000, 1, Day) & vbTab & Days(Day - 1))
        Next
        Dim Input As String = DataFile(Lines.ToArray())
        Dim Tool As ColdWaves = Open(Of ColdWaves)(MainParent.ColdWaveAnalysisToolStripMenuItem)
        SetMember(Tool, "ColdWaves_Input", Input)
        SetMember(Tool, "ColdWaves_Output", OutputBeside(Input))
        Tool.DataRowStart.Text = "2"
        Tool.TempColumnEntry.Text = "4"
        ' The critical depression is the fixed value 5 unless a test switches to Percentile, which
        ' reads TempChangeEntry as the percentage instead.
        Tool.SpecificValue.Checked = True
        Tool.TempChangeEntry.Text = "5"
        Tool.ComputeMonth.Checked = True
        ' Index 1 selects January, the month the generated rows cover.
        Tool.Month.SelectedIndex = 1
        Tool.HeaderInfo.Text = "Cold waves"
        ' Setup runs after these defaults, so a test may replace the input path, Start Row or any
        ' option.
        Setup(Tool)
        RunTool(Tool)
        Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
        Return File.ReadAllLines(OutputBeside(Input))
    End Function

    <Fact>
    Public Sub ColdWaveAnalysisCountsDropsAboveTheValueFromTheFirstDataRow()
        OnUi(Sub()
                 ' Temps 10, 2, 10, 2, 3, 4 fall by 8 on the 2nd and the 4th, both above 5, so
                 ' January counts 2; the first fall starts on the first data row, right under the
                 ' heading.
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                    End Sub, "10", "2", "10", "2", "3", "4")
                 Assert.Equal({"Cold waves", "", "Critical Temperature Depression = 5", "", Row("Year", "Month", "ColdWvs", "Flags"), Row(2000, 1, 2, 0)}, Output)
             End Sub)
    End Sub

    <Fact>
    Public Sub ColdWavePercentileIsTakenFromTheStoredDropsOnly()
        OnUi(Sub()
                 ' Drops of 8, 1, 6, 1 and 8: the lowest fifth of them is 1.
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                        Tool.Percentile.Checked = True
                                                        Tool.TempChangeEntry.Text = "20"
                                                    End Sub, "20", "12", "11", "5", "4", "-4")
                 Assert.Equal("Critical Temperature Depression = 1", Output(2))
                 ' With a critical value of 1, the falls of 8, 6 and 8 exceed it and the two falls
                 ' equal to 1 do not, giving 3.
                 Assert.Equal(Row(2000, 1, 3, 0), Output(5))
             End Sub)
    End Sub

    <Fact>
    Public Sub ColdWavePercentileCountsBothPassesFromStartRowOne()
        OnUi(Sub()
                 Dim Progress As New List(Of Integer)
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                        ' A file without the comment line, so Start Row
                                                        ' becomes 1; its falls are 8, 1 and 6.
                                                        SetMember(Tool, "ColdWaves_Input", DataFile(Row("Year", "Month", "Day", "Temp"),
                                                            Row(2000, 1, 1, 20), Row(2000, 1, 2, 12), Row(2000, 1, 3, 11), Row(2000, 1, 4, 5)))
                                                        Tool.DataRowStart.Text = "1"
                                                        Tool.Percentile.Checked = True
                                                        Tool.TempChangeEntry.Text = "50"
                                                        ' The handler is added before RunTool, so it records
                                                        ' every progress report of this run.
                                                        AddHandler CType(GetMember(Tool, "BackgroundRun"), ComponentModel.BackgroundWorker).ProgressChanged, Sub(Sender, e) Progress.Add(e.ProgressPercentage)
                                                    End Sub)
                 ' Half of three falls is 1.5, and the expected value is the first of the sorted
                 ' falls 1, 6, 8, as a fifth of five falls gives the first in the test above.
                 Assert.Equal("Critical Temperature Depression = 1", Output(2))
                 ' Four reports for the four data rows in each of two passes, rising to 50 in the
                 ' first and to 100 in the second.
                 Assert.Equal({20, 30, 40, 50, 70, 80, 90, 100}, Progress)
             End Sub)
    End Sub

    <Fact>
    Public Sub ColdWavePercentileBelowOneStepTakesTheSmallestDrop()
        OnUi(Sub()
                 ' Drops of 8, 1, 6, 1 and 8: a tenth of five drops is less than one drop.
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                        Tool.Percentile.Checked = True
                                                        Tool.TempChangeEntry.Text = "10"
                                                    End Sub, "20", "12", "11", "5", "4", "-4")
                 ' The expected value is the smallest fall, 1, so a share under one fall still
                 ' yields a depression.
                 Assert.Equal("Critical Temperature Depression = 1", Output(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub ColdWaveErrorBoundsSkipMissingDays()
        OnUi(Sub()
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                        Tool.ErrorBars.Checked = True
                                                        Tool.ErrorColumn.Text = "5"
                                                    End Sub, Row(10, 0.5), Row(2, 0.5), Row(10, 0.5), Row(2, 0.5), Row(-99, -99), Row(3, 0.5))
                 ' With errors of 0.5 the two falls of 8 span 7 to 9, above 5 either way, so the
                 ' three counts are 2; the -99 day adds no event, and the final value is 2 rather
                 ' than the 0 of runs without a missing day.
                 Assert.Equal(Row(2000, 1, 2, 2, 2, 2), Output(5))
             End Sub)
    End Sub

    <Fact>
    Public Sub ColdWaveErrorBoundsSkipDaysWithAMissingError()
        OnUi(Sub()
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                        Tool.ErrorBars.Checked = True
                                                        Tool.ErrorColumn.Text = "5"
                                                    End Sub, Row(10, 0.5), Row(2, 0.5), Row(10, 0.5), Row(2, 0.5), Row(-3, -99), Row(3, 0.5))
                 ' The fall from 2 to -3 is exactly 5, so it is not counted; a 0.5 error on each
                 ' day would widen it past 5, but that day's error is -99, so the bounds stay at 2
                 ' and, with the temperature present, the final value is 0.
                 Assert.Equal(Row(2000, 1, 2, 2, 2, 0), Output(5))
             End Sub)
    End Sub

    <Fact>
    Public Sub ColdWavePercentileByRangeTakesTheStartMonthsDrops()
        OnUi(Sub()
                 ' January's drops of 1 and 3 and February's of 5 and 6: the median drop is 3.
                 Dim Output() As String = ColdWaves(Sub(Tool)
                                                        SetMember(Tool, "ColdWaves_Input", DataFile("# one station", Row("Year", "Month", "Day", "Temp"),
                                                            Row(2000, 1, 1, 10), Row(2000, 1, 2, 9), Row(2000, 1, 3, 10), Row(2000, 1, 4, 7),
                                                            Row(2000, 2, 1, 10), Row(2000, 2, 2, 5), Row(2000, 2, 3, 10), Row(2000, 2, 4, 4)))
                                                        Tool.Percentile.Checked = True
                                                        Tool.TempChangeEntry.Text = "50"
                                                        Tool.ComputeRange.Checked = True
                                                        Tool.StartMonth.SelectedIndex = 1
                                                        Tool.EndMonth.SelectedIndex = 2
                                                    End Sub)
                 ' February's falls of 5 and 6 are the only ones above 3, giving 2 for the range;
                 ' January 4th to February 1st rises, and the range output has no Month column.
                 Assert.Equal({"Critical Temperature Depression = 3", "", Row("Year", "ColdWvs", "Flags"), Row(2000, 2, 0)}, Output.Skip(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub ReturnTimeAnalysisGivesTheIntervalOfYearsAtOrAboveTheValue()
        OnUi(Sub()
                 Dim Lines As New List(Of String) From {Row("Year", "Max")}
                 For Year As Integer = 1991 To 2000
                     ' Values 1 to 10 by year, with 1995 missing as -99.
                     Lines.Add(Row(Year, If(Year = 1995, -99, Year - 1990)))
                 Next
                 Dim Input As String = DataFile(Lines.ToArray())
                 Dim Tool As ReturnTime = Open(Of ReturnTime)(MainParent.ReturnTimeAnalysisToolStripMenuItem)
                 SetMember(Tool, "ReturnTime_Input", Input)
                 ' The output path is a variable outside the form, read back below, not a field of
                 ' ReturnTime.
                 ReturnTime_Output = OutputBeside(Input)
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "2"
                 Tool.StartYearEntry.Text = "1991"
                 Tool.EndYearEntry.Text = "2000"
                 ' Index 0 counts values at or above the critical value, as the expected interval
                 ' of 2.5 requires.
                 Tool.CriticalAboveBelow.SelectedIndex = 0
                 Tool.CriticalValue.Text = "8"
                 Tool.NYear.Text = "2"
                 Tool.HeaderInfo.Text = "Return"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 ' Nine years with values, three of them at or above 8: (9 + 1) / (3 + 1) years.
                 Dim Output() As String = File.ReadAllLines(ReturnTime_Output)
                 Assert.Equal("Return Interval:" & vbTab & vbTab & "2.5 years", Output(6))
                 Assert.Equal("Probability In Any Year:" & vbTab & "0.4", Output(7))
                 ' Skip(10) reaches the table for 1 and 2 years from NYear: 0.4, then 1 - 0.6
                 ' squared = 0.64.
                 Assert.Equal({Row(1, 0.4), Row(2, 0.64)}, Output.Skip(10))
                 ' The run also opens exactly one ReturnTimeFig window among the main window's
                 ' children.
                 Assert.Single(MainParent.MdiChildren.OfType(Of ReturnTimeFig)())
             End Sub)
    End Sub

    <Fact>
    Public Sub ThresholdAnalysisCountsTheDaysAboveTheValue()
        OnUi(Sub()
                 ' January's temps 3, 6, 7, -99 and 2, and one February day of 9.
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Temp"), Row(2000, 1, 1, 3), Row(2000, 1, 2, 6), Row(2000, 1, 3, 7), Row(2000, 1, 4, -99), Row(2000, 1, 5, 2), Row(2000, 2, 1, 9))
                 Dim Tool As ThresholdAnalysis = Open(Of ThresholdAnalysis)(MainParent.ThresholdAnalysisToolStripMenuItem)
                 SetMember(Tool, "ThresholdAnalysis_Input", Input)
                 SetMember(Tool, "ThresholdAnalysis_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "4"
                 Tool.ThresholdEntry.Text = "5"
                 Tool.Month.SelectedIndex = 1
                 Tool.ThresholdAboveBelow.SelectedIndex = 0
                 Tool.HeaderInfo.Text = "Threshold"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 ' Only 6 and 7 exceed 5, giving 2 days; the -99 day gives Flags 1, and the
                 ' February row lies outside the chosen month.
                 Assert.Equal({"Threshold", "", "Critical Threshold Value = 5", "", Row("Year", "Month", "Days", "Flags"), Row(2000, 1, 2, 1)}, File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

    <Fact>
    Public Sub ThresholdAnalysisLabelsAnUnfinishedMonthlyRangeByItsEndYear()
        OnUi(Sub()
                 Dim Lines As New List(Of String) From {Row("Year", "Month", "Temp")}
                 For Month As Integer = 10 To 23
                     ' Month 10 gives October 2000, and 23 gives 2000 + 22 \ 12 = 2001 with 22 Mod
                     ' 12 + 1 = 11, November 2001; every value is 9.
                     Lines.Add(Row(2000 + (Month - 1) \ 12, (Month - 1) Mod 12 + 1, 9))
                 Next
                 Dim Input As String = DataFile(Lines.ToArray())
                 Dim Tool As ThresholdAnalysis = Open(Of ThresholdAnalysis)(MainParent.ThresholdAnalysisToolStripMenuItem)
                 SetMember(Tool, "ThresholdAnalysis_Input", Input)
                 SetMember(Tool, "ThresholdAnalysis_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "3"
                 Tool.MonthlyButton.Checked = True
                 Tool.ThresholdEntry.Text = "5"
                 Tool.ComputeRange.Checked = True
                 ' Start index 10 and end index 3 make a range from October to March that crosses
                 ' the year end.
                 Tool.StartMonth.SelectedIndex = 10
                 Tool.EndMonth.SelectedIndex = 3
                 Tool.ThresholdAboveBelow.SelectedIndex = 0
                 Tool.HeaderInfo.Text = "Threshold"
                 RunTool(Tool)
                 ' October 2000 to March 2001, then October and November 2001 with December to March missing.
                 Assert.Equal({Row(2001, 6, 0), Row(2002, 2, 4)}, File.ReadAllLines(OutputBeside(Input)).Skip(5))
             End Sub)
    End Sub

End Class
