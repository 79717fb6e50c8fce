Imports System.IO
Imports ZedGraph

''' <summary>
''' Drives the difference, spaghetti and double mass windows through their own controls on the UI
''' thread. Inputs are written by DataFile, and results are read back from the charts, the result
''' text and the output file. SetMember is given each window's input path together with a member
''' name.
''' </summary>
Public Class HomogeneityTests

    ' Daily rows of 1/1/2000 to 1/10/2000 under a comment line, with station A - B = 1, 2, 1, 2,
    ' then 3, 4, 3, 4, 3, 4.
    Private Shared Function DailyPair() As String
        ' The comment line pushes the heading to file row 2 and the data to rows 3 through 12.
        ' That is why a Start Row of "2" is the heading row and "20" lies past the end.
        Dim Lines As New List(Of String) From {"# two stations", Row("Year", "Month", "Day", "A", "B")}
        Dim Differences() As Double = {1, 2, 1, 2, 3, 4, 3, 4, 3, 4}
        For Day As Integer = 1 To 10
            ' A is 10 plus the difference and B is always 10, so A - B equals Differences exactly;
            ' on 1/5, for example, A is 13 and B is 10.
            Lines.Add(Row(2000, 1, Day, 10 + Differences(Day - 1), 10))
        Next
        Return DataFile(Lines.ToArray())
    End Function

    ' Opens Difference Series Plot on the daily pair, segment 1 from 1/1 to 1/5 and segment 2 from
    ' 1/5 to 1/10 of 2000, with the heading on the given Start Row.
    Private Shared Function DifferencePlotOfThePair(ByVal StartRow As String) As DifferencePlot
        Dim Tool As DifferencePlot = Open(Of DifferencePlot)(MainParent.DifferenceSeriesPlotToolStripMenuItem)
        SetMember(Tool, "DifferencePlot_Input", DailyPair())
        Tool.InputFileLocation.Text = "input.txt"
        Tool.DataRowStartEntry.Text = StartRow
        ' Columns 4 and 5 are A and B, after Year, Month and Day.
        Tool.Station1Entry.Text = "4"
        Tool.Station2Entry.Text = "5"
        Tool.YAxisEntry.Text = "Difference"
        Tool.DailyFormat.Checked = True
        Dim Entries() As TextBox = {Tool.StartYear1Entry, Tool.StartMonth1Entry, Tool.StartDay1Entry, Tool.EndYear1Entry, Tool.EndMonth1Entry, Tool.EndDay1Entry,
                                    Tool.StartYear2Entry, Tool.StartMonth2Entry, Tool.StartDay2Entry, Tool.EndYear2Entry, Tool.EndMonth2Entry, Tool.EndDay2Entry}
        ' Both segments name 1/5, so the day where they meet lies in both ranges as entered.
        Dim Values() As String = {"2000", "1", "1", "2000", "1", "5", "2000", "1", "5", "2000", "1", "10"}
        For i As Integer = 0 To Entries.Length - 1
            Entries(i).Text = Values(i)
        Next
        Return Tool
    End Function

    <Fact>
    Public Sub DifferencePlotReadsTheHeadingOnStartRowAndStartsSegmentTwoAfresh()
        OnUi(Sub()
                 Dim Tool As DifferencePlot = DifferencePlotOfThePair("2")
                 Tool.Plot.PerformClick()

                 ' An empty Messages means the tool reported nothing while plotting.
                 Assert.Empty(Messages)
                 ' Segment 1 is 1/1 to 1/4 (mean 1.5); segment 2 takes the shared 1/5 and runs to 1/10 (mean 3.5).
                 Assert.StartsWith("Difference = -2", Tool.TestResults.Text)
                 Dim Pane As GraphPane = Tool.DifferenceChart.GraphPane
                 ' Four points for 1/1 to 1/4 and six for 1/5 to 1/10 add up to the ten rows, so
                 ' the shared day is drawn once, in segment 2.
                 Assert.Equal(4, Pane.CurveList(0).Points.Count)
                 Assert.Equal(6, Pane.CurveList(1).Points.Count)
                 ' X values are OLE Automation dates, so segment 2's first point sits on 1/5, with
                 ' Y the difference 13 - 10 = 3.
                 Assert.Equal(New Date(2000, 1, 5).ToOADate(), Pane.CurveList(1).Points(0).X)
                 Assert.Equal(3.0, Pane.CurveList(1).Points(0).Y)
                 Assert.True(WhiteOnScreen(Tool.DifferenceChart) > 0.5, "The chart does not show on screen.")
                 Tool.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DifferencePlotReportsAStartRowPastTheEndOfTheFile()
        OnUi(Sub()
                 Dim Tool As DifferencePlot = DifferencePlotOfThePair("20")
                 Tool.Plot.PerformClick()
                 ' Pump runs pending UI work before Messages is read.
                 Pump()
                 ' Start Row 20 lies beyond the twelve lines of the file.
                 Assert.Equal({"Error reading the input data near the header.  Make sure the row where the data start and the station columns are correct."}, Messages)
                 ' The Plot button is enabled again after the failure, so the entries can be
                 ' corrected and the plot retried.
                 Assert.True(Tool.Plot.Enabled)
                 Tool.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' Only as many date entries as Range holds are filled, in the order start year, month, day,
    ''' then end year, month, day. The rest keep their earlier text, and more than six values would
    ''' overrun Entries.
    ''' </summary>
    Private Shared Sub FillSpaghetti(ByVal Tool As SpaghettiPlots, ByVal Stations As String, ByVal ParamArray Range() As String)
        Tool.DataRowStartEntry.Text = "2"
        Tool.TotalStationsEntry.Text = Stations
        Tool.TitleEntry.Text = "Stations"
        Tool.YAxisEntry.Text = "Value"
        Dim Entries() As TextBox = {Tool.StartYearEntry, Tool.StartMonthEntry, Tool.StartDayEntry, Tool.EndYearEntry, Tool.EndMonthEntry, Tool.EndDayEntry}
        For i As Integer = 0 To Range.Length - 1
            Entries(i).Text = Range(i)
        Next
    End Sub

    <Fact>
    Public Sub SpaghettiPlotStartsEveryStationAtTheStartDateAndLabelsYearsAsYears()
        OnUi(Sub()
                 Dim Lines As New List(Of String) From {"# three stations", Row("Year", "Month", "Day", "A", "B", "C")}
                 For Day As Integer = 1 To 10
                     ' Station values are Day, 10 + Day and 20 + Day, so each curve's first Y
                     ' shows which station it belongs to.
                     Lines.Add(Row(2000, 1, Day, Day, 10 + Day, 20 + Day))
                 Next
                 Dim Tool As SpaghettiPlots = Open(Of SpaghettiPlots)(MainParent.SpaghettiPlotToolStripMenuItem)
                 SetMember(Tool, "SpaghettiPlots_Input", DataFile(Lines.ToArray()))
                 Tool.InputFileLocation.Text = "input.txt"
                 Tool.DailyFormat.Checked = True
                 ' The end date lies past the last row.
                 FillSpaghetti(Tool, "3", "2000", "1", "3", "2000", "1", "20")
                 Tool.Plot.PerformClick()

                 Assert.Empty(Messages)
                 Dim Pane As GraphPane = Tool.SpaghettiChart.GraphPane
                 Assert.Equal(New String() {"A", "B", "C"}, Tool.StationList.Items.Cast(Of String).ToArray())
                 For Station As Integer = 0 To 2
                     ' 1/3 to the last row, 1/10, gives eight points; the end date 1/20 has no
                     ' rows and adds none.
                     Assert.Equal(8, Pane.CurveList(Station).Points.Count)
                     Assert.Equal(New Date(2000, 1, 3).ToOADate(), Pane.CurveList(Station).Points(0).X)
                     ' On 1/3 the stations read 3, 13 and 23.
                     Assert.Equal(3.0 + 10 * Station, Pane.CurveList(Station).Points(0).Y)
                 Next
                 Assert.Equal(AxisType.Date, Pane.XAxis.Type)
                 Assert.True(WhiteOnScreen(Tool.SpaghettiChart) > 0.5, "The chart does not show on screen.")

                 ' The annual file also opens with a comment line, so the Start Row of 2 set by
                 ' FillSpaghetti still lands on its heading.
                 Dim Annual As String = DataFile("# annual", Row("Year", "A", "B", "C"), Row(2001, 1, 2, 3), Row(2002, 4, 5, 6))
                 SetMember(Tool, "SpaghettiPlots_Input", Annual)
                 Tool.AnnualFormat.Checked = True
                 ' Only four values are given, so the end month and day keep "1" and "20" from the
                 ' daily run.
                 FillSpaghetti(Tool, "3", "2001", "", "", "2002")
                 Tool.Plot.PerformClick()
                 Assert.Empty(Messages)
                 Assert.Equal(AxisType.Linear, Pane.XAxis.Type)
                 ' With the annual format the X values are plain years on a linear axis, so C's
                 ' second point is at 2002 rather than an OLE date.
                 Assert.Equal(2002.0, Pane.CurveList(2).Points(1).X)
                 Tool.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub SpaghettiPlotRejectsAHeadingWithoutTheStations()
        OnUi(Sub()
                 ' There is no comment line here: the heading is row 1 and the data are rows 2 and
                 ' 3.
                 Dim Monthly As String = DataFile(Row("Year", "Month", "A", "B", "C"), Row(2000, 1, 1, 2, 3), Row(2000, 2, 4, 5, 6))
                 Dim Tool As SpaghettiPlots = Open(Of SpaghettiPlots)(MainParent.SpaghettiPlotToolStripMenuItem)
                 SetMember(Tool, "SpaghettiPlots_Input", Monthly)
                 Tool.InputFileLocation.Text = "input.txt"
                 Tool.MonthlyFormat.Checked = True
                 ' More stations than the heading holds, then a Start Row past the end of the file.
                 For Each StartRow As String In {"1", "9"}
                     ' FillSpaghetti sets Start Row to 2, so the next line must come after it to
                     ' override that. With "1", the heading holds three stations against the four
                     ' entered. With "9", the count is right but the row lies past the file.
                     FillSpaghetti(Tool, If(StartRow = "1", "4", "3"), "2000", "1", "", "2000", "2")
                     Tool.DataRowStartEntry.Text = StartRow
                     ' Cleared on each pass, so the check sees only this pass's message.
                     Messages.Clear()
                     Tool.Plot.PerformClick()
                     Pump()
                     Assert.Equal({"The number of input stations input does not match the input file."}, Messages)
                     Assert.True(Tool.Plot.Enabled)
                     ' The button is back in its idle state, labelled Plot and enabled.
                     Assert.Equal("Plot", Tool.Plot.Text)
                 Next
                 Tool.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DoubleMassFlagsTheJumpAndOpensItsFigure()
        OnUi(Sub()
                 ' Station B reads about as A until 1990, then twice as much.
                 Dim Lines As New List(Of String) From {Row("Year", "A", "B")}
                 For Year As Integer = 1981 To 2000
                     ' B reads 10 through 1990 and 20 after, plus 0.1 times Year Mod 2. A stays
                     ' near 10, plus 0.1 times Year Mod 3.
                     Lines.Add(Row(Year, 10 + 0.1 * (Year Mod 3), If(Year <= 1990, 10, 20) + 0.1 * (Year Mod 2)))
                 Next
                 Dim Input As String = DataFile(Lines.ToArray())
                 Dim Tool As DoubleMass = Open(Of DoubleMass)(MainParent.DoubleMassAnalysisToolStripMenuItem)
                 SetMember(Tool, "DoubleMass_Input", Input)
                 ' The output path is assigned by name here, not through SetMember.
                 DoubleMass_Output = OutputBeside(Input)
                 Tool.DataRowStart.Text = "1"
                 ' Columns 2 and 3 are A and B, after Year.
                 Tool.Station1Entry.Text = "2"
                 Tool.Station2Entry.Text = "3"
                 Tool.InputFormat2.Checked = True
                 Tool.StartYearEntry.Text = "1981"
                 Tool.EndYearEntry.Text = "2000"
                 Tool.SegmentPointsEntry.Text = "3"
                 Tool.ToleranceSpecificValue.Checked = True
                 Tool.ToleranceLevelEntry.Text = "5"
                 Tool.HeaderInfo.Text = "Double mass"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Dim Output() As String = File.ReadAllLines(DoubleMass_Output)
                 Assert.Equal(Row("Year", "A", "B", "Flag"), Output(4))
                 ' Cumulative sums for 1981 to 1989 give A = 90 + 0.1 × 9 = 90.9 and B = 90 + 0.1
                 ' × 5 = 90.5, and the Flag field is blank.
                 Assert.Equal(Row(1989, 90.9, 90.5, " "), Output(13))
                 ' 1990 adds 10.1 to A and 10.0 to B, giving 101 and 100.5. This last year before
                 ' B doubles carries the flag, with the slopes on either side.
                 Assert.Equal(Row(1990, 101, 100.5, "* p < 0.0001, Slope 1 = 0.9951, Slope 2 = 1.985"), Output(14))
                 ' Only one line holds slopes, so the jump is flagged once.
                 Assert.Equal(1, Output.Count(Function(Line) Line.Contains("Slope")))
                 ' The run opens exactly one figure window, whose curves hold 20 points between
                 ' them, one per year.
                 Dim Figure As DoubleMassFig = MainParent.MdiChildren.OfType(Of DoubleMassFig)().Single()
                 Assert.Equal(20, Figure.DoubleMassChart.GraphPane.CurveList.Sum(Function(Curve) Curve.Points.Count))
             End Sub)
    End Sub

End Class
