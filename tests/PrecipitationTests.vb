Imports System.IO

''' <summary>
''' Runs the precipitation tools on small files written by DataFile. Their output lines or windows
''' are compared with values worked out by hand from those rows.
''' </summary>
Public Class PrecipitationTests

    ' Runs Compute Precipitation Percentages on monthly files (Year, Month, Precip) and returns the
    ' lines of the output file.
    Private Shared Function Percentages(ByVal Historical() As String, ByVal Modern() As String, ByVal Setup As Action(Of PrecipPercent)) As String()
        ' The output goes beside the historical file and is read back from the same path once the
        ' run succeeds.
        Dim HistoricalFile As String = DataFile(Historical)
        Dim ModernFile As String = DataFile(Modern)
        Dim Tool As PrecipPercent = Open(Of PrecipPercent)(MainParent.ComputePrecipitationPercentagesToolStripMenuItem)
        SetMember(Tool, "PrecipPercent_Input", HistoricalFile)
        SetMember(Tool, "PrecipPercent_ModernInput", ModernFile)
        SetMember(Tool, "PrecipPercent_Output", OutputBeside(HistoricalFile))
        ' Row 1 is where the data start, and column 3 is Precip in the Year, Month, Precip layout
        ' that every caller uses.
        Tool.HistDataRowStart.Text = "1"
        Tool.HistPrecipColumn.Text = "3"
        Tool.ModDataRowStart.Text = "1"
        Tool.ModPrecipColumn.Text = "3"
        Tool.HeaderInfo.Text = "Percentages"
        ' Setup runs after the defaults above and before the run, so a test can change or add any
        ' setting.
        Setup(Tool)
        RunTool(Tool)
        Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
        Return File.ReadAllLines(OutputBeside(HistoricalFile))
    End Function

    <Fact>
    Public Sub PercentOfNormalDividesByTheUnroundedModernMean()
        OnUi(Sub()
                 ' The modern January mean is (2.4 + 2.4 + 2.4) / 3 = 2.4. So 1900 is 2.4 / 2.4 =
                 ' 100 percent and 1901 is 1.2 / 2.4 = 50.
                 Dim Output() As String = Percentages({Row("Year", "Month", "Precip"), Row(1900, 1, 2.4), Row(1901, 1, 1.2)},
                                                      {Row("Year", "Month", "Precip"), Row(2000, 1, 2.4), Row(2001, 1, 2.4), Row(2002, 1, 2.4)},
                                                      Sub(Tool)
                                                          Tool.PercentofNormalButton.Checked = True
                                                          Tool.CheckJan.Checked = True
                                                      End Sub)
                 ' The output holds the header text, a blank line, the heading and one row per
                 ' historical row.
                 Assert.Equal({"Percentages", "", Row("Year", "Month", "Percent of Normal"), Row(1900, 1, 100), Row(1901, 1, 50)}, Output)
             End Sub)
    End Sub

    <Fact>
    Public Sub PercentagesMarkTheRowsOfUncheckedMonthsMissing()
        OnUi(Sub()
                 Dim Output() As String = Percentages({Row("Year", "Month", "Precip"), Row(1900, 1, 2.4), Row(1900, 2, 1.2)},
                                                      {Row("Year", "Month", "Precip"), Row(2000, 1, 2.4), Row(2000, 2, 2.4)},
                                                      Sub(Tool)
                                                          Tool.PercentofNormalButton.Checked = True
                                                          Tool.CheckJan.Checked = True
                                                      End Sub)
                 ' February is not checked, so its row stays in the output as -99 instead of being
                 ' dropped; January still gives 2.4 / 2.4 = 100.
                 Assert.Equal({Row(1900, 1, 100), Row(1900, 2, -99)}, Output.Skip(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub PercentilesByRangeCountEachMonthOnce()
        OnUi(Sub()
                 Dim Output() As String = Percentages({Row("Year", "Month", "Precip"), Row(1900, 3, 0), Row(1900, 4, 4.5), Row(1900, 5, 0)},
                                                      {Row("Year", "Month", "Precip"), Row(2000, 3, 0), Row(2000, 4, 5), Row(2000, 5, 0), Row(2001, 3, 2), Row(2001, 4, 0), Row(2001, 5, 2)},
                                                      Sub(Tool)
                                                          Tool.ComputeRange.Checked = True
                                                          Tool.StartMonth.SelectedIndex = 3
                                                          ' Indices 3 and 5 line up with the months 3 to 5 in
                                                          ' the data.
                                                          Tool.EndMonth.SelectedIndex = 5
                                                      End Sub)
                 ' 1900 totals 0 + 4.5 + 0 = 4.5 over the range. The modern years total 5 and 4,
                 ' each month counted once toward its year, and 4.5 exceeds one of the two, giving
                 ' 50.
                 Assert.Equal(Row(1900, 50), Output.Last())
             End Sub)
    End Sub

    ' Runs Estimate Precipitation on an all-precipitation file and a threshold file of the same rows.
    Private Shared Function Estimate(ByVal AllRows() As String, ByVal ThresholdRows() As String, ByVal Setup As Action(Of EstimatePrecip)) As String()
        ' Both files are written from the rows given, and the output goes beside the
        ' all-precipitation file.
        Dim AllFile As String = DataFile(AllRows)
        Dim ThresholdFile As String = DataFile(ThresholdRows)
        Dim Tool As EstimatePrecip = Open(Of EstimatePrecip)(MainParent.EstimatePrecipitationToolStripMenuItem)
        SetMember(Tool, "EstimatePrecip_AllPrecipInput", AllFile)
        SetMember(Tool, "EstimatePrecip_ThresholdPrecipInput", ThresholdFile)
        SetMember(Tool, "EstimatePrecip_Output", OutputBeside(AllFile))
        ' Row 1 is where the data start in both files.
        Tool.AllDataRowStart.Text = "1"
        Tool.ThresholdDataRowStart.Text = "1"
        Tool.HeaderInfo.Text = "Estimates"
        Setup(Tool)
        RunTool(Tool)
        Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
        Return File.ReadAllLines(OutputBeside(AllFile))
    End Function

    ' Enters the derivation and adjustment periods (start year, start month, end year, end month).
    Private Shared Sub EnterMonthlyPeriods(ByVal Tool As EstimatePrecip, ByVal ParamArray Values() As String)
        ' Values must hold at least eight entries, in this order; fewer would overrun Values.
        Dim Dates() As TextBox = {Tool.DerStartYearEntry, Tool.DerStartMonthEntry, Tool.DerEndYearEntry, Tool.DerEndMonthEntry,
                                  Tool.AdjStartYearEntry, Tool.AdjStartMonthEntry, Tool.AdjEndYearEntry, Tool.AdjEndMonthEntry}
        For i As Integer = 0 To Dates.Length - 1
            Dates(i).Text = Values(i)
        Next
    End Sub

    <Fact>
    Public Sub EstimatePrecipitationGivesEveryMonthItsOwnOffset()
        OnUi(Sub()
                 ' In 2000 both January and February read 1.0 above the threshold station.
                 Dim Output() As String = Estimate({Row("Year", "Month", "Precip"), Row(2000, 1, 2), Row(2000, 2, 2), Row(2001, 1, -99), Row(2001, 2, -99)},
                                                   {Row("Year", "Month", "Precip"), Row(2000, 1, 1), Row(2000, 2, 1), Row(2001, 1, 2.5), Row(2001, 2, 2.5)},
                                                   Sub(Tool) EnterMonthlyPeriods(Tool, "2000", "1", "2000", "2", "2001", "1", "2001", "2"))
                 ' Each month's offset is its 2000 difference, 2 - 1 = 1, so 2001's -99 values
                 ' become 2.5 + 1 = 3.5. Only the adjustment period is written.
                 Assert.Equal({"Estimates", "", Row("Year", "Month", "Precip"), Row(2001, 1, 3.5), Row(2001, 2, 3.5)}, Output)
             End Sub)
    End Sub

    <Fact>
    Public Sub EstimatePrecipitationAveragesTheOffsetOverThePairsWithBothValues()
        OnUi(Sub()
                 ' January reads 1.0 above the threshold station in 2000 and 2002, and is missing in 2001.
                 Dim Output() As String = Estimate({Row("Year", "Month", "Precip"), Row(2000, 1, 2), Row(2001, 1, -99), Row(2002, 1, 2), Row(2003, 1, -99)},
                                                   {Row("Year", "Month", "Precip"), Row(2000, 1, 1), Row(2001, 1, 1), Row(2002, 1, 1), Row(2003, 1, 2.5)},
                                                   Sub(Tool) EnterMonthlyPeriods(Tool, "2000", "1", "2002", "1", "2003", "1", "2003", "1"))
                 ' 2000 and 2002 each give 2 - 1 = 1, and 2001 has -99 and is left out. So the
                 ' mean offset is 1, and 2003 becomes 2.5 + 1 = 3.5.
                 Assert.Equal(Row(2003, 1, 3.5), Output.Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub EstimatePrecipitationStopsAtAOneYearAdjustmentPeriod()
        OnUi(Sub()
                 Dim AllRows As New List(Of String) From {Row("Year", "Precip")}
                 Dim ThresholdRows As New List(Of String) From {Row("Year", "Precip")}
                 For Year As Integer = 1990 To 1997
                     ' Through 1993 the values alternate 30, 31, 30, 31, and from 1994 on they are
                     ' 31. The threshold station reads 30 throughout.
                     AllRows.Add(Row(Year, If(Year < 1994, 30 + Year Mod 2, 31)))
                     ThresholdRows.Add(Row(Year, 30))
                 Next
                 Dim Output() As String = Estimate(AllRows.ToArray(), ThresholdRows.ToArray(),
                                                   Sub(Tool)
                                                       ' The files hold only Year and Precip, so only the
                                                       ' year entries are filled.
                                                       Tool.InputFormat2.Checked = True
                                                       Tool.DerStartYearEntry.Text = "1990"
                                                       Tool.DerEndYearEntry.Text = "1993"
                                                       Tool.AdjStartYearEntry.Text = "1995"
                                                       Tool.AdjEndYearEntry.Text = "1995"
                                                   End Sub)
                 ' The derivation offsets 0, 1, 0, 1 average 0.5, so 1995 becomes 30 + 0.5 = 30.5
                 ' even though it read 31. 1996 and 1997 follow unchanged, and rows before 1995
                 ' are not written.
                 Assert.Equal({"Estimates", "", Row("Year", "Precip"), Row(1995, 30.5), Row(1996, 31), Row(1997, 31)}, Output)
             End Sub)
    End Sub

    <Fact>
    Public Sub ConvertPrecipitationUnitsTurnsInchesIntoMillimetres()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Month", "Precip"), Row(2000, 1, 1.5), Row(2000, 2, -99))
                 Dim Tool As PrecipUnits = Open(Of PrecipUnits)(MainParent.ConvertPrecipitationUnitsToolStripMenuItem)
                 SetMember(Tool, "PrecipUnits_Input", Input)
                 SetMember(Tool, "PrecipUnits_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumn.Text = "3"
                 Tool.Outputmm.Checked = True
                 Tool.HeaderInfo.Text = "Millimetres"
                 RunTool(Tool)
                 ' 1.5 inches × 25.4 mm per inch = 38.1, and the -99 missing value passes through
                 ' unconverted.
                 Assert.Equal({"Millimetres", "", Row("Year", "Month", "Precip"), Row(2000, 1, 38.1), Row(2000, 2, -99)}, File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

    ' Runs Screen Precipitation Data over 1/1/2000 to 1/3/2000 of daily amounts and returns the window.
    Private Shared Function ScreenPrecipitation(ByRef Output As String) As ScreenPrecip
        ' The fourth day, 0.02 on 1/4, lies outside the range entered below.
        Dim Input As String = DataFile(Row("Year", "Month", "Day", "Precip"), Row(2000, 1, 1, 0.01), Row(2000, 1, 2, 0.05), Row(2000, 1, 3, 0.01), Row(2000, 1, 4, 0.02))
        ' Output is ByRef, so the caller gets the output path along with the window.
        Output = OutputBeside(Input)
        Dim Tool As ScreenPrecip = Open(Of ScreenPrecip)(MainParent.ScreenPrecipitationDataToolStripMenuItem)
        SetMember(Tool, "ScreenPrecip_HistoricalInput", Input)
        ' The output path is assigned by name, not through SetMember.
        ScreenPrecip_Output = Output
        Tool.HistDataRowStart.Text = "1"
        Tool.PrecipColumnEntry.Text = "4"
        Dim Entries() As TextBox = {Tool.StartYearEntry, Tool.StartMonthEntry, Tool.StartDayEntry, Tool.EndYearEntry, Tool.EndMonthEntry, Tool.EndDayEntry}
        Dim Values() As String = {"2000", "1", "1", "2000", "1", "3"}
        For i As Integer = 0 To Entries.Length - 1
            Entries(i).Text = Values(i)
        Next
        Tool.HeaderInfo.Text = "Screened"
        RunTool(Tool)
        Return Tool
    End Function

    <Fact>
    Public Sub ScreenPrecipitationCountsTheAmountsInTheDateRange()
        OnUi(Sub()
                 Dim Output As String = Nothing
                 Dim Tool As ScreenPrecip = ScreenPrecipitation(Output)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Dim Lines() As String = File.ReadAllLines(Output)
                 Assert.Equal(Row("Month", "Amount", "Days"), Lines(2))
                 ' Amounts are listed in hundredths: 1 is 0.01, seen on 1/1 and 1/3, and 5 is
                 ' 0.05, seen on 1/2.
                 Assert.Contains(Row("All", 1, 2), Lines)
                 ' 0.02 occurs only on 1/4, outside the range, so its count is 0.
                 Assert.Contains(Row("All", 2, 0), Lines)
                 Assert.Contains(Row("All", 5, 1), Lines)
                 ' All in-range days fall in January, so the January row matches the overall one
                 ' for 0.01.
                 Assert.Contains(Row("Jan", 1, 2), Lines)
                 ' The run also opens one ScreenPrecipFig window.
                 Assert.Single(MainParent.MdiChildren.OfType(Of ScreenPrecipFig)())
             End Sub)
    End Sub

    <Fact>
    Public Sub FigureWindowsSaveAsPngAndCopyAsBitmap()
        OnUi(Sub()
                 Dim Output As String = Nothing
                 ScreenPrecipitation(Output)
                 Dim Figure As ScreenPrecipFig = MainParent.MdiChildren.OfType(Of ScreenPrecipFig)().Single()
                 ' SaveAs holds the path that the test then reads the saved chart from.
                 SaveAs = OutputBeside(Output, "histogram.png")
                 Figure.SaveChart.PerformClick()
                 Using Saved As Image = Image.FromFile(SaveAs)
                     ' The saved file must be PNG in format, not only in name.
                     Assert.Equal(Imaging.ImageFormat.Png, Saved.RawFormat)
                     Assert.Equal(2307, Saved.Width)
                 End Using

                 ' Clearing first means only the Copy button can have put the image there.
                 Clipboard.Clear()
                 Figure.CopyBitmap.PerformClick()
                 Assert.True(Clipboard.ContainsImage())
             End Sub)
    End Sub

    <Fact>
    Public Sub PrecipitationTotalsSumTheDaysAboveTheAmountAndFlagMissingOnes()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Precip"), Row(2000, 1, 1, 0.5), Row(2000, 1, 2, 0), Row(2000, 1, 3, -99), Row(2000, 1, 4, 1.25), Row(2000, 2, 1, 1))
                 Dim Tool As PrecipTotals = Open(Of PrecipTotals)(MainParent.ComputePrecipitationTotalsToolStripMenuItem)
                 SetMember(Tool, "PrecipTotals_Input", Input)
                 SetMember(Tool, "PrecipTotals_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.PrecipColumn.Text = "4"
                 Tool.CheckJan.Checked = True
                 ' Only amounts above 0 count: 0.5 and 1.25 sum to 1.75 over 2 days. The 0 on 1/2
                 ' is not counted, the -99 on 1/3 adds 1 flag, and 2/1 falls outside the checked
                 ' January.
                 Tool.PrecipCount.Text = "0"
                 Tool.HeaderInfo.Text = "Totals"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Assert.Equal({"Totals", "", Row("Year", "Month", "Amounts", "Days", "Flags"), Row(2000, 1, 1.75, 2, 1)}, File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

    <Fact>
    Public Sub PrecipitationTotalsLabelAnUnfinishedMonthlyRangeByItsEndYear()
        OnUi(Sub()
                 Dim Lines As New List(Of String) From {Row("Year", "Month", "Precip")}
                 For Month As Integer = 10 To 23
                     ' Month runs 10 to 23, mapped to October 2000 through November 2001; for
                     ' example, 13 gives (12 \ 12) = 1, so year 2001, and 12 Mod 12 + 1 = 1, so
                     ' January.
                     Lines.Add(Row(2000 + (Month - 1) \ 12, (Month - 1) Mod 12 + 1, 1))
                 Next
                 Dim Input As String = DataFile(Lines.ToArray())
                 Dim Tool As PrecipTotals = Open(Of PrecipTotals)(MainParent.ComputePrecipitationTotalsToolStripMenuItem)
                 SetMember(Tool, "PrecipTotals_Input", Input)
                 SetMember(Tool, "PrecipTotals_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.PrecipColumn.Text = "3"
                 Tool.MonthlyPrecipButton.Checked = True
                 Tool.ComputeRange.Checked = True
                 ' The start index lies past the end index, so the range wraps over the new year.
                 Tool.StartMonth.SelectedIndex = 10
                 Tool.EndMonth.SelectedIndex = 3
                 Tool.PrecipCount.Text = "0"
                 Tool.HeaderInfo.Text = "Totals"
                 ' Every month reads 1, so an amount is the count of months present and Flags
                 ' counts the months missing. April to September 2001 lie outside the range.
                 RunTool(Tool)
                 ' October 2000 to March 2001, then October and November 2001 with December to March missing.
                 Assert.Equal({Row("Year", "Amounts", "Flags"), Row(2001, 6, 0), Row(2002, 2, 4)}, File.ReadAllLines(OutputBeside(Input)).Skip(2))
             End Sub)
    End Sub

End Class
