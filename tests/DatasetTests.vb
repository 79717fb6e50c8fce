Imports System.IO

''' <summary>
''' Checks the data-preparation and extraction tools end to end. Each test writes a small
''' tab-separated input with DataFile and Row, then opens the tool through its main-menu item. It
''' stores the input and output paths in the form's private fields with SetMember, fills the
''' controls, runs the worker with RunTool and compares the status text or the output file's lines.
''' Every body runs through OnUi, so it executes on the harness's single window thread after earlier
''' tool windows are closed. Extract wraps that sequence for the extraction tools, and Fixed builds
''' their fixed-width input lines.
''' </summary>
Public Class DatasetTests

    <Fact>
    Public Sub DataEntryReportsGapsAndDuplicatedDays()
        OnUi(Sub()
                 ' Days 1, 2, 3 and 5 of January: the 4th is absent, and the 2nd and 3rd are
                 ' consecutive rows with the same Temp of 6.
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Temp"), Row(2000, 1, 1, 5), Row(2000, 1, 2, 6), Row(2000, 1, 3, 6), Row(2000, 1, 5, 7))
                 Dim Tool As DataEntry = Open(Of DataEntry)(MainParent.DataEntryAndGapToolStripMenuItem)
                 SetMember(Tool, "DataEntry_DataInput", Input)
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumnsEntry.Text = "1"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Assert.Equal("Missing Days Detected = 1", Tool.MissingDays_Label.Text)
                 ' The expected texts use CStr on date literals, so they follow the machine's
                 ' current date format; the gap is shown as the last date before it and the first
                 ' date after it.
                 Assert.Equal(CStr(#1/3/2000#) & " > " & CStr(#1/5/2000#), Tool.MissingDaysDetailsDisplay.Text)
                 Assert.Equal("Duplicate Entries Detected = 1", Tool.DuplicateEntry_Label.Text)
                 ' The one duplicate reported is the 2nd and 3rd, the rows whose values repeat,
                 ' even though their dates differ.
                 Assert.Equal(CStr(#1/2/2000#) & " - " & CStr(#1/3/2000#), Tool.DuplicateEntryDetailsDisplay.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddMissingDatesFillsTheGapWithMissingRows()
        OnUi(Sub()
                 ' Only the 2nd and 5th of February are present, so the 1st, 3rd and 4th have to
                 ' be supplied.
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Precip"), Row(2000, 2, 2, 0.1), Row(2000, 2, 5, 0.2))
                 Dim Tool As AddMissingDates = Open(Of AddMissingDates)(MainParent.AddMissingDatesToolStripMenuItem)
                 SetMember(Tool, "AddMissingDates_DataInput", Input)
                 SetMember(Tool, "AddMissingDates_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.Format7.Checked = True
                 ' The header text becomes the output's first line, followed by an empty line and
                 ' then the input's heading.
                 Tool.HeaderInfo.Text = "Complete"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 ' Filling starts at the first of the month, before the earliest data row, and
                 ' each supplied day carries -99 while the real rows keep 0.1 and 0.2.
                 Assert.Equal({"Complete", "", Row("Year", "Month", "Day", "Precip"), Row(2000, 2, 1, -99), Row(2000, 2, 2, 0.1), Row(2000, 2, 3, -99), Row(2000, 2, 4, -99), Row(2000, 2, 5, 0.2)},
                              File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

    <Fact>
    Public Sub AddMissingDatesCopiesARepeatedDateWithoutFilling()
        OnUi(Sub()
                 ' February 2nd appears twice with different values, and the 3rd follows directly,
                 ' so there is no gap.
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Precip"), Row(2000, 2, 1, 0.1), Row(2000, 2, 2, 0.2), Row(2000, 2, 2, 0.3), Row(2000, 2, 3, 0.4))
                 Dim Tool As AddMissingDates = Open(Of AddMissingDates)(MainParent.AddMissingDatesToolStripMenuItem)
                 SetMember(Tool, "AddMissingDates_DataInput", Input)
                 SetMember(Tool, "AddMissingDates_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.Format7.Checked = True
                 Tool.HeaderInfo.Text = "Complete"
                 RunTool(Tool)
                 ' Skip(3) passes over the header, the empty line and the heading; the four data
                 ' rows, the repeated date included, must come out unchanged with no -99 rows
                 ' added.
                 Assert.Equal({Row(2000, 2, 1, 0.1), Row(2000, 2, 2, 0.2), Row(2000, 2, 2, 0.3), Row(2000, 2, 3, 0.4)}, File.ReadAllLines(OutputBeside(Input)).Skip(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub TransformMonthlyDataPutsEachMonthOnItsOwnLine()
        OnUi(Sub()
                 ' One wide row: the year followed by twelve monthly values, December's being -99.
                 Dim Input As String = DataFile(Row("Year", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"),
                                                Row(1950, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, -99))
                 Dim Tool As TransformMonth = Open(Of TransformMonth)(MainParent.TransformMonthlyPrecipDataToolStripMenuItem)
                 SetMember(Tool, "TransformMonth_Input", Input)
                 SetMember(Tool, "TransformMonth_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.HeaderInfo.Text = "Monthly"
                 RunTool(Tool)
                 Dim Output() As String = File.ReadAllLines(OutputBeside(Input))
                 ' Fifteen lines: the header, an empty line, the new three-column heading and one
                 ' line per month.
                 Assert.Equal(15, Output.Length)
                 Assert.Equal(Row("Year", "Month", "Data"), Output(2))
                 Assert.Equal(Row(1950, 1, 1), Output(3))
                 Assert.Equal(Row(1950, 12, -99), Output(14))
             End Sub)
    End Sub

    ' Values in fixed-width fields: each right-aligned in Width characters and followed by Gap flag characters.
    Private Shared Function Fixed(ByVal Start As String, ByVal Width As Integer, ByVal Gap As Integer, ByVal ParamArray Values() As Integer) As String
        ' With Width 5 and Gap 3 each value takes eight characters: 250 becomes two spaces, 250
        ' and three blanks, while -9999 fills all five width characters.
        Return Start & String.Concat(Values.Select(Function(Value) CStr(Value).PadLeft(Width) & New String(" "c, Gap)))
    End Function

    ''' <summary>
    ''' The tool's path fields are found by the type name plus _Input and _Output, for example
    ''' ExtractIGRA_Input, so each extraction form must follow that naming.
    ''' </summary>
    Private Shared Function Extract(Of T As Form)(ByVal Item As ToolStripMenuItem, ByVal Setup As Action(Of T), ByVal ParamArray Lines() As String) As String()
        Dim Input As String = DataFile(Lines)
        Dim Tool As T = Open(Of T)(Item)
        Dim Name As String = GetType(T).Name
        SetMember(Tool, Name & "_Input", Input)
        SetMember(Tool, Name & "_Output", OutputBeside(Input))
        ' T is only known as a Form, so its controls are reached by name through GetMember and
        ' then cast.
        CType(GetMember(Tool, "DataRowStart"), TextBox).Text = "1"
        CType(GetMember(Tool, "HeaderInfo"), TextBox).Text = "Extracted"
        ' Setup runs after the defaults, so a test can change them or add settings such as the
        ' station number before the run.
        Setup(Tool)
        RunTool(Tool)
        ' Checking the status first makes a failed run fail here, not later as an unexpected
        ' output file.
        Assert.Equal("Status:  Run Completed Successfully", CType(GetMember(Tool, "Status_Label"), Label).Text)
        Return File.ReadAllLines(OutputBeside(Input))
    End Function

    <Fact>
    Public Sub ExtractGhcnDailyLaysOutEachDayOfTheMonth()
        OnUi(Sub()
                 ' Days(30) has 31 elements, one per day of January, and the Select index is
                 ' zero-based, so Day 0 is the 1st and Day 1 the 2nd.
                 Dim Days(30) As Integer
                 Dim TMax() As Integer = Days.Select(Function(V, Day) If(Day = 1, -9999, 250)).ToArray()
                 Dim TMin() As Integer = Days.Select(Function(V, Day) 100).ToArray()
                 Dim Prcp() As Integer = Days.Select(Function(V, Day) If(Day = 0, 25, 0)).ToArray()
                 ' Each record's prefix carries 2000 and 01, matching the year and month of the
                 ' output rows, then the element name; no SNOW or SNWD records are given.
                 Dim Output() As String = Extract(Of ExtractGHCNDaily)(MainParent.ExtractGHCNDailyStationDataToolStripMenuItem, Sub(Tool)
                                                                                                                                 End Sub,
                                                                    Fixed("USC00000001200001TMAX", 5, 3, TMax), Fixed("USC00000001200001TMIN", 5, 3, TMin), Fixed("USC00000001200001PRCP", 5, 3, Prcp))
                 Assert.Equal(Row("Year", "Month", "Day", "Min", "Max", "Precip", "Snow", "SnowDepth"), Output(2))
                 ' 34 lines: three header lines and one per day of January.
                 Assert.Equal(34, Output.Length)
                 ' Temperatures and precipitation come out divided by ten (250 to 25, 100 to 10,
                 ' 25 to 2.5), and the elements without a record give -99, as does the -9999 TMAX
                 ' on the 2nd.
                 Assert.Equal(Row(2000, 1, 1, 10, 25, 2.5, -99, -99), Output(3))
                 Assert.Equal(Row(2000, 1, 2, 10, -99, 0, -99, -99), Output(4))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExtractGhcnDailyTakesSnowInWholeMillimetres()
        OnUi(Sub()
                 Dim Days(30) As Integer
                 ' Snowfall 30 and depth 120 on the 1st, -9999 on every other day.
                 Dim Snow() As Integer = Days.Select(Function(V, Day) If(Day = 0, 30, -9999)).ToArray()
                 Dim Depth() As Integer = Days.Select(Function(V, Day) If(Day = 0, 120, -9999)).ToArray()
                 Dim Output() As String = Extract(Of ExtractGHCNDaily)(MainParent.ExtractGHCNDailyStationDataToolStripMenuItem, Sub(Tool)
                                                                                                                                 End Sub,
                                                                    Fixed("USC00000001200001SNOW", 5, 3, Snow), Fixed("USC00000001200001SNWD", 5, 3, Depth))
                 ' Both snow values come out undivided, 30 and 120, while the absent TMIN, TMAX
                 ' and PRCP give -99.
                 Assert.Equal(Row(2000, 1, 1, -99, -99, -99, 30, 120), Output(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExtractGhcnMonthlyTakesTheChosenStationOnly()
        OnUi(Sub()
                 ' Hundredths per month with February missing; the second record has the values
                 ' reversed under another station, so picking it would show 12 for January.
                 Dim Months() As Integer = {150, -9999, 300, 400, 500, 600, 700, 800, 900, 1000, 1100, 1200}
                 Dim Output() As String = Extract(Of ExtractGHCNMonthly)(MainParent.ExtractGHCNMonthlyStationDataToolStripMenuItem, Sub(Tool) Tool.StationNumber.Text = "42500011084",
                                                                      Fixed("425000110842000TAVG", 5, 3, Months), Fixed("425000999992000TAVG", 5, 3, Months.Reverse().ToArray()))
                 Assert.Equal(15, Output.Length)
                 Assert.Equal(Row("Year", "Month", "Temp"), Output(2))
                 ' 150 gives 1.5, -9999 gives -99 and 1200 gives 12.
                 Assert.Equal(Row(2000, 1, 1.5), Output(3))
                 Assert.Equal(Row(2000, 2, -99), Output(4))
                 Assert.Equal(Row(2000, 12, 12), Output(14))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExtractUshcnMonthlyLaysOutTheMonthsOfEachYear()
        OnUi(Sub()
                 ' The year follows the station after a space, then twelve values in
                 ' nine-character fields from Width 5 and Gap 4.
                 Dim Output() As String = Extract(Of ExtractUSHCNMonthly)(MainParent.ExtractUSHCNMonthlyStationDataToolStripMenuItem, Sub(Tool)
                                                                                                                                       End Sub,
                                                                       Fixed("USH00011084 2000 ", 5, 4, 150, -9999, 300, 400, 500, 600, 700, 800, 900, 1000, 1100, 1230))
                 Assert.Equal(15, Output.Length)
                 Assert.Equal(Row("Year", "Month", "Temp"), Output(2))
                 Assert.Equal(Row(2000, 1, 1.5), Output(3))
                 Assert.Equal(Row(2000, 2, -99), Output(4))
                 ' 1230 in hundredths becomes 12.3.
                 Assert.Equal(Row(2000, 12, 12.3), Output(14))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExtractUshcnMonthlyGivesDegreesAfterMillimetresWereChosenForPrecipitation()
        OnUi(Sub()
                 ' Choosing precipitation input and Output3, then switching back to temperature
                 ' input, must leave temperatures read as hundredths, so 150 still gives 1.5.
                 Dim Output() As String = Extract(Of ExtractUSHCNMonthly)(MainParent.ExtractUSHCNMonthlyStationDataToolStripMenuItem, Sub(Tool)
                                                                                                                                       Tool.PrecipInput.Checked = True
                                                                                                                                       Tool.Output3.Checked = True
                                                                                                                                       Tool.TempInput.Checked = True
                                                                                                                                   End Sub,
                                                                       Fixed("USH00011084 2000 ", 5, 4, 150, -9999, 300, 400, 500, 600, 700, 800, 900, 1000, 1100, 1230))
                 Assert.Equal(Row(2000, 1, 1.5), Output(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExtractIgraTakesTheSoundingsOfTheChosenHour()
        OnUi(Sub()
                 ' Header lines: "#", station, date and hour, then six-character fields, CAPE at 132.
                 Dim Sounding = Function(Hour As Integer, Cape As Integer) As String
                                    Dim Line As Char() = ("#12345" & "2000" & "01" & "15" & Hour.ToString("00")).PadRight(144).ToCharArray()
                                    ' Every listed six-character field holds -99999, so the CAPE
                                    ' field at 132 is the only value set.
                                    For Each Field As Integer In {24, 66, 78, 90, 108, 114, 120, 126, 138}
                                        Array.Copy("-99999".ToCharArray(), 0, Line, Field, 6)
                                    Next
                                    Array.Copy(Cape.ToString().PadLeft(6).ToCharArray(), 0, Line, 132, 6)
                                    Return New String(Line)
                                End Function
                 ' Soundings at hours 0, 12 and 23 with a non-header line between them; only
                 ' ExtractCAPE is changed, so the hour settings stay at the form's defaults.
                 Dim Output() As String = Extract(Of ExtractIGRA)(MainParent.ExtractIGRADataToolStripMenuItem, Sub(Tool) Tool.ExtractCAPE.Checked = True,
                                                                Sounding(0, 1250), "   level line", Sounding(12, 800), Sounding(23, -99999))
                 ' Only the hour 0 and hour 23 soundings appear, the -99999 CAPE turned into -99;
                 ' the level line and the hour-12 sounding produce no row.
                 Assert.Equal({"Extracted", "", Row("Year", "Month", "Day", "Hour", "CAPE"), Row(2000, 1, 15, 0, 1250), Row(2000, 1, 15, 23, -99)}, Output)
             End Sub)
    End Sub

End Class
