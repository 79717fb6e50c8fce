' Computes monthly corrections that shift a historical station's morning, afternoon and optional
' evening readings, so that each reading's offset from its daily mean matches the same offset in a
' modern record. It then writes those corrections and the corrected historical series. One
' background-worker handler reads the form-level AdjustStationSegments_ settings and makes three
' passes: modern sums, historical sums, then corrected output. An optional sunrise/sunset table,
' read first, gives per-row column offsets and minute counts that must line up row for row with
' the modern file. File numbers 1 and 2 stay open throughout, and AdjustStationSegments_Exception
' carries the outcome (1 read failure, 2 user stop).
Option Explicit On
Imports System.IO

Partial Public Class AdjustStationSegments
    Inherits System.Windows.Forms.Form

#Region "Background Worker DoWork"

    ''' <summary>
    ''' Runs on the worker thread when BackgroundRun starts, and reports progress as a percentage of
    ''' all lines it will read. A failure while opening a file propagates out of the handler. Every
    ''' failure after that shows a message, closes what is open, sets
    ''' AdjustStationSegments_Exception and returns normally, so the completion handler must check
    ''' that flag rather than rely on an error.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        ' Row index shared by two loops: it counts rows of the sunrise/sunset table, and it is
        ' reset before the modern pass so that modern row k reads the table's entry k.
        Dim Howmany As Integer = 0
        ' Twelve-slot monthly accumulators indexed by month minus one. The first three arrays sum
        ' segment one, two and three, and MonthlyOutput4 sums each counted day's segment mean. The
        ' same arrays are filled by the modern pass, turned into deviations, zeroed, and filled
        ' again by the historical pass.
        Dim MonthlyOutput(11) As Double
        Dim MonthlyOutput2(11) As Double
        Dim MonthlyOutput3(11) As Double
        Dim MonthlyOutput4(11) As Double
        ' Receives the historical deviation of segment one from the daily mean, per month, despite
        ' its name.
        Dim AnalyzeArray(11) As Double
        ' Modern deviations per month: the mean of a segment minus the mean of the daily segment
        ' averages, for segments one, two and three.
        Dim SUMOutputAvg(11) As Double
        Dim SUMOutputAvg2(11) As Double
        Dim SUMOutputAvg3(11) As Double
        ' Days that entered each month's sums; a day counts only when every segment the mode needs
        ' is present (not -99).
        Dim OveralNumberOfEachMonth(11) As Double
        ' AMAdjustment and PMAdjustment receive the historical deviations of segments two and
        ' three. AMAdjustment2, AMAdjustment3 and PMAdjustment2 receive the final corrections for
        ' segments one, two and three: the modern deviation minus the historical one.
        Dim AMAdjustment(11) As Double
        Dim AMAdjustment2(11) As Double
        Dim AMAdjustment3(11) As Double
        ' The PM arrays follow the same split: PMAdjustment is a historical deviation, and
        ' PMAdjustment2 is the correction applied to the third historical column.
        Dim PMAdjustment(11) As Double
        Dim PMAdjustment2(11) As Double

        ' Only compared with AdjustStationSegments_TopHourCorrection to pick a shift direction;
        ' the formulas read the setting directly, so both refer to the same value.
        Dim SolarTime As Double
        ' The first three tab fields of each row. Daynum indexes the monthly arrays as Daynum - 1,
        ' so it must be 1 to 12 or the row fails. All three appear in error messages as
        ' Year/Month/Day, and a YYYY of 0 means no year field has parsed yet in the current pass.
        Dim YYYY As Integer
        Dim Daynum As Integer
        Dim DOY As Integer
        ' Segment values taken from the current modern row. -99 marks a value that is missing or
        ' could not be computed, and any -99 that the mode needs keeps the day out of the monthly
        ' sums.
        Dim ModernAM As Double
        Dim ModernPM As Double
        Dim ModernEve As Double
        Dim ModernMin As Double
        Dim ModernMax As Double
        ' Working values of the interpolation: two hourly readings shifted toward a neighbour, the
        ' amount of that shift, and the point between the two shifted readings picked by a minute
        ' count.
        Dim AdjustedSegment As Double
        Dim AdjustedStartTime As Double
        Dim AdjustedEndTime As Double
        Dim SUNAdjustedTime As Double
        ' Raw historical readings from user-chosen columns; HistoricalEve is read only in
        ' three-segment mode.
        Dim HistoricalAM As Double
        Dim HistoricalPM As Double
        Dim HistoricalEve As Double
        ' Corrected historical values for the main output, rounded to one decimal; -99 passes
        ' through unchanged.
        Dim AdjustedHistoricalAM As Double
        Dim AdjustedHistoricalPM As Double
        Dim AdjustedHistoricalEve As Double

        ' The adjustment table is written next to the main output, with " Adjustments" inserted
        ' before the first dot of the file name: out.txt becomes "out Adjustments.txt". The file
        ' name must contain a dot. With none, IndexOf returns -1 and Insert throws.
        Dim n As Integer = AdjustStationSegments_Output.IndexOf(".", AdjustStationSegments_Output.LastIndexOfAny(New Char() {Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar}) + 1)
        AdjustStationSegments_OutputAdjustments = AdjustStationSegments_Output.Insert(n, " Adjustments")

        ' File numbers 1 and 2 are VB runtime file handles held open for the whole method. Every
        ' exit path below closes both, so any new early return must close them too, along with the
        ' readers.
        FileOpen(1, AdjustStationSegments_Output, OpenMode.Output)
        PrintLine(1, AdjustStationSegments_Header)
        PrintLine(1, "")
        ' The adjustments file gets the main header plus a suffix, a blank line and a three-column
        ' heading. Its per-month rows are written only after both analysis passes have finished.
        FileOpen(2, AdjustStationSegments_OutputAdjustments, OpenMode.Output)
        ' The suffix makes the two headers different, so the two outputs can be told apart by
        ' content as well as by file name.
        Dim OutputHeader As String = AdjustStationSegments_Header & " Adjustments"
        PrintLine(2, OutputHeader)
        PrintLine(2, "")
        PrintLine(2, "Month" & vbTab & "Variable" & vbTab & "Adjustment")
        ' Both readers start as Nothing so the Catch can tell how far opening got. If the modern
        ' file fails, the historical reader is closed first; if the historical file fails, sr is
        ' still Nothing and is skipped.
        Dim sr As StreamReader = Nothing
        Dim sr2 As StreamReader = Nothing
        Try
            ' The historical reader is opened first, so the Catch only ever needs to close this
            ' one.
            sr = New StreamReader(AdjustStationSegments_HistoricalInput)
            sr2 = New StreamReader(AdjustStationSegments_ModernInput)
        Catch
            If sr IsNot Nothing Then sr.Close()
            FileClose(1)
            FileClose(2)
            ' Rethrowing hands the exception to the BackgroundWorker, which passes it to the
            ' completion event instead of the Exception flag; the output files have been created
            ' but hold only headers.
            Throw
        End Try

        ' Line buffer and split fields for the sunrise/sunset table.
        Dim SunriseSunsetlineitem As String
        Dim Sunlineitems() As String
        ' Per-row values from the sunrise/sunset table. Each array starts with one slot and grows
        ' by one per row. SunTime2_MonthlyOutput and SunRise_Current_Row hold column offsets into
        ' a modern row; the readings used are offset+1 to offset+4. SunTime2_SUMOutputAvg and
        ' SunSet_Current_Row hold minutes used to interpolate between two of those readings.
        Dim SunTime2_MonthlyOutput(0) As Integer
        Dim SunTime2_SUMOutputAvg(0) As Integer
        Dim SunRise_Current_Row(0) As Integer
        Dim SunSet_Current_Row(0) As Integer

        ' And binds tighter than Or, so the table is read when segment one uses the sun-based
        ' option (Time1 = 0), or when segment two is enabled and uses it (Time2 = 6).
        If AdjustStationSegments_Time1 = 0 Or AdjustStationSegments_Time2 = 6 And AdjustStationSegments_Time2Enabled = 1 Then
            Dim Sunrisesunset As StreamReader = Nothing
            Try
                ' On failure the two open readers and both output files are closed before
                ' rethrowing, as in the Catch above.
                Sunrisesunset = New StreamReader(AdjustStationSegments_SunriseSunsetInput)
            Catch
                sr.Close()
                sr2.Close()
                FileClose(1)
                FileClose(2)
                Throw
            End Try
            ' Skips SunriseSunsetDataStart - 1 rows. For a start value of 3, two rows are skipped.
            ' The row at the start position is then read and dropped as a heading, so parsing
            ' begins on the row after it.
            If AdjustStationSegments_SunriseSunsetDataStart <> 1 Then
                For Y As Integer = 0 To AdjustStationSegments_SunriseSunsetDataStart - 2
                    SunriseSunsetlineitem = Sunrisesunset.ReadLine()
                Next
            End If
            ' The row at the start position is discarded unparsed.
            SunriseSunsetlineitem = Sunrisesunset.ReadLine()

            Try
                ' Peek returns -1 at end of stream, so the loop ends after the last line. An empty
                ' trailing line would still be read and fail CInt, which ends in the Catch.
                Do While Sunrisesunset.Peek <> -1
                    ' Slot 0 already exists, so growth starts with the second row: on row k
                    ' (counting from 0), ReDim Preserve makes k+1 slots and keeps earlier values.
                    ' The three branches must select the same arrays as the field-layout branches
                    ' below.
                    If Howmany <> 0 Then
                        If AdjustStationSegments_Time1 <> 0 Then
                            ReDim Preserve SunRise_Current_Row(Howmany)
                            ReDim Preserve SunSet_Current_Row(Howmany)
                        ElseIf AdjustStationSegments_Time2 = 6 And AdjustStationSegments_Time2Enabled = 1 Then
                            ReDim Preserve SunTime2_MonthlyOutput(Howmany)
                            ReDim Preserve SunTime2_SUMOutputAvg(Howmany)
                            ReDim Preserve SunRise_Current_Row(Howmany)
                            ReDim Preserve SunSet_Current_Row(Howmany)
                        Else
                            ReDim Preserve SunTime2_MonthlyOutput(Howmany)
                            ReDim Preserve SunTime2_SUMOutputAvg(Howmany)
                        End If
                    End If

                    ' This line was already used by Peek to test for more input, so one row is
                    ' consumed per iteration.
                    SunriseSunsetlineitem = Sunrisesunset.ReadLine()
                    ' Fields are tab separated; fewer fields than the chosen layout needs throws
                    ' IndexOutOfRange, which is reported as a read error.
                    Sunlineitems = SunriseSunsetlineitem.Split(vbTab)
                    YYYY = CInt(Sunlineitems(0))
                    Daynum = CInt(Sunlineitems(1))
                    DOY = CInt(Sunlineitems(2))

                    ' The layout after the date depends on which segments use the table. With only
                    ' segment two, fields 3 and 4 are its offset and minutes. With both, fields 3
                    ' and 4 belong to segment one and fields 5 and 6 to segment two. With only
                    ' segment one, fields 3 and 4 are its own.
                    If AdjustStationSegments_Time1 <> 0 Then
                        SunRise_Current_Row(Howmany) = CInt(Sunlineitems(3))
                        SunSet_Current_Row(Howmany) = CInt(Sunlineitems(4))
                    ElseIf AdjustStationSegments_Time2 = 6 And AdjustStationSegments_Time2Enabled = 1 Then
                        SunTime2_MonthlyOutput(Howmany) = CInt(Sunlineitems(3))
                        SunTime2_SUMOutputAvg(Howmany) = CInt(Sunlineitems(4))
                        SunRise_Current_Row(Howmany) = CInt(Sunlineitems(5))
                        SunSet_Current_Row(Howmany) = CInt(Sunlineitems(6))
                    Else
                        SunTime2_MonthlyOutput(Howmany) = CInt(Sunlineitems(3))
                        SunTime2_SUMOutputAvg(Howmany) = CInt(Sunlineitems(4))
                    End If
                    ' After the loop, Howmany equals the number of table rows, which must be at
                    ' least the number of modern data rows whenever a sun-based segment is chosen.
                    Howmany = Howmany + 1
                Loop
            Catch ex As Exception
                ' A non-zero YYYY means a year has parsed, so the last parsed date is shown. If
                ' the failing row broke before its own date parsed, that date may belong to the
                ' previous row, hence "at or near". Otherwise the message points at the start-row
                ' setting.
                If YYYY <> 0 Then
                    MsgBox("Error reading the sunrise/sunset data file at or near the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
                Else
                    MsgBox("Error reading the sunrise/sunset data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
                End If
                ' All four handles are closed before leaving, because the method returns instead
                ' of throwing.
                sr.Close()
                sr2.Close()
                Sunrisesunset.Close()
                FileClose(1)
                FileClose(2)
                ' Flag 1 tells the completion handler that reading failed; the worker itself
                ' finishes without an error.
                AdjustStationSegments_Exception = 1
                Exit Sub
            End Try
            ' The table is not needed again once its values are in the arrays.
            Sunrisesunset.Close()
        End If

        ' linecountH counts lines consumed across all three passes for the progress bar.
        ' linecountH2 and linecountH3 hold the historical and modern line counts from their start
        ' rows onward.
        Dim linecountH As Integer = 0
        Dim linecountH2 As Integer = 0
        Dim linecountH3 As Integer = 0
        Dim TotalLines As Integer = 0
        Dim BarCount As Integer
        Dim lineitemH As String

        ' A full read of each file counts its lines up front, so progress can be scaled before any
        ' processing starts.
        While sr.Peek <> -1
            lineitemH = sr.ReadLine()
            linecountH2 = linecountH2 + 1
        End While

        Dim lineitem2H As String

        ' The modern file is counted the same way; both readers end at end of stream and must be
        ' rewound.
        While sr2.Peek <> -1
            lineitem2H = sr2.ReadLine()
            linecountH3 = linecountH3 + 1
        End While

        ' DiscardBufferedData must come before seeking the base stream. StreamReader keeps
        ' read-ahead text in its own buffer, and without the discard the next ReadLine would
        ' return stale buffered text instead of the first line.
        sr.DiscardBufferedData()
        sr.BaseStream.Seek(0, SeekOrigin.Begin)
        sr2.DiscardBufferedData()
        sr2.BaseStream.Seek(0, SeekOrigin.Begin)

        ' Skips the rows above the historical start row and removes them from the count. The start
        ' row itself stays counted because it is read and counted later as a heading.
        If AdjustStationSegments_HistRowStart <> 1 Then
            For Z As Integer = 0 To AdjustStationSegments_HistRowStart - 2
                lineitemH = sr.ReadLine()
            Next
            linecountH2 = linecountH2 - (AdjustStationSegments_HistRowStart - 1)
        End If

        ' Same skip for the modern file. The historical reader now waits at its start row until
        ' the historical pass begins.
        If AdjustStationSegments_ModRowStart <> 1 Then
            For Z As Integer = 0 To AdjustStationSegments_ModRowStart - 2
                lineitem2H = sr2.ReadLine()
            Next
            linecountH3 = linecountH3 - (AdjustStationSegments_ModRowStart - 1)
        End If

        ' The historical file is read twice (for sums, then to write corrected values) and the
        ' modern file once. Example: 101 historical and 51 modern lines from their start rows give
        ' 2×101 + 51 = 253, and linecountH reaches 253 after the last pass, which is 100%.
        TotalLines = linecountH2 * 2 + linecountH3

        ' Howmany restarts so modern row k reads table entry k. YYYY restarts so the modern error
        ' message can tell a heading failure from a data-row failure.
        Howmany = 0
        YYYY = 0

        ' Holds the split fields of one modern row; the indexes used below are fixed field
        ' positions, apart from the sun-based offsets.
        Dim lineitemH2() As String

        ' The modern start row is read as a heading, not parsed, and counted for progress.
        lineitem2H = sr2.ReadLine()
        linecountH = linecountH + 1

        Try
            ' One iteration per modern data row. A bad number, too few fields, a month outside 1
            ' to 12, or more modern rows than table rows when a sun-based option is chosen all
            ' throw and end in the Catch below.
            Do While sr2.Peek <> -1
                lineitem2H = sr2.ReadLine()
                lineitemH2 = lineitem2H.Split(vbTab)

                ' These date fields decide the month slot the day's values go into.
                YYYY = CInt(lineitemH2(0))
                Daynum = CInt(lineitemH2(1))
                DOY = CInt(lineitemH2(2))

                ' Fields 28 and 27 are converted on every row regardless of settings, so each
                ' modern row needs at least 29 fields with numbers there. The same fields are the
                ' segment value when Time1 = 7 (field 28) or Time2 = 7 (field 27).
                ModernMin = CDbl(lineitemH2(28))
                ModernMax = CDbl(lineitemH2(27))
                ' Each segment starts as -99, and only a branch whose inputs are all present
                ' overwrites it. An unmatched option or a missing reading therefore leaves the day
                ' out of the sums.
                ModernAM = -99
                ModernPM = -99
                ModernEve = -99

                ' Sun-based segment one: this row's table offset k picks fields k+1 to k+4, four
                ' consecutive hourly readings that must all be present.
                If AdjustStationSegments_Time1 = 0 Then
                    ' -99 in the table's offset or minutes for this row leaves segment one missing
                    ' for the day.
                    If SunTime2_MonthlyOutput(Howmany) <> -99 And SunTime2_SUMOutputAvg(Howmany) <> -99 Then
                        ' Offset k must leave room for k+4 within the row, or the conversion
                        ' throws and the pass stops.
                        If CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 1)) <> -99 And CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 2)) <> -99 And CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 3)) <> -99 And CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 4)) <> -99 Then
                            SolarTime = AdjustStationSegments_SolarTime

                            ' Two neighbouring readings are both shifted by the fraction f =
                            ' |SolarTime - TopHourCorrection| / 60. When SolarTime is larger, each
                            ' moves back toward its predecessor. Example with f = 0.5: fields k+1,
                            ' k+2, k+3 = 10, 14, 16 give start 14 - 4×0.5 = 12 and end 16 - 2×0.5
                            ' = 15.
                            If SolarTime > AdjustStationSegments_TopHourCorrection Then
                                AdjustedSegment = (CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 2)) - CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 1))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                                AdjustedStartTime = CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 2)) - AdjustedSegment
                                AdjustedSegment = (CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 3)) - CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 2))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                                AdjustedEndTime = CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 3)) - AdjustedSegment
                            ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                                ' Forward case, also taken when both settings are equal (f = 0,
                                ' readings unchanged). Example with f = 0.5: fields k+2, k+3, k+4
                                ' = 14, 16, 20 give start 14 + 2×0.5 = 15 and end 16 + 4×0.5 = 18.
                                AdjustedSegment = (CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 3)) - CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 2))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                                AdjustedStartTime = CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 2)) + AdjustedSegment
                                AdjustedSegment = (CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 4)) - CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 3))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                                AdjustedEndTime = CDbl(lineitemH2(SunTime2_MonthlyOutput(Howmany) + 3)) + AdjustedSegment
                            End If

                            ' Linear interpolation between the two shifted readings by the table's
                            ' minutes. With start 12, end 15 and 20 minutes: 12 + 3×(20/60) = 13.
                            ' Minutes above 60 or below 0 extrapolate past a reading.
                            AdjustedSegment = (AdjustedEndTime - AdjustedStartTime) * (SunTime2_SUMOutputAvg(Howmany) / 60)
                            SUNAdjustedTime = AdjustedStartTime + AdjustedSegment
                            ' Only the sun-based options use the interpolated point; the
                            ' fixed-field options below take just the shifted base reading.
                            ModernAM = SUNAdjustedTime
                        End If
                    End If
                End If

                ' Fixed-field segment one: option n (1 to 6) uses fields 6+n, 7+n and 8+n, and
                ' shifts the middle one by f toward a neighbour. VB's And does not short-circuit,
                ' so the fields of every option's test are converted on every row, not only those
                ' of the chosen option.
                If AdjustStationSegments_Time1 = 1 And CDbl(lineitemH2(7)) <> -99 And CDbl(lineitemH2(8)) <> -99 And CDbl(lineitemH2(9)) <> -99 Then
                    SolarTime = AdjustStationSegments_SolarTime

                    ' Example: SolarTime 70 and TopHourCorrection 40 give f = 0.5; fields 7 and 8
                    ' = 10 and 14 give 14 - 4×0.5 = 12.
                    If SolarTime > AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(8)) - CDbl(lineitemH2(7))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(8)) - AdjustedSegment
                    ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(9)) - CDbl(lineitemH2(8))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(8)) + AdjustedSegment
                    End If
                    ' No minute interpolation here; the shifted base reading is the segment value.
                    ModernAM = AdjustedStartTime
                End If

                ' Option 2: fields 8, 9 and 10, with field 9 as the base reading.
                If AdjustStationSegments_Time1 = 2 And CDbl(lineitemH2(8)) <> -99 And CDbl(lineitemH2(9)) <> -99 And CDbl(lineitemH2(10)) <> -99 Then
                    SolarTime = AdjustStationSegments_SolarTime

                    If SolarTime > AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(9)) - CDbl(lineitemH2(8))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(9)) - AdjustedSegment
                    ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(10)) - CDbl(lineitemH2(9))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(9)) + AdjustedSegment
                    End If
                    ModernAM = AdjustedStartTime
                End If

                ' Option 3: fields 9, 10 and 11, with field 10 as the base reading.
                If AdjustStationSegments_Time1 = 3 And CDbl(lineitemH2(9)) <> -99 And CDbl(lineitemH2(10)) <> -99 And CDbl(lineitemH2(11)) <> -99 Then
                    SolarTime = AdjustStationSegments_SolarTime

                    If SolarTime > AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(10)) - CDbl(lineitemH2(9))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(10)) - AdjustedSegment
                    ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(11)) - CDbl(lineitemH2(10))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(10)) + AdjustedSegment
                    End If
                    ModernAM = AdjustedStartTime
                End If

                ' Option 4: fields 10, 11 and 12, with field 11 as the base reading.
                If AdjustStationSegments_Time1 = 4 And CDbl(lineitemH2(10)) <> -99 And CDbl(lineitemH2(11)) <> -99 And CDbl(lineitemH2(12)) <> -99 Then
                    SolarTime = AdjustStationSegments_SolarTime

                    If SolarTime > AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(11)) - CDbl(lineitemH2(10))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(11)) - AdjustedSegment
                    ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(12)) - CDbl(lineitemH2(11))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(11)) + AdjustedSegment
                    End If
                    ModernAM = AdjustedStartTime
                End If

                ' Option 5: fields 11, 12 and 13, with field 12 as the base reading.
                If AdjustStationSegments_Time1 = 5 And CDbl(lineitemH2(11)) <> -99 And CDbl(lineitemH2(12)) <> -99 And CDbl(lineitemH2(13)) <> -99 Then
                    SolarTime = AdjustStationSegments_SolarTime

                    If SolarTime > AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(12)) - CDbl(lineitemH2(11))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(12)) - AdjustedSegment
                    ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(13)) - CDbl(lineitemH2(12))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(12)) + AdjustedSegment
                    End If
                    ModernAM = AdjustedStartTime
                End If

                ' Option 6: fields 12, 13 and 14, with field 13 as the base reading.
                If AdjustStationSegments_Time1 = 6 And CDbl(lineitemH2(12)) <> -99 And CDbl(lineitemH2(13)) <> -99 And CDbl(lineitemH2(14)) <> -99 Then
                    SolarTime = AdjustStationSegments_SolarTime

                    If SolarTime > AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(13)) - CDbl(lineitemH2(12))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(13)) - AdjustedSegment
                    ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                        AdjustedSegment = (CDbl(lineitemH2(14)) - CDbl(lineitemH2(13))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                        AdjustedStartTime = CDbl(lineitemH2(13)) + AdjustedSegment
                    End If
                    ModernAM = AdjustedStartTime
                End If

                ' Option 7 takes field 28 as is, with no time shift.
                If AdjustStationSegments_Time1 = 7 And CDbl(lineitemH2(28)) <> -99 Then
                    ModernAM = CDbl(lineitemH2(28))
                End If

                ' Segment two is computed in three-segment mode, or in two-segment mode when it is
                ' enabled. Otherwise segment three is computed instead and later takes its place.
                If AdjustStationSegments_HourlyTwo = 0 Or (AdjustStationSegments_HourlyTwo = 1 And AdjustStationSegments_Time2Enabled = 1) Then
                    ' Option n (0 to 5) for segment two uses fields 13+n, 14+n and 15+n, with 14+n
                    ' as the base reading; the shift works as for segment one.
                    If AdjustStationSegments_Time2 = 0 And CDbl(lineitemH2(13)) <> -99 And CDbl(lineitemH2(14)) <> -99 And CDbl(lineitemH2(15)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(14)) - CDbl(lineitemH2(13))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(14)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(15)) - CDbl(lineitemH2(14))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(14)) + AdjustedSegment
                        End If
                        ModernPM = AdjustedStartTime
                    End If

                    ' Option 1: fields 14, 15 and 16, with field 15 as the base reading.
                    If AdjustStationSegments_Time2 = 1 And CDbl(lineitemH2(14)) <> -99 And CDbl(lineitemH2(15)) <> -99 And CDbl(lineitemH2(16)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(15)) - CDbl(lineitemH2(14))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(15)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(16)) - CDbl(lineitemH2(15))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(15)) + AdjustedSegment
                        End If
                        ModernPM = AdjustedStartTime
                    End If

                    ' Option 2: fields 15, 16 and 17, with field 16 as the base reading.
                    If AdjustStationSegments_Time2 = 2 And CDbl(lineitemH2(15)) <> -99 And CDbl(lineitemH2(16)) <> -99 And CDbl(lineitemH2(17)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(16)) - CDbl(lineitemH2(15))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(16)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(17)) - CDbl(lineitemH2(16))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(16)) + AdjustedSegment
                        End If
                        ModernPM = AdjustedStartTime
                    End If

                    ' Option 3: fields 16, 17 and 18, with field 17 as the base reading.
                    If AdjustStationSegments_Time2 = 3 And CDbl(lineitemH2(16)) <> -99 And CDbl(lineitemH2(17)) <> -99 And CDbl(lineitemH2(18)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(17)) - CDbl(lineitemH2(16))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(17)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(18)) - CDbl(lineitemH2(17))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(17)) + AdjustedSegment
                        End If
                        ModernPM = AdjustedStartTime
                    End If

                    ' Option 4: fields 17, 18 and 19, with field 18 as the base reading.
                    If AdjustStationSegments_Time2 = 4 And CDbl(lineitemH2(17)) <> -99 And CDbl(lineitemH2(18)) <> -99 And CDbl(lineitemH2(19)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(18)) - CDbl(lineitemH2(17))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(18)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(19)) - CDbl(lineitemH2(18))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(18)) + AdjustedSegment
                        End If
                        ModernPM = AdjustedStartTime
                    End If

                    ' Option 5: fields 18, 19 and 20, with field 19 as the base reading.
                    If AdjustStationSegments_Time2 = 5 And CDbl(lineitemH2(18)) <> -99 And CDbl(lineitemH2(19)) <> -99 And CDbl(lineitemH2(20)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(19)) - CDbl(lineitemH2(18))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(19)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(20)) - CDbl(lineitemH2(19))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(19)) + AdjustedSegment
                        End If
                        ModernPM = AdjustedStartTime
                    End If

                    ' Sun-based segment two: the same interpolation as segment one, but using this
                    ' row's SunRise_Current_Row offset and SunSet_Current_Row minutes. Those
                    ' arrays are filled only when the table was read under the opening condition.
                    If AdjustStationSegments_Time2 = 6 Then
                        ' -99 in either table value leaves segment two missing for the day.
                        If SunRise_Current_Row(Howmany) <> -99 And SunSet_Current_Row(Howmany) <> -99 Then
                            ' Offset + 4 must be a valid field index in the row, or the row fails
                            ' and the pass stops.
                            If CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 1)) <> -99 And CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 2)) <> -99 And CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 3)) <> -99 And CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 4)) <> -99 Then
                                SolarTime = AdjustStationSegments_SolarTime

                                If SolarTime > AdjustStationSegments_TopHourCorrection Then
                                    AdjustedSegment = (CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 2)) - CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 1))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                                    AdjustedStartTime = CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 2)) - AdjustedSegment
                                    AdjustedSegment = (CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 3)) - CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 2))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                                    AdjustedEndTime = CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 3)) - AdjustedSegment
                                ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                                    AdjustedSegment = (CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 3)) - CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 2))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                                    AdjustedStartTime = CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 2)) + AdjustedSegment
                                    AdjustedSegment = (CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 4)) - CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 3))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                                    AdjustedEndTime = CDbl(lineitemH2(SunRise_Current_Row(Howmany) + 3)) + AdjustedSegment
                                End If

                                ' Example: shifted readings 20 and 26 with 30 minutes give 20 +
                                ' 6×0.5 = 23.
                                AdjustedSegment = (AdjustedEndTime - AdjustedStartTime) * (SunSet_Current_Row(Howmany) / 60)
                                SUNAdjustedTime = AdjustedStartTime + AdjustedSegment
                                ModernPM = SUNAdjustedTime
                            End If
                        End If
                    End If
                    ' Option 7 takes field 27 as is, with no time shift.
                    If AdjustStationSegments_Time2 = 7 And CDbl(lineitemH2(27)) <> -99 Then
                        ModernPM = CDbl(lineitemH2(27))
                    End If
                End If

                ' Segment three is computed in three-segment mode, or in two-segment mode when
                ' segment two is disabled, where it becomes the second output column. It has only
                ' the fixed-field options 0 to 5.
                If AdjustStationSegments_HourlyTwo = 0 Or (AdjustStationSegments_HourlyTwo = 1 And AdjustStationSegments_Time2Enabled = 0) Then
                    ' Option n uses fields 19+n, 20+n and 21+n, with 20+n as the base reading; the
                    ' shift works as for the other segments.
                    If AdjustStationSegments_Time3 = 0 And CDbl(lineitemH2(19)) <> -99 And CDbl(lineitemH2(20)) <> -99 And CDbl(lineitemH2(21)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(20)) - CDbl(lineitemH2(19))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(20)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(21)) - CDbl(lineitemH2(20))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(20)) + AdjustedSegment
                        End If
                        ModernEve = AdjustedStartTime
                    End If

                    If AdjustStationSegments_Time3 = 1 And CDbl(lineitemH2(20)) <> -99 And CDbl(lineitemH2(21)) <> -99 And CDbl(lineitemH2(22)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(21)) - CDbl(lineitemH2(20))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(21)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(22)) - CDbl(lineitemH2(21))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(21)) + AdjustedSegment
                        End If
                        ModernEve = AdjustedStartTime
                    End If

                    If AdjustStationSegments_Time3 = 2 And CDbl(lineitemH2(21)) <> -99 And CDbl(lineitemH2(22)) <> -99 And CDbl(lineitemH2(23)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(22)) - CDbl(lineitemH2(21))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(22)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(23)) - CDbl(lineitemH2(22))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(22)) + AdjustedSegment
                        End If
                        ModernEve = AdjustedStartTime
                    End If

                    If AdjustStationSegments_Time3 = 3 And CDbl(lineitemH2(22)) <> -99 And CDbl(lineitemH2(23)) <> -99 And CDbl(lineitemH2(24)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(23)) - CDbl(lineitemH2(22))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(23)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(24)) - CDbl(lineitemH2(23))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(23)) + AdjustedSegment
                        End If
                        ModernEve = AdjustedStartTime
                    End If

                    If AdjustStationSegments_Time3 = 4 And CDbl(lineitemH2(23)) <> -99 And CDbl(lineitemH2(24)) <> -99 And CDbl(lineitemH2(25)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(24)) - CDbl(lineitemH2(23))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(24)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(25)) - CDbl(lineitemH2(24))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(24)) + AdjustedSegment
                        End If
                        ModernEve = AdjustedStartTime
                    End If

                    If AdjustStationSegments_Time3 = 5 And CDbl(lineitemH2(24)) <> -99 And CDbl(lineitemH2(25)) <> -99 And CDbl(lineitemH2(26)) <> -99 Then
                        SolarTime = AdjustStationSegments_SolarTime

                        If SolarTime > AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(25)) - CDbl(lineitemH2(24))) * ((AdjustStationSegments_SolarTime - AdjustStationSegments_TopHourCorrection) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(25)) - AdjustedSegment
                        ElseIf SolarTime <= AdjustStationSegments_TopHourCorrection Then
                            AdjustedSegment = (CDbl(lineitemH2(26)) - CDbl(lineitemH2(25))) * ((AdjustStationSegments_TopHourCorrection - AdjustStationSegments_SolarTime) / 60)
                            AdjustedStartTime = CDbl(lineitemH2(25)) + AdjustedSegment
                        End If
                        ModernEve = AdjustedStartTime
                    End If
                End If
                ' In three-segment mode a day enters the modern sums only when all three values
                ' are present.
                If AdjustStationSegments_HourlyTwo = 0 And ModernAM <> -99 And ModernPM <> -99 And ModernEve <> -99 Then
                    ' The unit flags pick DegCDegF or DegFDegC for all three values before
                    ' summing; when neither flag pair is set, the values are summed as read.
                    If AdjustStationSegments_ModernDegC = 1 And AdjustStationSegments_HistoricalDegF = 1 Then
                        ModernAM = DegCDegF(ModernAM)
                        ModernPM = DegCDegF(ModernPM)
                        ModernEve = DegCDegF(ModernEve)
                    End If
                    If AdjustStationSegments_ModernDegF = 1 And AdjustStationSegments_HistoricalDegC = 1 Then
                        ModernAM = DegFDegC(ModernAM)
                        ModernPM = DegFDegC(ModernPM)
                        ModernEve = DegFDegC(ModernEve)
                    End If
                    ' Each segment goes into month slot Daynum - 1, and the day count goes up by
                    ' one.
                    MonthlyOutput(Daynum - 1) = ModernAM + MonthlyOutput(Daynum - 1)
                    MonthlyOutput2(Daynum - 1) = ModernPM + MonthlyOutput2(Daynum - 1)
                    MonthlyOutput3(Daynum - 1) = ModernEve + MonthlyOutput3(Daynum - 1)
                    ' The day's mean of its three segments: readings 10, 20 and 15 add 15.
                    MonthlyOutput4(Daynum - 1) = ((ModernAM + ModernPM + ModernEve) / 3) + MonthlyOutput4(Daynum - 1)
                    OveralNumberOfEachMonth(Daynum - 1) = OveralNumberOfEachMonth(Daynum - 1) + 1
                End If

                ' Two-segment mode needs exactly two values per day.
                If AdjustStationSegments_HourlyTwo = 1 Then
                    If AdjustStationSegments_Time2Enabled = 0 Then
                        ' With segment two disabled, segment three's value fills the PM slot so
                        ' the code below handles both cases alike. MonthlyOutput3 stays zero in
                        ' this mode.
                        ModernPM = ModernEve
                    End If

                    ' The same unit conversion as in three-segment mode, applied to the two
                    ' values.
                    If ModernAM <> -99 And ModernPM <> -99 Then
                        If AdjustStationSegments_ModernDegC = 1 And AdjustStationSegments_HistoricalDegF = 1 Then
                            ModernAM = DegCDegF(ModernAM)
                            ModernPM = DegCDegF(ModernPM)
                        End If
                        If AdjustStationSegments_ModernDegF = 1 And AdjustStationSegments_HistoricalDegC = 1 Then
                            ModernAM = DegFDegC(ModernAM)
                            ModernPM = DegFDegC(ModernPM)
                        End If
                        MonthlyOutput(Daynum - 1) = ModernAM + MonthlyOutput(Daynum - 1)
                        MonthlyOutput2(Daynum - 1) = ModernPM + MonthlyOutput2(Daynum - 1)
                        ' Deviations in this mode are measured against a two-reading mean:
                        ' readings 10 and 20 add 15.
                        MonthlyOutput4(Daynum - 1) = ((ModernAM + ModernPM) / 2) + MonthlyOutput4(Daynum - 1)
                        OveralNumberOfEachMonth(Daynum - 1) = OveralNumberOfEachMonth(Daynum - 1) + 1
                    End If
                End If

                ' Howmany advances on every modern row, counted or not, so it stays aligned with
                ' the table rows.
                Howmany = Howmany + 1
                linecountH = linecountH + 1
                ' Percentage of all lines across the three passes; CInt rounds to the nearest
                ' whole number, halves to even.
                BarCount = CInt(((linecountH) / TotalLines) * (100))
                BackgroundRun.ReportProgress(BarCount)
            Loop
        Catch ex As Exception
            ' Same reporting and cleanup as for the table; the table reader was already closed.
            If YYYY <> 0 Then
                MsgBox("Error reading the modern data file at or near the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
            Else
                MsgBox("Error reading the modern data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
            End If
            sr.Close()
            sr2.Close()
            FileClose(1)
            FileClose(2)
            AdjustStationSegments_Exception = 1
            Exit Sub
        End Try

        ' Modern deviation per month. Example: January segment means 10, 20 and 15 with a
        ' daily-average mean of 15 give -5, 5 and 0. A month with no counted days divides 0 by 0,
        ' which for Double gives NaN rather than an exception.
        For i As Integer = 0 To 11
            SUMOutputAvg(i) = MonthlyOutput(i) / OveralNumberOfEachMonth(i) - MonthlyOutput4(i) / OveralNumberOfEachMonth(i)
            SUMOutputAvg2(i) = MonthlyOutput2(i) / OveralNumberOfEachMonth(i) - MonthlyOutput4(i) / OveralNumberOfEachMonth(i)
            SUMOutputAvg3(i) = MonthlyOutput3(i) / OveralNumberOfEachMonth(i) - MonthlyOutput4(i) / OveralNumberOfEachMonth(i)
        Next i

        ' Clears the accumulators so the historical pass can reuse them; the modern deviations are
        ' already stored.
        For i As Integer = 0 To 11
            MonthlyOutput(i) = 0
            MonthlyOutput2(i) = 0
            MonthlyOutput3(i) = 0
            MonthlyOutput4(i) = 0
            OveralNumberOfEachMonth(i) = 0
        Next i

        Dim lineitem As String

        ' Reset so a failure before the first historical date is reported as a heading problem.
        YYYY = 0
        ' sr still waits at the historical start row from the earlier rewind and skip, so this
        ' line is the heading and is dropped.
        lineitem = sr.ReadLine()
        linecountH = linecountH + 1

        Try
            ' One iteration per historical data row; any parse failure ends in the Catch below.
            Do While sr.Peek <> -1
                lineitem = sr.ReadLine()
                Dim lineitems() As String = lineitem.Split(vbTab)
                YYYY = CInt(lineitems(0))
                Daynum = CInt(lineitems(1))
                DOY = CInt(lineitems(2))
                ' HistColumn settings are 1-based column numbers, hence the - 1.
                HistoricalAM = CDbl(lineitems(AdjustStationSegments_HistColumn1 - 1))
                HistoricalPM = CDbl(lineitems(AdjustStationSegments_HistColumn2 - 1))

                ' In three-segment mode the third column is read, and the day counts only when all
                ' three values are present.
                If AdjustStationSegments_HourlyTwo = 0 Then
                    HistoricalEve = CDbl(lineitems(AdjustStationSegments_HistColumn3 - 1))
                    If HistoricalAM <> -99 And HistoricalPM <> -99 And HistoricalEve <> -99 Then
                        If AdjustStationSegments_HistoricalDegF = 1 Then
                            ' Plausibility check: in Fahrenheit, values below -40 or above 140
                            ' prompt the user; in Celsius, below -40 or above 60. Yes keeps the
                            ' value and continues. Each out-of-range value asks separately, so one
                            ' day can prompt up to three times.
                            If HistoricalAM < -40 Or HistoricalAM > 140 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalAM & " detected in the morning temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    ' Value 2 tells the completion handler that the user stopped
                                    ' the run, as opposed to 1 for a read failure.
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If HistoricalPM < -40 Or HistoricalPM > 140 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalPM & " detected in the afternoon temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If HistoricalEve < -40 Or HistoricalEve > 140 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalEve & " detected in the evening temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' The Celsius bounds share the lower limit of -40 but cap at 60; if both
                        ' historical unit flags were set, both checks would run.
                        If AdjustStationSegments_HistoricalDegC = 1 Then
                            If HistoricalAM < -40 Or HistoricalAM > 60 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalAM & " detected in the morning temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If HistoricalPM < -40 Or HistoricalPM > 60 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalPM & " detected in the afternoon temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If HistoricalEve < -40 Or HistoricalEve > 60 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalEve & " detected in the evening temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' The historical sums mirror the modern ones term for term, so both sets
                        ' of deviations are on the same basis.
                        MonthlyOutput(Daynum - 1) = HistoricalAM + MonthlyOutput(Daynum - 1)
                        MonthlyOutput2(Daynum - 1) = HistoricalPM + MonthlyOutput2(Daynum - 1)
                        MonthlyOutput3(Daynum - 1) = HistoricalEve + MonthlyOutput3(Daynum - 1)
                        MonthlyOutput4(Daynum - 1) = ((HistoricalAM + HistoricalPM + HistoricalEve) / 3) + MonthlyOutput4(Daynum - 1)
                        OveralNumberOfEachMonth(Daynum - 1) = OveralNumberOfEachMonth(Daynum - 1) + 1
                    End If
                End If

                ' Two-segment mode uses and checks only the first two historical columns;
                ' HistColumn3 is not read.
                If AdjustStationSegments_HourlyTwo = 1 Then
                    If HistoricalAM <> -99 And HistoricalPM <> -99 Then
                        ' Same bounds and outcomes as in three-segment mode, for two values.
                        If AdjustStationSegments_HistoricalDegF = 1 Then
                            If HistoricalAM < -40 Or HistoricalAM > 140 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalAM & " detected in the a.m. temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If HistoricalPM < -40 Or HistoricalPM > 140 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalPM & " detected in the p.m. temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                        End If
                        If AdjustStationSegments_HistoricalDegC = 1 Then
                            If HistoricalAM < -40 Or HistoricalAM > 60 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalAM & " detected in the a.m. temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If HistoricalPM < -40 Or HistoricalPM > 60 Then
                                Dim result As MsgBoxResult = MsgBox("Potential unrealistic temperature value of " & HistoricalPM & " detected in the p.m. temperature on the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".  Do you want to continue with the station adjustments?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "ZALVEBEX Tools - Adjust Station Segments")
                                If result = MsgBoxResult.No Then
                                    sr.Close()
                                    sr2.Close()
                                    FileClose(1)
                                    FileClose(2)
                                    AdjustStationSegments_Exception = 2
                                    Exit Sub
                                End If
                            End If
                        End If
                        MonthlyOutput(Daynum - 1) = HistoricalAM + MonthlyOutput(Daynum - 1)
                        MonthlyOutput2(Daynum - 1) = HistoricalPM + MonthlyOutput2(Daynum - 1)
                        ' The two-reading mean matches the modern pass in this mode.
                        MonthlyOutput4(Daynum - 1) = ((HistoricalAM + HistoricalPM) / 2) + MonthlyOutput4(Daynum - 1)
                        OveralNumberOfEachMonth(Daynum - 1) = OveralNumberOfEachMonth(Daynum - 1) + 1
                    End If
                End If

                ' Progress continues from where the modern pass left off.
                linecountH = linecountH + 1
                BarCount = CInt(((linecountH) / TotalLines) * (100))
                BackgroundRun.ReportProgress(BarCount)
            Loop
        Catch ex As Exception
            ' Read failures here set flag 1, unlike a refused plausibility prompt, which sets 2.
            If YYYY <> 0 Then
                MsgBox("Error reading the historical data file at or near the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
            Else
                MsgBox("Error reading the historical data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
            End If
            sr2.Close()
            sr.Close()
            FileClose(1)
            FileClose(2)
            AdjustStationSegments_Exception = 1
            Exit Sub
        End Try

        ' Historical deviations per month, by the same formula as the modern ones. Example:
        ' January means 8, 22 and 15 with a daily-average mean of 15 give -7, 7 and 0.
        For i As Integer = 0 To 11
            AnalyzeArray(i) = MonthlyOutput(i) / OveralNumberOfEachMonth(i) - MonthlyOutput4(i) / OveralNumberOfEachMonth(i)
            AMAdjustment(i) = MonthlyOutput2(i) / OveralNumberOfEachMonth(i) - MonthlyOutput4(i) / OveralNumberOfEachMonth(i)
            PMAdjustment(i) = MonthlyOutput3(i) / OveralNumberOfEachMonth(i) - MonthlyOutput4(i) / OveralNumberOfEachMonth(i)
        Next i

        ' Correction = modern deviation minus historical deviation. With the examples above:
        ' segment one gets -5 - (-7) = 2, segment two 5 - 7 = -2, segment three 0. Adding them
        ' makes a historical day's offsets match the modern ones: 8 + 2 = 10 and 22 - 2 = 20.
        For i As Integer = 0 To 11
            AMAdjustment2(i) = SUMOutputAvg(i) - AnalyzeArray(i)
            AMAdjustment3(i) = SUMOutputAvg2(i) - AMAdjustment(i)
            PMAdjustment2(i) = SUMOutputAvg3(i) - PMAdjustment(i)
        Next i

        ' Writes one adjustments row per month and segment, rounded to 4 decimals. The NA test
        ' uses the day counts refilled by the historical pass, not the modern ones.
        Select Case AdjustStationSegments_HourlyTwo
            Case 0
                ' A month's rows all show values or all show NA, decided by that month's
                ' historical day count.
                If OveralNumberOfEachMonth(0) <> 0 Then
                    ' The segment labels come from the AMTime, PMTime and EveTime settings, so the
                    ' rows read the same as the main output's column heading.
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(0), 4))
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(0), 4))
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(0), 4))
                Else
                    ' NA is written as text where a number would be, so a reader of this file must
                    ' accept both.
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(1) <> 0 Then
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(1), 4))
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(1), 4))
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(1), 4))
                Else
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(2) <> 0 Then
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(2), 4))
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(2), 4))
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(2), 4))
                Else
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(3) <> 0 Then
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(3), 4))
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(3), 4))
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(3), 4))
                Else
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(4) <> 0 Then
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(4), 4))
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(4), 4))
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(4), 4))
                Else
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(5) <> 0 Then
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(5), 4))
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(5), 4))
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(5), 4))
                Else
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(6) <> 0 Then
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(6), 4))
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(6), 4))
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(6), 4))
                Else
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(7) <> 0 Then
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(7), 4))
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(7), 4))
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(7), 4))
                Else
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(8) <> 0 Then
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(8), 4))
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(8), 4))
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(8), 4))
                Else
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(9) <> 0 Then
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(9), 4))
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(9), 4))
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(9), 4))
                Else
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(10) <> 0 Then
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(10), 4))
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(10), 4))
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(10), 4))
                Else
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(11) <> 0 Then
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(11), 4))
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(11), 4))
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & Math.Round(PMAdjustment2(11), 4))
                Else
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_EveTime & vbTab & vbTab & "NA")
                End If
            ' Two-segment mode writes two rows per month.
            Case 1
                If AdjustStationSegments_Time2Enabled = 0 Then
                    ' Matches the modern pass, where segment three's value took the PM slot. This
                    ' changes the field itself, so the label stays changed after the run.
                    AdjustStationSegments_PMTime = AdjustStationSegments_EveTime
                End If
                ' Same per-month NA test as in three-segment mode.
                If OveralNumberOfEachMonth(0) <> 0 Then
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(0), 4))
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(0), 4))
                Else
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jan" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(1) <> 0 Then
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(1), 4))
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(1), 4))
                Else
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Feb" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(2) <> 0 Then
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(2), 4))
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(2), 4))
                Else
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Mar" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(3) <> 0 Then
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(3), 4))
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(3), 4))
                Else
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Apr" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(4) <> 0 Then
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(4), 4))
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(4), 4))
                Else
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "May" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(5) <> 0 Then
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(5), 4))
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(5), 4))
                Else
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jun" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(6) <> 0 Then
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(6), 4))
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(6), 4))
                Else
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Jul" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(7) <> 0 Then
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(7), 4))
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(7), 4))
                Else
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Aug" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(8) <> 0 Then
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(8), 4))
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(8), 4))
                Else
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Sep" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(9) <> 0 Then
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(9), 4))
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(9), 4))
                Else
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Oct" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(10) <> 0 Then
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(10), 4))
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(10), 4))
                Else
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Nov" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
                If OveralNumberOfEachMonth(11) <> 0 Then
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & Math.Round(AMAdjustment2(11), 4))
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & Math.Round(AMAdjustment3(11), 4))
                Else
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_AMTime & vbTab & vbTab & "NA")
                    PrintLine(2, "Dec" & vbTab & AdjustStationSegments_PMTime & vbTab & vbTab & "NA")
                End If
        End Select

        ' The main output's column heading is written only now, after the adjustments file is
        ' complete, with three or two labels by mode.
        Select Case AdjustStationSegments_HourlyTwo
            Case 0
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & AdjustStationSegments_AMTime & vbTab & AdjustStationSegments_PMTime & vbTab & AdjustStationSegments_EveTime)
            Case 1
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & AdjustStationSegments_AMTime & vbTab & AdjustStationSegments_PMTime)
        End Select

        ' Second rewind of the historical file for the writing pass. The buffer is discarded first
        ' for the same reason as before.
        sr.DiscardBufferedData()
        sr.BaseStream.Seek(0, SeekOrigin.Begin)

        ' The same start-row skip as in the first historical pass, but these lines are not counted
        ' for progress, matching TotalLines.
        If AdjustStationSegments_HistRowStart <> 1 Then
            For Z As Integer = 0 To AdjustStationSegments_HistRowStart - 2
                lineitem = sr.ReadLine()
            Next
        End If

        ' The start row is read as a heading and counted.
        lineitem = sr.ReadLine()
        linecountH = linecountH + 1

        ' Writing pass: every data row produces one output row, whether or not it entered the
        ' sums.
        Try
            Do While sr.Peek <> -1
                lineitem = sr.ReadLine()
                Dim lineitems() As String = lineitem.Split(vbTab)
                YYYY = CInt(lineitems(0))
                Daynum = CInt(lineitems(1))
                DOY = CInt(lineitems(2))
                HistoricalAM = CDbl(lineitems(AdjustStationSegments_HistColumn1 - 1))
                HistoricalPM = CDbl(lineitems(AdjustStationSegments_HistColumn2 - 1))

                ' Each value is corrected on its own, so a day left out of the sums because one
                ' segment was missing still gets corrected values for the others.
                If AdjustStationSegments_HourlyTwo = 0 Then
                    HistoricalEve = CDbl(lineitems(AdjustStationSegments_HistColumn3 - 1))
                    ' Case -99 compares the Double exactly, so only a stored -99 is kept as
                    ' missing. Any other value gets its month's correction and is rounded to one
                    ' decimal, halves to even: 8.04 with a correction of 2 becomes 10.
                    Select Case HistoricalAM
                        Case -99
                            AdjustedHistoricalAM = -99
                        Case Else
                            ' Segment one uses AMAdjustment2, segment two AMAdjustment3 and
                            ' segment three PMAdjustment2, each indexed by the row's month.
                            AdjustedHistoricalAM = HistoricalAM + AMAdjustment2(Daynum - 1)
                            AdjustedHistoricalAM = Math.Round(AdjustedHistoricalAM, 1)
                    End Select
                    Select Case HistoricalPM
                        Case -99
                            AdjustedHistoricalPM = -99
                        Case Else
                            AdjustedHistoricalPM = HistoricalPM + AMAdjustment3(Daynum - 1)
                            AdjustedHistoricalPM = Math.Round(AdjustedHistoricalPM, 1)
                    End Select
                    Select Case HistoricalEve
                        Case -99
                            AdjustedHistoricalEve = -99
                        Case Else
                            AdjustedHistoricalEve = HistoricalEve + PMAdjustment2(Daynum - 1)
                            AdjustedHistoricalEve = Math.Round(AdjustedHistoricalEve, 1)
                    End Select
                    ' Output row: the three date fields as read, then the corrected values, tab
                    ' separated.
                    PrintLine(1, YYYY & vbTab & Daynum & vbTab & DOY & vbTab & AdjustedHistoricalAM & vbTab & AdjustedHistoricalPM & vbTab & AdjustedHistoricalEve)
                End If

                ' Two-segment mode writes the first two historical columns. The second is
                ' corrected by whichever modern segment filled the PM slot.
                If AdjustStationSegments_HourlyTwo = 1 Then
                    Select Case HistoricalAM
                        Case -99
                            AdjustedHistoricalAM = -99
                        Case Else
                            AdjustedHistoricalAM = HistoricalAM + AMAdjustment2(Daynum - 1)
                            AdjustedHistoricalAM = Math.Round(AdjustedHistoricalAM, 1)
                    End Select
                    Select Case HistoricalPM
                        Case -99
                            AdjustedHistoricalPM = -99
                        Case Else
                            ' AMAdjustment3 here came from the PM slot, which held segment three
                            ' whenever segment two was disabled.
                            AdjustedHistoricalPM = HistoricalPM + AMAdjustment3(Daynum - 1)
                            AdjustedHistoricalPM = Math.Round(AdjustedHistoricalPM, 1)
                    End Select
                    PrintLine(1, YYYY & vbTab & Daynum & vbTab & DOY & vbTab & AdjustedHistoricalAM & vbTab & AdjustedHistoricalPM)
                End If

                ' After this pass linecountH equals TotalLines, so the bar ends at 100.
                linecountH = linecountH + 1
                BarCount = CInt(((linecountH) / TotalLines) * (100))
                BackgroundRun.ReportProgress(BarCount)
            Loop
        Catch ex As Exception
            ' YYYY is not reset before this pass, so a failure on the first row shows the last
            ' date parsed in the previous pass.
            MsgBox("Error reading the historical data file at or near the following Year/Month/Day:  " & YYYY & "/" & Daynum & "/" & DOY & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Station Segments")
            sr2.Close()
            sr.Close()
            FileClose(1)
            FileClose(2)
            AdjustStationSegments_Exception = 1
            Exit Sub
        End Try

        ' On success the outputs and readers are closed, and this method leaves the exception flag
        ' untouched.
        FileClose(1)
        FileClose(2)
        sr2.Close()
        sr.Close()

    End Sub
#End Region

End Class
