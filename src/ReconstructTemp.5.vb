Imports System.IO

Partial Public Class ReconstructTemp
    Inherits System.Windows.Forms.Form

    Private Shared ReadOnly ReconstructTemp_MonthNames() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}

    ''' <summary>
    ''' Runs on the BackgroundWorker thread and touches no control. The job number set by Run_Click
    ''' picks the step: 0 reads both files and models the dependent station (column 1 of the
    ''' reconstruction file) on independent station 1, 4 drops the ticked residuals, 3 screens the
    ''' outliers against the screening stations, 6 derives the final models, and 1 fills the
    ''' dependent station's missing days from the current independent station and moves on to the
    ''' next one, or writes the reconstruction after the last. Each model is a straight line
    ''' Y = B0 + B1 X per calendar month, where Y is the dependent and X the independent station.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Try
            Select Case ReconstructTemp_JobNumber
                Case 0
                    '---- Companion files sit beside the output, e.g. out.txt gives "out Test Models.txt" ----
                    Dim Extension As String = Path.GetExtension(ReconstructTemp_Output)
                    Dim Stem As String = ReconstructTemp_Output.Substring(0, ReconstructTemp_Output.Length - Extension.Length)
                    ReconstructTemp_ResidualsSet1 = Stem & " Residuals Set 1" & Extension
                    ReconstructTemp_ResidualsSet2 = Stem & " Residuals Set 2" & Extension
                    ReconstructTemp_OutputTestModels = Stem & " Test Models" & Extension
                    ReconstructTemp_OutputFinalModels = Stem & " Final Models" & Extension
                    ReconstructTemp_HeaderTestModels = ReconstructTemp_Header & " Test Models"
                    ReconstructTemp_HeaderFinalModels = ReconstructTemp_Header & " Final Models"

                    If Not ReadStationFile("reconstruction", ReconstructTemp_ReconstructionInput, ReconstructTemp_ReconstructionRowStart, ReconstructTemp_ReconstructionStations, ReconstructTemp_ReconstructionStationNames, ReconstructTemp_ReconstructionStationData, ReconstructTemp_ReconstructionStationDataCount) Then Exit Sub
                    BackgroundRun.ReportProgress(20)
                    Dim ScreeningNames() As String = Nothing
                    If Not ReadStationFile("screening", ReconstructTemp_ScreeningInput, ReconstructTemp_ScreeningRowStart, ReconstructTemp_ScreeningStations, ScreeningNames, ReconstructTemp_ScreeningStationData, ReconstructTemp_ScreeningStationDataCount) Then Exit Sub
                    BackgroundRun.ReportProgress(40)

                    '---- The reconstruction starts as the dependent station's own record ----
                    ReDim ReconstructTemp_FinalReconstruction(4, ReconstructTemp_ReconstructionStationDataCount - 1)
                    For Row As Integer = 0 To ReconstructTemp_ReconstructionStationDataCount - 1
                        For Column As Integer = 0 To 3
                            ReconstructTemp_FinalReconstruction(Column, Row) = CStr(ReconstructTemp_ReconstructionStationData(Column, Row))
                        Next
                        If ReconstructTemp_ReconstructionStationData(3, Row) <> -99 Then
                            ReconstructTemp_FinalReconstruction(4, Row) = ReconstructTemp_ReconstructionStationNames(0)
                        Else
                            ReconstructTemp_FinalReconstruction(4, Row) = "-99"
                        End If
                    Next

                    FileOpen(1, ReconstructTemp_OutputFinalModels, OpenMode.Output)
                    PrintLine(1, ReconstructTemp_HeaderFinalModels)
                    PrintLine(1, "")
                    PrintLine(1, "Dependent" & vbTab & "Independent" & vbTab & "Month" & vbTab & "Model" & vbTab & "N" & vbTab & "B0" & vbTab & "B1" & vbTab & "StdErr")
                    FileClose(1)

                    ReconstructTemp_StationNumber = 1
                    PairStations()
                    If ReconstructTemp_RemoveOutliers = 1 Then ScreenOutliers()
                    CalibrateAndVerify()
                    ReconstructTemp_JobNumber = 5

                Case 4
                    '---- Drop the pairs whose residuals were ticked ----
                    KeepPairs(Function(Pair) Array.IndexOf(ReconstructTemp_RemoveResidualDates, Date.FromOADate(ReconstructTemp_DepIndData(0, Pair))) < 0)
                    CalibrateAndVerify()
                    ReconstructTemp_JobNumber = 5

                Case 3
                    ScreenOutliers()
                    CalibrateAndVerify()
                    ReconstructTemp_JobNumber = 5

                Case 6
                    DeriveFinalModels()

                Case 1
                    FillFromIndependentStation()
                    If ReconstructTemp_StationNumber = ReconstructTemp_ReconstructionStations - 1 Then
                        WriteReconstruction()
                        ReconstructTemp_Exception = 2
                        ReconstructTemp_JobNumber = 0
                        ReconstructTemp_StationNumber = 0
                    Else
                        ReconstructTemp_StationNumber += 1
                        PairStations()
                        If ReconstructTemp_RemoveOutliers = 1 Then ScreenOutliers()
                        CalibrateAndVerify()
                        ReconstructTemp_JobNumber = 5
                    End If
            End Select
        Catch ex As Exception
            MsgBox("Error while reconstructing:  " & ex.Message, MsgBoxStyle.Critical, "ZALVEBEX Tools - Reconstruct Temperature")
            FileClose(1)
            ReconstructTemp_Exception = 1
            ReconstructTemp_JobNumber = 0
            ReconstructTemp_StationNumber = 0
            Exit Sub
        End Try
        BackgroundRun.ReportProgress(100)

    End Sub

    ''' <summary>
    ''' Reads a tab-separated station file: lines before RowStart are skipped, line RowStart holds
    ''' the column headings, and each data line holds Year, Month, Day and one value per station,
    ''' -99 where missing. Data(0 to 2, Row) receive the date and Data(3 + Station, Row) the
    ''' values; Names receives the station headings. On a read error the user is told where, the
    ''' run is marked failed and False is returned.
    ''' </summary>
    Private Function ReadStationFile(ByVal Kind As String, ByVal FilePath As String, ByVal RowStart As Integer, ByVal Stations As Integer, ByRef Names() As String, ByRef Data(,) As Double, ByRef Count As Integer) As Boolean

        Dim Reader As New StreamReader(FilePath)
        Dim Fields() As String
        Dim Year, Month, Day As Integer
        Count = 0
        ReDim Data(2 + Stations, 0)

        Try
            For Skip As Integer = 1 To RowStart - 1
                Reader.ReadLine()
            Next
            Fields = Reader.ReadLine().Split(vbTab)
            ReDim Names(Stations - 1)
            Array.Copy(Fields, 3, Names, 0, Stations)

            Do While Reader.Peek <> -1
                Fields = Reader.ReadLine().Split(vbTab)
                Year = CInt(Fields(0))
                Month = CInt(Fields(1))
                Day = CInt(Fields(2))
                ' The array grows by doubling, so long daily files are not copied row by row.
                If Count > Data.GetUpperBound(1) Then ReDim Preserve Data(2 + Stations, 2 * Count)
                Data(0, Count) = Year
                Data(1, Count) = Month
                Data(2, Count) = Day
                For Station As Integer = 0 To Stations - 1
                    Data(3 + Station, Count) = CDbl(Fields(3 + Station))
                Next
                Count += 1
            Loop
        Catch ex As Exception
            ' Year stays 0 until a data row's year has been read.
            If Year <> 0 Then
                MsgBox("Error reading the " & Kind & " data file at or near the following Year/Month/Day:  " & Year & "/" & Month & "/" & Day & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Reconstruct Temperature")
            Else
                MsgBox("Error reading the " & Kind & " data file near the header.  Make sure the row where the data start and the number of stations are correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Reconstruct Temperature")
            End If
            Reader.Close()
            ReconstructTemp_Exception = 1
            ReconstructTemp_JobNumber = 0
            ReconstructTemp_StationNumber = 0
            Return False
        End Try

        Reader.Close()
        Return True

    End Function

    ''' <summary>
    ''' Collects the days on which both the dependent station and the current independent station
    ''' have values: DepIndData(0, Pair) is the date as an OLE date, (1, Pair) the independent X
    ''' and (2, Pair) the dependent Y.
    ''' </summary>
    Private Sub PairStations()

        Dim Column As Integer = 3 + ReconstructTemp_StationNumber
        ReDim ReconstructTemp_DepIndData(2, Math.Max(ReconstructTemp_ReconstructionStationDataCount - 1, 0))
        ReconstructTemp_DepIndDataCount = 0
        For Row As Integer = 0 To ReconstructTemp_ReconstructionStationDataCount - 1
            If ReconstructTemp_ReconstructionStationData(3, Row) <> -99 And ReconstructTemp_ReconstructionStationData(Column, Row) <> -99 Then
                ReconstructTemp_DepIndData(0, ReconstructTemp_DepIndDataCount) = RowDate(ReconstructTemp_ReconstructionStationData, Row).ToOADate
                ReconstructTemp_DepIndData(1, ReconstructTemp_DepIndDataCount) = ReconstructTemp_ReconstructionStationData(Column, Row)
                ReconstructTemp_DepIndData(2, ReconstructTemp_DepIndDataCount) = ReconstructTemp_ReconstructionStationData(3, Row)
                ReconstructTemp_DepIndDataCount += 1
            End If
        Next
        BackgroundRun.ReportProgress(60)

    End Sub

    Private Shared Function RowDate(ByVal Data(,) As Double, ByVal Row As Integer) As Date
        Return DateSerial(CInt(Data(0, Row)), CInt(Data(1, Row)), CInt(Data(2, Row)))
    End Function

    ''' <summary>The indexes of the pairs that fall in the given calendar month, in date order.</summary>
    Private Function MonthPairs(ByVal Month As Integer) As List(Of Integer)
        Dim Pairs As New List(Of Integer)
        For Pair As Integer = 0 To ReconstructTemp_DepIndDataCount - 1
            If Date.FromOADate(ReconstructTemp_DepIndData(0, Pair)).Month = Month Then Pairs.Add(Pair)
        Next
        Return Pairs
    End Function

    ''' <summary>
    ''' Fits Y = B0 + B1 X by least squares to the given pairs. Returns False when there are fewer
    ''' than three pairs or X does not vary, so no standard error can be had.
    ''' </summary>
    Private Function FitLine(ByVal Pairs As List(Of Integer), ByRef B0 As Double, ByRef B1 As Double, ByRef R2 As Double, ByRef StdErr As Double) As Boolean

        Dim N As Integer = Pairs.Count
        If N < 3 Then Return False
        Dim XMean, YMean, Sxx, Syy, Sxy As Double
        For Each Pair As Integer In Pairs
            XMean += ReconstructTemp_DepIndData(1, Pair) / N
            YMean += ReconstructTemp_DepIndData(2, Pair) / N
        Next
        For Each Pair As Integer In Pairs
            Sxx += (ReconstructTemp_DepIndData(1, Pair) - XMean) ^ 2
            Syy += (ReconstructTemp_DepIndData(2, Pair) - YMean) ^ 2
            Sxy += (ReconstructTemp_DepIndData(1, Pair) - XMean) * (ReconstructTemp_DepIndData(2, Pair) - YMean)
        Next
        If Sxx = 0 Then Return False
        B1 = Sxy / Sxx
        B0 = YMean - B1 * XMean
        If Syy = 0 Then R2 = 1 Else R2 = Sxy ^ 2 / (Sxx * Syy)
        StdErr = Math.Sqrt(Math.Max(Syy - B1 * Sxy, 0) / (N - 2))
        Return True

    End Function

    ''' <summary>
    ''' For each month, calibrates on the earlier half of its pairs and verifies on the later half
    ''' (forward), then the reverse (backward). The calibration residuals go to residual sets 1
    ''' (forward) and 2 (backward), and the statistics to the result texts and the test models file.
    ''' </summary>
    Private Sub CalibrateAndVerify()

        Dim Results(3) As String
        Dim Titles() As String = {"Forward Calibration", "Forward Verification", "Backward Calibration", "Backward Verification"}
        Dim B0, B1, R2, StdErr As Double
        For Result As Integer = 0 To 3
            Results(Result) = Titles(Result) & ":  " & ReconstructTemp_ReconstructionStationNames(ReconstructTemp_StationNumber) & " > " & ReconstructTemp_ReconstructionStationNames(0)
        Next

        Dim Residuals() As StreamWriter = {New StreamWriter(ReconstructTemp_ResidualsSet1), New StreamWriter(ReconstructTemp_ResidualsSet2)}
        For Month As Integer = 1 To 12
            Dim Pairs As List(Of Integer) = MonthPairs(Month)
            If Pairs.Count = 0 Then Continue For
            Dim Half As Integer = (Pairs.Count + 1) \ 2
            Dim Earlier As List(Of Integer) = Pairs.GetRange(0, Half)
            Dim Later As List(Of Integer) = Pairs.GetRange(Half, Pairs.Count - Half)
            For Direction As Integer = 0 To 1
                Dim Calibration As List(Of Integer) = If(Direction = 0, Earlier, Later)
                Dim Verification As List(Of Integer) = If(Direction = 0, Later, Earlier)
                If FitLine(Calibration, B0, B1, R2, StdErr) Then
                    Results(Direction * 2) &= vbNewLine & ModelText(Month, Calibration.Count, B0, B1, R2, StdErr)
                    For Each Pair As Integer In Calibration
                        WriteResidual(Residuals(Direction), Month, Pair, B0, B1)
                    Next
                    Results(Direction * 2 + 1) &= vbNewLine & VerificationText(Month, Verification, B0, B1)
                Else
                    Results(Direction * 2) &= vbNewLine & ReconstructTemp_MonthNames(Month - 1) & "  n = " & Calibration.Count & "  too few pairs for a model"
                End If
            Next
        Next
        Residuals(0).Close()
        Residuals(1).Close()

        ReconstructTemp_RegressionResultsForwardCal = Results(0)
        ReconstructTemp_RegressionResultsForwardVer = Results(1)
        ReconstructTemp_RegressionResultsBackwardCal = Results(2)
        ReconstructTemp_RegressionResultsBackwardVer = Results(3)

        FileOpen(1, ReconstructTemp_OutputTestModels, OpenMode.Output)
        PrintLine(1, ReconstructTemp_HeaderTestModels)
        PrintLine(1, "")
        For Each Text As String In Results
            PrintLine(1, Text)
            PrintLine(1, "")
        Next
        FileClose(1)
        BackgroundRun.ReportProgress(90)

    End Sub

    Private Function ModelText(ByVal Month As Integer, ByVal N As Integer, ByVal B0 As Double, ByVal B1 As Double, ByVal R2 As Double, ByVal StdErr As Double) As String
        Return ReconstructTemp_MonthNames(Month - 1) & "  n = " & N & "  Y = " & Math.Round(B0, 3) & " + " & Math.Round(B1, 3) & " X  r² = " & Math.Round(R2, 3) & "  Std. Error = " & Math.Round(StdErr, 3)
    End Function

    ''' <summary>Applies a calibration model to the verification pairs: their r² and standard error.</summary>
    Private Function VerificationText(ByVal Month As Integer, ByVal Pairs As List(Of Integer), ByVal B0 As Double, ByVal B1 As Double) As String
        Dim Text As String = ReconstructTemp_MonthNames(Month - 1) & "  n = " & Pairs.Count
        If Pairs.Count = 0 Then Return Text
        Dim YMean, SSE, Syy As Double
        For Each Pair As Integer In Pairs
            YMean += ReconstructTemp_DepIndData(2, Pair) / Pairs.Count
        Next
        For Each Pair As Integer In Pairs
            SSE += (ReconstructTemp_DepIndData(2, Pair) - (B0 + B1 * ReconstructTemp_DepIndData(1, Pair))) ^ 2
            Syy += (ReconstructTemp_DepIndData(2, Pair) - YMean) ^ 2
        Next
        If Syy > 0 Then Text &= "  r² = " & Math.Round(1 - SSE / Syy, 3)
        Return Text & "  Std. Error = " & Math.Round(Math.Sqrt(SSE / Pairs.Count), 3)
    End Function

    ''' <summary>One residual line: month, model, X, Y, Y-hat, residual and date, tab-separated.</summary>
    Private Sub WriteResidual(ByVal Writer As StreamWriter, ByVal Month As Integer, ByVal Pair As Integer, ByVal B0 As Double, ByVal B1 As Double)
        Dim X As Double = ReconstructTemp_DepIndData(1, Pair)
        Dim Y As Double = ReconstructTemp_DepIndData(2, Pair)
        Dim YHat As Double = B0 + B1 * X
        Writer.WriteLine(ReconstructTemp_MonthNames(Month - 1) & vbTab & "1" & vbTab & X & vbTab & Y & vbTab & Math.Round(YHat, 4) & vbTab & Math.Round(Y - YHat, 4) & vbTab & CStr(Date.FromOADate(ReconstructTemp_DepIndData(0, Pair))))
    End Sub

    ''' <summary>
    ''' Fits each month on all its remaining pairs. A pair whose residual lies beyond
    ''' GetTValue(n - 2) standard errors is an outlier, and it is dropped unless the screening
    ''' stations back the dependent value that day: their mean departure from their own monthly
    ''' means has the residual's sign and at least half its size.
    ''' </summary>
    Private Sub ScreenOutliers()

        Dim B0, B1, R2, StdErr As Double
        Dim Drop As New List(Of Integer)
        For Month As Integer = 1 To 12
            Dim Pairs As List(Of Integer) = MonthPairs(Month)
            If FitLine(Pairs, B0, B1, R2, StdErr) Then
                Dim Limit As Double = GetTValue(Pairs.Count - 2) * StdErr
                For Each Pair As Integer In Pairs
                    Dim Residual As Double = ReconstructTemp_DepIndData(2, Pair) - (B0 + B1 * ReconstructTemp_DepIndData(1, Pair))
                    If Math.Abs(Residual) > Limit Then
                        Dim Departure As Double = ScreeningDeparture(Date.FromOADate(ReconstructTemp_DepIndData(0, Pair)))
                        If Double.IsNaN(Departure) OrElse Math.Sign(Departure) <> Math.Sign(Residual) OrElse Math.Abs(Departure) < Math.Abs(Residual) / 2 Then
                            Drop.Add(Pair)
                        End If
                    End If
                Next
            End If
        Next

        KeepPairs(Function(Pair) Not Drop.Contains(Pair))
        BackgroundRun.ReportProgress(75)

    End Sub

    ''' <summary>Keeps, in order, only the pairs for which Keep holds.</summary>
    Private Sub KeepPairs(ByVal Keep As Func(Of Integer, Boolean))
        Dim Kept As Integer = 0
        For Pair As Integer = 0 To ReconstructTemp_DepIndDataCount - 1
            If Keep(Pair) Then
                For Field As Integer = 0 To 2
                    ReconstructTemp_DepIndData(Field, Kept) = ReconstructTemp_DepIndData(Field, Pair)
                Next
                Kept += 1
            End If
        Next
        ReconstructTemp_DepIndDataCount = Kept
    End Sub

    ''' <summary>
    ''' The mean departure of the screening stations from their own means for that calendar month,
    ''' on the given day; NaN when no screening station has a value that day.
    ''' </summary>
    Private Function ScreeningDeparture(ByVal Day As Date) As Double

        Dim Sum As Double = 0
        Dim Stations As Integer = 0
        For Row As Integer = 0 To ReconstructTemp_ScreeningStationDataCount - 1
            If RowDate(ReconstructTemp_ScreeningStationData, Row) = Day Then
                For Station As Integer = 3 To 2 + ReconstructTemp_ScreeningStations
                    If ReconstructTemp_ScreeningStationData(Station, Row) <> -99 Then
                        Dim MonthSum As Double = 0
                        Dim MonthCount As Integer = 0
                        For Other As Integer = 0 To ReconstructTemp_ScreeningStationDataCount - 1
                            If ReconstructTemp_ScreeningStationData(1, Other) = Day.Month And ReconstructTemp_ScreeningStationData(Station, Other) <> -99 Then
                                MonthSum += ReconstructTemp_ScreeningStationData(Station, Other)
                                MonthCount += 1
                            End If
                        Next
                        Sum += ReconstructTemp_ScreeningStationData(Station, Row) - MonthSum / MonthCount
                        Stations += 1
                    End If
                Next
            End If
        Next
        If Stations = 0 Then Return Double.NaN
        Return Sum / Stations

    End Function

    ''' <summary>
    ''' Fits each month on all remaining pairs into the final model slots, (Month - 1) * 3 + Model -
    ''' 1, with -99 where a month has no model, and rewrites residual set 1 with the final
    ''' residuals.
    ''' </summary>
    Private Sub DeriveFinalModels()

        Dim B0, B1, R2, StdErr As Double
        Dim Result As String = "Final Models:  " & ReconstructTemp_ReconstructionStationNames(ReconstructTemp_StationNumber) & " > " & ReconstructTemp_ReconstructionStationNames(0)
        Dim Residuals As New StreamWriter(ReconstructTemp_ResidualsSet1)
        For Month As Integer = 1 To 12
            Dim Pairs As List(Of Integer) = MonthPairs(Month)
            Dim Slot As Integer = (Month - 1) * 3
            If FitLine(Pairs, B0, B1, R2, StdErr) Then
                ReconstructTemp_FinalB0(Slot) = B0
                ReconstructTemp_FinalB1(Slot) = B1
                ReconstructTemp_FinalStdErr(Slot) = StdErr
                Result &= vbNewLine & ModelText(Month, Pairs.Count, B0, B1, R2, StdErr)
                For Each Pair As Integer In Pairs
                    WriteResidual(Residuals, Month, Pair, B0, B1)
                Next
            Else
                ReconstructTemp_FinalB0(Slot) = -99
                ReconstructTemp_FinalB1(Slot) = -99
                ReconstructTemp_FinalStdErr(Slot) = -99
                If Pairs.Count > 0 Then Result &= vbNewLine & ReconstructTemp_MonthNames(Month - 1) & "  n = " & Pairs.Count & "  too few pairs for a model"
            End If
        Next
        Residuals.Close()
        ReconstructTemp_RegressionResultsFinal = Result

    End Sub

    ''' <summary>
    ''' Fills each day that the reconstruction still lacks from the current independent station
    ''' with its month's final model, and adds that station's models to the final models file.
    ''' </summary>
    Private Sub FillFromIndependentStation()

        Dim Column As Integer = 3 + ReconstructTemp_StationNumber
        Dim IndependentName As String = ReconstructTemp_ReconstructionStationNames(ReconstructTemp_StationNumber)
        For Row As Integer = 0 To ReconstructTemp_ReconstructionStationDataCount - 1
            Dim Slot As Integer = (CInt(ReconstructTemp_ReconstructionStationData(1, Row)) - 1) * 3
            Dim X As Double = ReconstructTemp_ReconstructionStationData(Column, Row)
            If ReconstructTemp_FinalReconstruction(3, Row) = "-99" And X <> -99 And ReconstructTemp_FinalStdErr(Slot) <> -99 Then
                ReconstructTemp_FinalReconstruction(3, Row) = CStr(Math.Round(ReconstructTemp_FinalB0(Slot) + ReconstructTemp_FinalB1(Slot) * X, 2))
                ReconstructTemp_FinalReconstruction(4, Row) = IndependentName
            End If
        Next

        FileOpen(1, ReconstructTemp_OutputFinalModels, OpenMode.Append)
        For Month As Integer = 1 To 12
            Dim Slot As Integer = (Month - 1) * 3
            If ReconstructTemp_FinalStdErr(Slot) <> -99 Then
                PrintLine(1, ReconstructTemp_ReconstructionStationNames(0) & vbTab & IndependentName & vbTab & Month & vbTab & "1" & vbTab & MonthPairs(Month).Count & vbTab & ReconstructTemp_FinalB0(Slot) & vbTab & ReconstructTemp_FinalB1(Slot) & vbTab & ReconstructTemp_FinalStdErr(Slot))
            End If
        Next
        FileClose(1)

    End Sub

    ''' <summary>Writes the reconstructed dependent series, with -99 where a day stays missing.</summary>
    Private Sub WriteReconstruction()

        FileOpen(1, ReconstructTemp_Output, OpenMode.Output)
        PrintLine(1, ReconstructTemp_Header)
        PrintLine(1, "")
        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & ReconstructTemp_ReconstructionStationNames(0) & vbTab & "Source")
        For Row As Integer = 0 To ReconstructTemp_ReconstructionStationDataCount - 1
            PrintLine(1, ReconstructTemp_FinalReconstruction(0, Row) & vbTab & ReconstructTemp_FinalReconstruction(1, Row) & vbTab & ReconstructTemp_FinalReconstruction(2, Row) & vbTab & ReconstructTemp_FinalReconstruction(3, Row) & vbTab & ReconstructTemp_FinalReconstruction(4, Row))
        Next
        FileClose(1)

    End Sub

End Class
