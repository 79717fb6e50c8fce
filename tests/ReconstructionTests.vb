Imports System.IO

''' <summary>
''' Drives the Reconstruct Temperature and Reconstruct Precipitation tools through their run steps
''' on a built three-year January series. It checks the status labels, residual counts, fitted
''' models and the written reconstruction file.
''' </summary>
Public Class ReconstructionTests

    ' Januaries 2000 to 2002: the dependent station D follows 1 + 2 X1 with a little noise, X2 is X1 - 3,
    ' and the screening station S reads X1 + 1. D is far off on 1/4/2000, missing on 1/5/2001 and
    ' 1/7/2002 (where X1 is missing too) and on 1/9/2002 with both others.
    Private Shared Function Stations(ByRef Screening As String) As String
        Dim Lines As New List(Of String) From {Row("Year", "Month", "Day", "D", "X1", "X2")}
        Dim ScreeningLines As New List(Of String) From {Row("Year", "Month", "Day", "S")}
        Dim Count As Integer = 0
        For Year As Integer = 2000 To 2002
            For Day As Integer = 1 To 10
                ' X1 grows by one a day and by three a year. So 1/5/2001 has X1 = 10 + 5 + 3 = 18
                ' and 1/7/2002 has 23, the values the reconstruction asserts build on.
                Dim X1 As Double = 10 + Day + 3 * (Year - 2000)
                ' Count runs across all thirty rows, so the noise cycles -0.1, 0, +0.1. On
                ' 1/4/2000 Count is 3, giving D = 1 + 2 * 14 - 0.1 = 28.9 before the +10 below
                ' makes it 38.9.
                Dim D As Double = 1 + 2 * X1 + 0.1 * ((Count Mod 3) - 1)
                If Year = 2000 And Day = 4 Then D += 10
                ' X2 is taken before X1 is blanked below, so 1/7/2002 keeps X2 = 20 while X1 reads
                ' -99.
                Dim X2 As Double = X1 - 3
                If Year = 2001 And Day = 5 Then D = -99
                If Year = 2002 And Day = 7 Then D = -99 : X1 = -99
                If Year = 2002 And Day = 9 Then D = -99 : X1 = -99 : X2 = -99
                Lines.Add(Row(Year, 1, Day, D, X1, X2))
                ' S comes from the formula rather than from X1. It therefore stays present on the
                ' rows where X1 is -99 and never carries D's outlier.
                ScreeningLines.Add(Row(Year, 1, Day, 10 + Day + 3 * (Year - 2000) + 1))
                Count += 1
            Next
        Next
        ' The screening file goes back through the ByRef argument and the dependent file as the
        ' result, so Prepare gets both paths from one call.
        Screening = DataFile(ScreeningLines.ToArray())
        Return DataFile(Lines.ToArray())
    End Function

    ''' <summary>
    ''' Builds both input files, places the output beside them, opens the tool from its menu item
    ''' and fills its file members and text boxes, so each test starts from a tool ready to run. The
    ''' constraint accepts ReconstructPrecip, which the language allows only if it derives from
    ''' ReconstructTemp. StationCount goes straight into the station box, so a wrong count can be
    ''' tested.
    ''' </summary>
    Private Shared Function Prepare(Of T As ReconstructTemp)(ByVal Item As ToolStripMenuItem, ByVal StationCount As Integer, ByRef Output As String) As T
        Dim Screening As String = Nothing
        Dim Input As String = Stations(Screening)
        Output = OutputBeside(Input)
        Dim Tool As T = Open(Of T)(Item)
        SetMember(Tool, "ReconstructTemp_ReconstructionInput", Input)
        SetMember(Tool, "ReconstructTemp_ScreeningInput", Screening)
        SetMember(Tool, "ReconstructTemp_Output", Output)
        Tool.ReconstructionDataRowStart.Text = "1"
        ' Three matches D, X1 and X2 in the file. The precipitation test passes 2, and the heading
        ' test passes 4 to provoke the header error.
        Tool.ReconstructionStations.Text = CStr(StationCount)
        Tool.ScreeningDataRowStart.Text = "1"
        Tool.ScreeningStations.Text = "1"
        ' This text becomes the first line of the output, as the whole-cycle test checks.
        Tool.HeaderInfo.Text = "Reconstructed"
        Return Tool
    End Function

    ' The final models file's B0 and B1 for January of the given independent station.
    Private Shared Function JanuaryModel(ByVal Output As String, ByVal Station As String) As Double()
        ' Single demands exactly one January line for D against the station, so a missing or
        ' repeated model line fails the test here. The fields are split on tabs.
        Dim Line As String = File.ReadAllLines(OutputBeside(Output, "output Final Models.txt")).Single(Function(L) L.StartsWith(Row("D", Station, 1)))
        Dim Fields() As String = Line.Split(ControlChars.Tab)
        Return {CDbl(Fields(5)), CDbl(Fields(6))}
    End Function

    <Fact>
    Public Sub ReconstructTemperatureGoesThroughTheWholeCycle()
        OnUi(Sub()
                 Dim Output As String = Nothing
                 Dim Tool As ReconstructTemp = Prepare(Of ReconstructTemp)(MainParent.ReconstructTemperatureToolStripMenuItem, 3, Output)
                 RunTool(Tool)
                 Assert.Equal("Status:  Modeling Cycle Completed Successfully", Tool.Status_Label.Text)
                 Assert.Equal("Independent Station:  X1", Tool.IndependentStation_Label.Text)
                 Assert.Contains("Backward Verification", Tool.RegressionResults.Text)
                 Dim Listed As Integer = Tool.ResidualsList.Items.Count
                 Assert.Equal(14, Listed)

                 Tool.ViewPlots.PerformClick()
                 Pump()
                 Assert.Single(MainParent.MdiChildren.OfType(Of ReconstructTempFig)())
                 MainParent.MdiChildren.OfType(Of ReconstructTempFig)().Single().Close()

                 Tool.Activate()
                 ' Checking the first residual and running again must drop exactly that one entry
                 ' from the list.
                 Tool.ResidualsList.SetItemChecked(0, True)
                 RunTool(Tool)
                 Assert.Equal(Listed - 1, Tool.ResidualsList.Items.Count)

                 ' Screening drops the far-off 1/4/2000, which S does not back.
                 Tool.RemoveOutliers.Checked = True
                 RunTool(Tool)
                 Tool.Run2.Checked = True
                 RunTool(Tool)
                 Assert.StartsWith("Final Models:  X1 > D", Tool.RegressionResults.Text)
                 Assert.Equal(25, Tool.ResidualsList.Items.Count)

                 Tool.Run3.Checked = True
                 RunTool(Tool)
                 Assert.Equal("Independent Station:  X2", Tool.IndependentStation_Label.Text)
                 ' Only after stepping back to the second step and choosing the third again does
                 ' the button read Finish Run, and that run writes the reconstruction.
                 Tool.Run2.Checked = True
                 RunTool(Tool)
                 Tool.Run3.Checked = True
                 Assert.Equal("Finish Run", Tool.Run.Text)
                 RunTool(Tool)
                 Assert.Equal("Status:  Reconstruction Completed Successfully", Tool.Status_Label.Text)

                 Dim Series() As String = File.ReadAllLines(Output)
                 Assert.Equal({"Reconstructed", "", Row("Year", "Month", "Day", "D", "Source")}, Series.Take(3))
                 ' The file holds the heading, a blank line and the column line, then one row per
                 ' date: 3 + 30 = 33 lines. Data row k therefore sits at Series(3 + k).
                 Assert.Equal(33, Series.Length)
                 Dim First() As Double = JanuaryModel(Output, "X1")
                 Dim Second() As Double = JanuaryModel(Output, "X2")
                 ' The fitted January model for X1 must come close to the generating rule D = 1 +
                 ' 2 X1, which the screened-out outlier would otherwise pull away.
                 Assert.InRange(First(1), 1.95, 2.05)
                 Assert.InRange(First(0), 0.5, 1.5)
                 ' Row 14 is 1/5/2001, where D is missing and X1 = 18. D is filled from the X1
                 ' model, rounded to two places, with X1 as its source.
                 Assert.Equal(Row(2001, 1, 5, Math.Round(First(0) + First(1) * 18, 2), "X1"), Series(3 + 14))
                 ' Row 26 is 1/7/2002, where X1 is missing too, so the value comes from the X2
                 ' model at X2 = 20.
                 Assert.Equal(Row(2002, 1, 7, Math.Round(Second(0) + Second(1) * 20, 2), "X2"), Series(3 + 26))
                 ' Row 28, 1/9/2002, has no station to draw on and stays -99 with -99 as its
                 ' source.
                 Assert.Equal(Row(2002, 1, 9, -99, -99), Series(3 + 28))
                 ' The screened outlier keeps its measured 38.9 with D as its source, so screening
                 ' only kept it out of the fit.
                 Assert.Equal(Row(2000, 1, 4, 38.9, "D"), Series(3 + 3))
             End Sub)
    End Sub

    <Fact>
    Public Sub ReconstructPrecipitationFillsTheDependentStationFromOneOther()
        OnUi(Sub()
                 Dim Output As String = Nothing
                 Dim Tool As ReconstructPrecip = Prepare(Of ReconstructPrecip)(MainParent.ReconstructPrecipitationToolStripMenuItem, 2, Output)
                 Assert.Equal("Reconstruct Precipitation", Tool.Text)
                 RunTool(Tool)
                 Tool.Run2.Checked = True
                 RunTool(Tool)
                 Tool.Run3.Checked = True
                 RunTool(Tool)
                 Assert.Equal("Status:  Reconstruction Completed Successfully", Tool.Status_Label.Text)
                 Dim First() As Double = JanuaryModel(Output, "X1")
                 Assert.Equal(Row(2001, 1, 5, Math.Round(First(0) + First(1) * 18, 2), "X1"), File.ReadAllLines(Output)(3 + 14))
             End Sub)
    End Sub

    <Fact>
    Public Sub ReconstructTemperatureReportsAShortHeadingAndCanStartAgain()
        OnUi(Sub()
                 Dim Output As String = Nothing
                 Dim Tool As ReconstructTemp = Prepare(Of ReconstructTemp)(MainParent.ReconstructTemperatureToolStripMenuItem, 4, Output)
                 RunTool(Tool)
                 ' Four stations against a three-station file fails at the header with this single
                 ' message and a failed status.
                 Assert.Equal({"Error reading the reconstruction data file near the header.  Make sure the row where the data start and the number of stations are correct."}, Messages)
                 Assert.Equal("Status:  Run Failed", Tool.Status_Label.Text)
                 ' Correcting the count on the same open tool lets the next run complete, so a
                 ' failed run leaves the tool usable.
                 Tool.ReconstructionStations.Text = "3"
                 RunTool(Tool)
                 Assert.Equal("Status:  Modeling Cycle Completed Successfully", Tool.Status_Label.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingReconstructPrecipitationKeepsReconstructTemperatureSingle()
        OnUi(Sub()
                 ' Opening and closing Reconstruct Precipitation between two clicks on the
                 ' temperature item must leave a single MDI child.
                 MainParent.ReconstructTemperatureToolStripMenuItem.PerformClick()
                 Open(Of ReconstructPrecip)(MainParent.ReconstructPrecipitationToolStripMenuItem).Close()
                 MainParent.ReconstructTemperatureToolStripMenuItem.PerformClick()
                 Pump()
                 Assert.Single(MainParent.MdiChildren)
             End Sub)
    End Sub

End Class
