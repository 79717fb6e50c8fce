' Screens historical daily temperature differences against monthly statistics built from a modern
' data file, all inside one BackgroundWorker DoWork handler. The steps run in a fixed order.
' First, optional per-row hour and minute values are loaded from a sunrise/sunset file. Next, both
' input files are counted and rewound for progress reporting. Then each modern row yields the
' absolute difference between two chosen times, filed by month, and each month's sorted values
' give the minimum, 5th percentile, mean, 95th percentile and maximum. Those rounded figures are
' written to file number 1 and then serve as thresholds that flag each historical row's
' morning-to-afternoon difference. The sunset arrays and the modern rows are matched only by
' position, through the shared Index counter.
Option Strict On
Imports System.IO
Imports ZedGraph
Imports System.Math
Imports System.ComponentModel

Partial Public Class IntTempRange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the BackgroundWorker's thread and takes all of its settings from the IntTempRange_
    ''' fields rather than from e, which it never reads. Its only results are the text written to
    ''' file number 1, the values passed to ReportProgress and, on a read failure or a user stop, a
    ''' code in IntTempRange_Exception. The successful path never writes that field, so it keeps
    ''' whatever value it held before the run.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Declare variables
        Dim LastDate As Date
        ' HistYear, HistMon and HistDay hold the date of the row last parsed from whichever file
        ' is being read, so each catch block can name that date in its message.
        Dim HistDay, HistMon As Integer
        ' tophourtemp1 and tophourtemp2 receive the minute-shifted values of one or two columns.
        ' The fixed-column options use only the first; the sunset options use both and then blend
        ' them.
        Dim tophourtemp1, tophourtemp2 As Double
        ' HistYear also marks progress. It starts at 0 and is zeroed again before the modern and
        ' historical loops, so a value of 0 inside a catch means no row year was parsed yet, and
        ' the message then points at the header rows.
        Dim HistYear As Integer
        ' ModernTemp1 and ModernTemp2 are the two values whose absolute difference becomes one
        ' monthly range. -99 is the missing-value marker for them and for every input field, and a
        ' range is stored only when neither is -99. TempCorrection is scratch space for each
        ' shift.
        Dim ModernTemp1, ModernTemp2, TempCorrection, SunsetTemp1, SunsetTemp2 As Double
        ' Per-month results, five per month: the minimum, maximum and mean, plus the 5th and 95th
        ' percentile entries of the sorted ranges. All are rounded to one decimal before they are
        ' printed and before they serve as flag thresholds for the historical rows.
        Dim MinJan, MaxJan, MeanJan, Pct5Jan, Pct95Jan As Double
        Dim MinFeb, MaxFeb, MeanFeb, Pct5Feb, Pct95Feb As Double
        Dim MinMar, MaxMar, MeanMar, Pct5Mar, Pct95Mar As Double
        Dim MinApr, MaxApr, MeanApr, Pct5Apr, Pct95Apr As Double
        Dim MinMay, MaxMay, MeanMay, Pct5May, Pct95May As Double
        Dim MinJun, MaxJun, MeanJun, Pct5Jun, Pct95Jun As Double
        Dim MinJul, MaxJul, MeanJul, Pct5Jul, Pct95Jul As Double
        Dim MinAug, MaxAug, MeanAug, Pct5Aug, Pct95Aug As Double
        Dim MinSep, MaxSep, MeanSep, Pct5Sep, Pct95Sep As Double
        Dim MinOct, MaxOct, MeanOct, Pct5Oct, Pct95Oct As Double
        Dim MinNov, MaxNov, MeanNov, Pct5Nov, Pct95Nov As Double
        Dim MinDec, MaxDec, MeanDec, Pct5Dec, Pct95Dec As Double
        ' One array of ranges per month. Each starts with a single slot and grows by one with
        ' ReDim Preserve for every accepted range. Once a month has any data, its array length
        ' equals its count, so sorting it mixes in no unused slots.
        Dim valueArrayJan, valueArrayFeb, valueArrayMar, valueArrayApr, valueArrayMay, valueArrayJun As Double()
        Dim valueArrayJul, valueArrayAug, valueArraySep, valueArrayOct, valueArrayNov, valueArrayDec As Double()
        ' Floating-point remainder that picks between the two index formulas in each percentile
        ' block.
        Dim Remainder As Double
        ' Running total, reset to zero before each month's mean.
        Dim sum As Double
        ' AMTempHist and PMTempHist come from the two chosen columns of a historical row. HistDiff
        ' is their rounded absolute difference, the value compared with the monthly thresholds.
        Dim AMTempHist, PMTempHist, HistDiff As Double
        Dim PercentDone As Integer
        ' Stays 0 until the first historical row has been read. After that, each row's date is
        ' compared with LastDate to find skipped days.
        Dim HistDateCheck As Integer
        ' CurrentDate is the date of the current historical row; datenow walks through the days
        ' missing between LastDate and it.
        Dim CurrentDate, datenow As Date
        Dim DataArray, HistArray, SunriseArray As String()
        ' SunFIN reads the modern file and HistFIN the historical file. Both stay open across all
        ' phases and are closed by each catch, by the count check, by each No answer and at the
        ' normal end.
        Dim SunFIN, HistFIN As StreamReader
        Dim SunLine, HistLine, SunriseLine As String
        ' Each month counter is both the number of ranges stored and the index of the next write.
        ' The check after the modern loop requires every counter to reach at least 2.
        Dim countJan As Integer = 0
        Dim countFeb As Integer = 0
        Dim countMar As Integer = 0
        Dim countApr As Integer = 0
        Dim countMay As Integer = 0
        Dim countJun As Integer = 0
        Dim countJul As Integer = 0
        Dim countAug As Integer = 0
        Dim countSep As Integer = 0
        Dim countOct As Integer = 0
        Dim countNov As Integer = 0
        Dim countDec As Integer = 0
        ' Sunset hour and minute for each sunrise-file row, indexed by row position. All four
        ' start with one slot. Only the pair or pairs the chosen options need are grown; the
        ' others keep one element and are never read.
        Dim SunsetHour1(0), SunsetMinute1(0), SunsetHour2(0), SunsetMinute2(0) As Integer
        ' Index is reused in turn: as the sunrise row number, as the modern row number that looks
        ' up that row's sunset entry, as the loop counter for the means and as the array slot for
        ' each percentile.
        Dim Index As Integer = 0

        'Open the output file and write the header
        FileOpen(1, IntTempRange_Output, OpenMode.Output)
        ' File number 1 stays open for the whole method, and OpenMode.Output starts it empty. Each
        ' catch, the count check, each No answer and the normal end call FileClose(1).
        PrintLine(1, IntTempRange_Header)
        PrintLine(1, "")

        'Initializing arrays
        ReDim valueArrayJan(0)
        ' The single slot lets the first accepted range of a month be written at index 0 without a
        ' resize. ReDim Preserve takes over from the second range on.
        ReDim valueArrayFeb(0)
        ReDim valueArrayMar(0)
        ReDim valueArrayApr(0)
        ReDim valueArrayMay(0)
        ReDim valueArrayJun(0)
        ReDim valueArrayJul(0)
        ReDim valueArrayAug(0)
        ReDim valueArraySep(0)
        ReDim valueArrayOct(0)
        ReDim valueArrayNov(0)
        ReDim valueArrayDec(0)

        'Open the modern and historical data files
        Try
            ' The historical reader is created first. If creating the modern reader then fails,
            ' the catch closes the historical one before rethrowing.
            HistFIN = New StreamReader(IntTempRange_HistoricalInput)
            SunFIN = New StreamReader(IntTempRange_ModernInput)
        Catch
            ' HistFIN is still Nothing when its own constructor was the one that failed, so it is
            ' closed only if it exists.
            If HistFIN IsNot Nothing Then HistFIN.Close()
            FileClose(1)
            ' The original exception is rethrown without setting IntTempRange_Exception.
            ' BackgroundWorker hands an exception that escapes DoWork to the RunWorkerCompleted
            ' handler as e.Error.
            Throw
        End Try
        ' The sunrise/sunset file is opened only when the first time option is 0 or the second is
        ' 6, the two options that read a per-row hour and minute from that file. For every other
        ' combination the sunset arrays keep their single unused slot.
        If IntTempRange_Time1 = 0 Or IntTempRange_Time2 = 6 Then
            Dim fileSR As StreamReader
            Try
                ' If this reader cannot be created, both data readers and file 1 are closed and
                ' the exception is rethrown, as above.
                fileSR = New StreamReader(IntTempRange_SunriseSunsetInput)
            Catch
                HistFIN.Close()
                SunFIN.Close()
                FileClose(1)
                Throw
            End Try
            If IntTempRange_SunriseSunsetDataStart <> 1 Then
                ' Skips IntTempRange_SunriseSunsetDataStart - 1 lines. With a value of 1 the If
                ' above skips nothing; with 3 the loop runs for counters 0 and 1 and skips two
                ' lines.
                For counter As Integer = 0 To IntTempRange_SunriseSunsetDataStart - 2
                    SunriseLine = fileSR.ReadLine()
                Next
            End If

            ' One more line is read and discarded, so the first row parsed is the one after the
            ' data-start position. With a value of 3, the first two lines are skipped above, the
            ' third is dropped here and the fourth is the first parsed.
            SunriseLine = fileSR.ReadLine()

            Try
                ' Peek returns -1 at the end of the stream, so the loop reads every remaining
                ' line. A blank or short line makes CInt or the array access throw, which lands in
                ' the catch below.
                While (fileSR.Peek <> -1)
                    ' Arrays grow only from the second row on, because the first row uses the slot
                    ' they were declared with. Only the arrays the chosen options need are grown,
                    ' so their length equals Index + 1 when the assignment runs.
                    If Index <> 0 Then
                        If IntTempRange_Time1 = 0 And IntTempRange_Time2 = 6 Then
                            ReDim Preserve SunsetHour1(Index), SunsetMinute1(Index), SunsetHour2(Index), SunsetMinute2(Index)
                        Else
                            If IntTempRange_Time1 = 0 Then
                                ReDim Preserve SunsetHour1(Index), SunsetMinute1(Index)
                            End If
                            If IntTempRange_Time2 = 6 Then
                                ReDim Preserve SunsetHour2(Index), SunsetMinute2(Index)
                            End If
                        End If
                    End If

                    SunriseLine = fileSR.ReadLine()
                    ' Fields are tab-separated, and columns 0 to 2 hold year, month and day. They
                    ' are parsed only so a failure can be reported by date; nothing compares them
                    ' with the dates of the modern rows.
                    SunriseArray = SunriseLine.Split(ControlChars.Tab)
                    HistYear = CInt(SunriseArray(0))
                    HistMon = CInt(SunriseArray(1))
                    HistDay = CInt(SunriseArray(2))
                    ' With both sunset options on, columns 3 to 6 supply hour and minute for the
                    ' first time, then hour and minute for the second. With only one on, that
                    ' option reads its hour and minute from columns 3 and 4.
                    If IntTempRange_Time1 = 0 And IntTempRange_Time2 = 6 Then
                        SunsetHour1(Index) = CInt(SunriseArray(3))
                        SunsetMinute1(Index) = CInt(SunriseArray(4))
                        SunsetHour2(Index) = CInt(SunriseArray(5))
                        SunsetMinute2(Index) = CInt(SunriseArray(6))
                    Else
                        If IntTempRange_Time1 = 0 Then
                            SunsetHour1(Index) = CInt(SunriseArray(3))
                            SunsetMinute1(Index) = CInt(SunriseArray(4))
                        End If
                        If IntTempRange_Time2 = 6 Then
                            SunsetHour2(Index) = CInt(SunriseArray(3))
                            SunsetMinute2(Index) = CInt(SunriseArray(4))
                        End If
                    End If

                    ' After the loop, Index equals the number of sunrise rows parsed. Modern row k
                    ' later reads sunset entry k, so the two files must list their days in the
                    ' same order and count.
                    Index += 1
                End While
            Catch ex As Exception
                ' HistYear is still 0 if the first data row failed before its year was parsed,
                ' which points to a wrong data-start row rather than a bad date.
                If HistYear <> 0 Then
                    MsgBox("Error reading the sunrise/sunset data file at or near the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
                Else
                    MsgBox("Error reading the sunrise/sunset data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
                End If

                'Close text streams
                HistFIN.Close()
                SunFIN.Close()
                fileSR.Close()

                FileClose(1)
                ' Code 1 marks a read failure. The method then returns normally instead of
                ' throwing, so RunWorkerCompleted sees no e.Error on this path, and file 1 keeps
                ' only the header written so far.
                IntTempRange_Exception = 1
                Exit Sub
            End Try
            ' Reached only after the whole sunrise file has parsed; the error path above closes
            ' this reader itself.
            fileSR.Close()
        End If

        ' linecount advances once per line consumed from the modern file and then the historical
        ' file, including the discarded line after each skipped header. linestotal is the matching
        ' total, so progress reaches 100 at the last historical row.
        Dim linecount As Integer = 0
        Dim linestotal1 As Integer = 0
        Dim linestotal2 As Integer = 0
        Dim linestotal As Integer = 0

        ' Both files are read once to the end only to count lines for the progress percentage,
        ' then rewound.
        While (SunFIN.Peek <> -1)
            SunLine = SunFIN.ReadLine()
            linestotal1 += 1
        End While

        While (HistFIN.Peek <> -1)
            HistLine = HistFIN.ReadLine()
            linestotal2 += 1
        End While

        ' DiscardBufferedData is needed before the seek because the StreamReader has already
        ' buffered text ahead of the stream position. Seeking only the base stream would leave
        ' that stale buffer to be read next.
        SunFIN.DiscardBufferedData()
        SunFIN.BaseStream.Seek(0, SeekOrigin.Begin)

        HistFIN.DiscardBufferedData()
        HistFIN.BaseStream.Seek(0, SeekOrigin.Begin)

        ' Skipped header lines are read and subtracted from the count. With 500 lines and
        ' IntTempRange_ModRowStart 3, two lines are skipped and linestotal1 becomes 498, which
        ' still includes the line discarded below.
        If IntTempRange_ModRowStart <> 1 Then
            For counter As Integer = 0 To IntTempRange_ModRowStart - 2
                SunLine = SunFIN.ReadLine()
            Next
            linestotal1 = linestotal1 - (IntTempRange_ModRowStart - 1)
        End If

        ' Same skip and subtraction for the historical file, using IntTempRange_HistRowStart.
        If IntTempRange_HistRowStart <> 1 Then
            For counter As Integer = 0 To IntTempRange_HistRowStart - 2
                HistLine = HistFIN.ReadLine()
            Next
            linestotal2 = linestotal2 - (IntTempRange_HistRowStart - 1)
        End If

        ' Example: 401 modern and 601 historical lines counted after the skips give 1002, so the
        ' modern pass ends near CInt(401 / 1002 * 100) = 40 percent.
        linestotal = linestotal1 + linestotal2

        ' Index restarts at 0 so that the first parsed modern row reads the first sunset entry.
        Index = 0

        'Read the modern data file
        HistYear = 0
        ' As with the sunrise file, the line at the data-start position is read and discarded.
        ' linecount counts it so that it stays in step with linestotal1.
        SunLine = SunFIN.ReadLine()
        linecount += 1
        Try
            While SunFIN.Peek <> -1

                SunLine = SunFIN.ReadLine()
                ' Columns 0 to 2 are year, month and day. The time options below pick other
                ' columns, either by a fixed index or by the row's sunset hour.
                DataArray = SunLine.Split(ControlChars.Tab)

                HistYear = CInt(DataArray(0))
                HistMon = CInt(DataArray(1))
                HistDay = CInt(DataArray(2))

                ' Both values restart at -99 on every row, so a value from an earlier row never
                ' carries over. A value changes only if its option's branch matches and its source
                ' columns hold no -99.
                ModernTemp1 = -99
                ModernTemp2 = -99

                'Check for the proper sunrise/sunset hours and to make sure bad data are screened.

                If IntTempRange_Time1 = 0 Then
                    ' Option 0 for the first time uses the sunset entry at the same position as
                    ' this row. If the sunrise file has fewer rows, SunsetHour1(Index) throws and
                    ' the catch below reports the modern row's date.
                    If SunsetHour1(Index) <> -99 And SunsetMinute1(Index) <> -99 Then
                        ' An hour h uses the four columns h + 1 to h + 4; with h = 17 that is
                        ' columns 18 to 21. All four must be present, because each of the two
                        ' shifted values borrows a neighbouring column.
                        If CDbl(DataArray(SunsetHour1(Index) + 1)) <> -99 And CDbl(DataArray(SunsetHour1(Index) + 2)) <> -99 And CDbl(DataArray(SunsetHour1(Index) + 3)) <> -99 And CDbl(DataArray(SunsetHour1(Index) + 4)) <> -99 Then
                            ' The shift is the difference between IntTempRange_SolarTime and
                            ' IntTempRange_TopHourCorrection, divided by 60. When SolarTime is
                            ' larger, each value moves toward the earlier column; otherwise it
                            ' moves toward the later column.
                            If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                                ' Worked example: columns h + 1 to h + 3 at 20, 18 and 16, with
                                ' SolarTime 30 and TopHourCorrection 0. The correction is (18 -
                                ' 20) * 0.5 = -1, so tophourtemp1 = 19; (16 - 18) * 0.5 = -1 gives
                                ' tophourtemp2 = 17.
                                TempCorrection = (CDbl(DataArray(SunsetHour1(Index) + 2)) - CDbl(DataArray(SunsetHour1(Index) + 1))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                                tophourtemp1 = CDbl(DataArray(SunsetHour1(Index) + 2)) - TempCorrection
                                TempCorrection = (CDbl(DataArray(SunsetHour1(Index) + 3)) - CDbl(DataArray(SunsetHour1(Index) + 2))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                                tophourtemp2 = CDbl(DataArray(SunsetHour1(Index) + 3)) - TempCorrection
                            ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                                ' This direction uses the later neighbour. With columns h + 2 to h
                                ' + 4 at 18, 16 and 14, SolarTime 0 and TopHourCorrection 30,
                                ' tophourtemp1 = 18 + (16 - 18) * 0.5 = 17 and tophourtemp2 = 16 +
                                ' (14 - 16) * 0.5 = 15.
                                TempCorrection = (CDbl(DataArray(SunsetHour1(Index) + 3)) - CDbl(DataArray(SunsetHour1(Index) + 2))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                                tophourtemp1 = CDbl(DataArray(SunsetHour1(Index) + 2)) + TempCorrection
                                TempCorrection = (CDbl(DataArray(SunsetHour1(Index) + 4)) - CDbl(DataArray(SunsetHour1(Index) + 3))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                                tophourtemp2 = CDbl(DataArray(SunsetHour1(Index) + 3)) + TempCorrection
                            End If

                            ' Blends the two shifted values by the sunset minute. tophourtemp1 =
                            ' 19, tophourtemp2 = 17 and minute 30 give 19 + (17 - 19) * 0.5 = 18;
                            ' a minute of 0 keeps tophourtemp1 unchanged.
                            TempCorrection = (tophourtemp2 - tophourtemp1) * (SunsetMinute1(Index) / 60)
                            SunsetTemp1 = tophourtemp1 + TempCorrection

                            ModernTemp1 = SunsetTemp1
                        End If
                    End If
                End If

                ' Because And evaluates every operand, each option test below parses its columns
                ' on every row, whatever option is chosen. Every row therefore needs numeric
                ' fields in columns 7 to 28, at least 29 fields in all, or the catch reports it.
                ' Option 1 centres on column 8 and borrows 7 or 9.
                If IntTempRange_Time1 = 1 And CDbl(DataArray(7)) <> -99 And CDbl(DataArray(8)) <> -99 And CDbl(DataArray(9)) <> -99 Then

                    ' Worked example for option 1: columns 7 and 8 at 10 and 14, with SolarTime 30
                    ' and TopHourCorrection 15. The correction is (14 - 10) * 15 / 60 = 1, so the
                    ' value is 13.
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(8)) - CDbl(DataArray(7))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(8)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        ' Example: column 9 at 18, SolarTime 10 and TopHourCorrection 25 give (18
                        ' - 14) * 15 / 60 = 1, added to column 8's 14 for 15. Equal settings give
                        ' a zero shift and leave the centre column unchanged.
                        TempCorrection = (CDbl(DataArray(9)) - CDbl(DataArray(8))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(8)) + TempCorrection
                    End If

                    ModernTemp1 = tophourtemp1
                End If

                ' Options 1 to 6 for the first time follow one pattern: option n centres on column
                ' n + 7. Option 2 therefore uses column 9, with neighbours 8 and 10.
                If IntTempRange_Time1 = 2 And CDbl(DataArray(8)) <> -99 And CDbl(DataArray(9)) <> -99 And CDbl(DataArray(10)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(9)) - CDbl(DataArray(8))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(9)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(10)) - CDbl(DataArray(9))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(9)) + TempCorrection
                    End If

                    ModernTemp1 = tophourtemp1
                End If

                ' Option 3 centres on column 10, with neighbours 9 and 11.
                If IntTempRange_Time1 = 3 And CDbl(DataArray(9)) <> -99 And CDbl(DataArray(10)) <> -99 And CDbl(DataArray(11)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(10)) - CDbl(DataArray(9))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(10)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(11)) - CDbl(DataArray(10))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(10)) + TempCorrection
                    End If

                    ModernTemp1 = tophourtemp1
                End If

                ' Option 4 centres on column 11, with neighbours 10 and 12.
                If IntTempRange_Time1 = 4 And CDbl(DataArray(10)) <> -99 And CDbl(DataArray(11)) <> -99 And CDbl(DataArray(12)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(11)) - CDbl(DataArray(10))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(11)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(12)) - CDbl(DataArray(11))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(11)) + TempCorrection
                    End If

                    ModernTemp1 = tophourtemp1
                End If

                ' Option 5 centres on column 12, with neighbours 11 and 13.
                If IntTempRange_Time1 = 5 And CDbl(DataArray(11)) <> -99 And CDbl(DataArray(12)) <> -99 And CDbl(DataArray(13)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(12)) - CDbl(DataArray(11))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(12)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(13)) - CDbl(DataArray(12))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(12)) + TempCorrection
                    End If

                    ModernTemp1 = tophourtemp1
                End If

                ' Option 6 centres on column 13, with neighbours 12 and 14. These columns overlap
                ' those read by the second time's options 0 and 1.
                If IntTempRange_Time1 = 6 And CDbl(DataArray(12)) <> -99 And CDbl(DataArray(13)) <> -99 And CDbl(DataArray(14)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(13)) - CDbl(DataArray(12))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(13)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(14)) - CDbl(DataArray(13))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(13)) + TempCorrection
                    End If

                    ModernTemp1 = tophourtemp1
                End If

                ' Option 7 takes column 28 as it stands, with no minute shift; -99 there leaves
                ' ModernTemp1 missing.
                If IntTempRange_Time1 = 7 And CDbl(DataArray(28)) <> -99 Then
                    ModernTemp1 = CDbl(DataArray(28))
                End If

                ' Second-time options 0 to 5 centre on column n + 14, so option 0 uses column 14
                ' with neighbours 13 and 15. The result passes through tophourtemp1 as scratch
                ' before landing in ModernTemp2.
                If IntTempRange_Time2 = 0 And CDbl(DataArray(13)) <> -99 And CDbl(DataArray(14)) <> -99 And CDbl(DataArray(15)) <> -99 Then

                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(14)) - CDbl(DataArray(13))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(14)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(15)) - CDbl(DataArray(14))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(14)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 1 centres on column 15, with neighbours 14 and 16.
                If IntTempRange_Time2 = 1 And CDbl(DataArray(14)) <> -99 And CDbl(DataArray(15)) <> -99 And CDbl(DataArray(16)) <> -99 Then

                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(15)) - CDbl(DataArray(14))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(15)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(16)) - CDbl(DataArray(15))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(15)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 2 centres on column 16, with neighbours 15 and 17.
                If IntTempRange_Time2 = 2 And CDbl(DataArray(15)) <> -99 And CDbl(DataArray(16)) <> -99 And CDbl(DataArray(17)) <> -99 Then

                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(16)) - CDbl(DataArray(15))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(16)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(17)) - CDbl(DataArray(16))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(16)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 3 centres on column 17, with neighbours 16 and 18.
                If IntTempRange_Time2 = 3 And CDbl(DataArray(16)) <> -99 And CDbl(DataArray(17)) <> -99 And CDbl(DataArray(18)) <> -99 Then

                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(17)) - CDbl(DataArray(16))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(17)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(18)) - CDbl(DataArray(17))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(17)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 4 centres on column 18, with neighbours 17 and 19.
                If IntTempRange_Time2 = 4 And CDbl(DataArray(17)) <> -99 And CDbl(DataArray(18)) <> -99 And CDbl(DataArray(19)) <> -99 Then

                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(18)) - CDbl(DataArray(17))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(18)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(19)) - CDbl(DataArray(18))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(18)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 5 centres on column 19, with neighbours 18 and 20.
                If IntTempRange_Time2 = 5 And CDbl(DataArray(18)) <> -99 And CDbl(DataArray(19)) <> -99 And CDbl(DataArray(20)) <> -99 Then

                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(19)) - CDbl(DataArray(18))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(19)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(20)) - CDbl(DataArray(19))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(19)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 6 repeats the sunset interpolation for the second time, using SunsetHour2
                ' and SunsetMinute2 at the same row position. tophourtemp1 and tophourtemp2 are
                ' reused here after ModernTemp1 has already taken its value.
                If IntTempRange_Time2 = 6 Then
                    If SunsetHour2(Index) <> -99 And SunsetMinute2(Index) <> -99 Then
                        If CDbl(DataArray(SunsetHour2(Index) + 1)) <> -99 And CDbl(DataArray(SunsetHour2(Index) + 2)) <> -99 And CDbl(DataArray(SunsetHour2(Index) + 3)) <> -99 And CDbl(DataArray(SunsetHour2(Index) + 4)) <> -99 Then
                            If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                                TempCorrection = (CDbl(DataArray(SunsetHour2(Index) + 2)) - CDbl(DataArray(SunsetHour2(Index) + 1))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                                tophourtemp1 = CDbl(DataArray(SunsetHour2(Index) + 2)) - TempCorrection
                                TempCorrection = (CDbl(DataArray(SunsetHour2(Index) + 3)) - CDbl(DataArray(SunsetHour2(Index) + 2))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                                tophourtemp2 = CDbl(DataArray(SunsetHour2(Index) + 3)) - TempCorrection
                            ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                                TempCorrection = (CDbl(DataArray(SunsetHour2(Index) + 3)) - CDbl(DataArray(SunsetHour2(Index) + 2))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                                tophourtemp1 = CDbl(DataArray(SunsetHour2(Index) + 2)) + TempCorrection
                                TempCorrection = (CDbl(DataArray(SunsetHour2(Index) + 4)) - CDbl(DataArray(SunsetHour2(Index) + 3))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                                tophourtemp2 = CDbl(DataArray(SunsetHour2(Index) + 3)) + TempCorrection
                            End If
                            TempCorrection = (tophourtemp2 - tophourtemp1) * (SunsetMinute2(Index) / 60)
                            SunsetTemp2 = tophourtemp1 + TempCorrection
                            ModernTemp2 = SunsetTemp2
                        End If
                    End If
                End If

                ' Options 7 to 12 centre on column n + 13, so option 7 uses column 20 and option
                ' 12 uses column 25, each with one neighbour on either side.
                If IntTempRange_Time2 = 7 And CDbl(DataArray(19)) <> -99 And CDbl(DataArray(20)) <> -99 And CDbl(DataArray(21)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(20)) - CDbl(DataArray(19))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(20)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(21)) - CDbl(DataArray(20))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(20)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 8 centres on column 21, with neighbours 20 and 22.
                If IntTempRange_Time2 = 8 And CDbl(DataArray(20)) <> -99 And CDbl(DataArray(21)) <> -99 And CDbl(DataArray(22)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(21)) - CDbl(DataArray(20))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(21)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(22)) - CDbl(DataArray(21))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(21)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                If IntTempRange_Time2 = 9 And CDbl(DataArray(21)) <> -99 And CDbl(DataArray(22)) <> -99 And CDbl(DataArray(23)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(22)) - CDbl(DataArray(21))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(22)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(23)) - CDbl(DataArray(22))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(22)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 10 centres on column 23, with neighbours 22 and 24.
                If IntTempRange_Time2 = 10 And CDbl(DataArray(22)) <> -99 And CDbl(DataArray(23)) <> -99 And CDbl(DataArray(24)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(23)) - CDbl(DataArray(22))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(23)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(24)) - CDbl(DataArray(23))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(23)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                If IntTempRange_Time2 = 11 And CDbl(DataArray(23)) <> -99 And CDbl(DataArray(24)) <> -99 And CDbl(DataArray(25)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(24)) - CDbl(DataArray(23))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(24)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(25)) - CDbl(DataArray(24))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(24)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                If IntTempRange_Time2 = 12 And CDbl(DataArray(24)) <> -99 And CDbl(DataArray(25)) <> -99 And CDbl(DataArray(26)) <> -99 Then
                    If IntTempRange_SolarTime > IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(25)) - CDbl(DataArray(24))) * ((IntTempRange_SolarTime - IntTempRange_TopHourCorrection) / 60)
                        tophourtemp1 = CDbl(DataArray(25)) - TempCorrection

                    ElseIf IntTempRange_SolarTime <= IntTempRange_TopHourCorrection Then
                        TempCorrection = (CDbl(DataArray(26)) - CDbl(DataArray(25))) * ((IntTempRange_TopHourCorrection - IntTempRange_SolarTime) / 60)
                        tophourtemp1 = CDbl(DataArray(25)) + TempCorrection
                    End If

                    ModernTemp2 = tophourtemp1
                End If

                ' Option 13 takes column 27 as it stands, with no minute shift.
                If IntTempRange_Time2 = 13 And CDbl(DataArray(27)) <> -99 Then
                    ModernTemp2 = CDbl(DataArray(27))
                End If

                'Check for bad data and times
                If ModernTemp1 <> -99 And ModernTemp2 <> -99 Then
                    'Convert the modern values from Deg C to Deg F if necessary
                    If IntTempRange_ModernDegC = 1 And IntTempRange_HistoricalDegF = 1 Then
                        ' Conversion happens only when the modern and historical units differ, so
                        ' the ranges end up in the historical file's unit before they become
                        ' thresholds. With matching units, or any other flag combination, both
                        ' values pass unchanged.
                        ModernTemp2 = DegCDegF(ModernTemp2)
                        ModernTemp1 = DegCDegF(ModernTemp1)
                    End If

                    'Convert the modern values from Deg F to Deg C if necessary
                    If IntTempRange_ModernDegF = 1 And IntTempRange_HistoricalDegC = 1 Then
                        ModernTemp2 = DegFDegC(ModernTemp2)
                        ModernTemp1 = DegFDegC(ModernTemp1)
                    End If

                    ' HistMon here is the modern row's month. A month outside 1 to 12 matches no
                    ' case and its range is dropped, though Index still advances below.
                    Select Case HistMon

                        Case 1
                            ' Grows the array by one before the write once it already holds data.
                            ' With countJan = 3, ReDim Preserve valueArrayJan(3) makes four slots
                            ' and the new range goes into slot 3.
                            If countJan <> 0 Then
                                ReDim Preserve valueArrayJan(countJan)
                            End If
                            ' Abs makes the range independent of which of the two values is
                            ' larger: ModernTemp1 = 12.5 and ModernTemp2 = 9.0 store 3.5.
                            valueArrayJan(countJan) = Abs(ModernTemp2 - ModernTemp1)
                            countJan += 1

                        Case 2
                            If countFeb <> 0 Then
                                ReDim Preserve valueArrayFeb(countFeb)
                            End If
                            valueArrayFeb(countFeb) = Abs(ModernTemp2 - ModernTemp1)
                            countFeb += 1

                        ' Same grow-then-write step for March; each month keeps its own array and
                        ' counter.
                        Case 3
                            If countMar <> 0 Then
                                ReDim Preserve valueArrayMar(countMar)
                            End If
                            valueArrayMar(countMar) = Abs(ModernTemp2 - ModernTemp1)
                            countMar += 1

                        Case 4
                            If countApr <> 0 Then
                                ReDim Preserve valueArrayApr(countApr)
                            End If
                            valueArrayApr(countApr) = Abs(ModernTemp2 - ModernTemp1)
                            countApr += 1

                        Case 5
                            If countMay <> 0 Then
                                ReDim Preserve valueArrayMay(countMay)
                            End If
                            valueArrayMay(countMay) = Abs(ModernTemp2 - ModernTemp1)
                            countMay += 1

                        Case 6
                            If countJun <> 0 Then
                                ReDim Preserve valueArrayJun(countJun)
                            End If
                            valueArrayJun(countJun) = Abs(ModernTemp2 - ModernTemp1)
                            countJun += 1

                        Case 7
                            If countJul <> 0 Then
                                ReDim Preserve valueArrayJul(countJul)
                            End If
                            valueArrayJul(countJul) = Abs(ModernTemp2 - ModernTemp1)
                            countJul += 1

                        Case 8
                            If countAug <> 0 Then
                                ReDim Preserve valueArrayAug(countAug)
                            End If
                            valueArrayAug(countAug) = Abs(ModernTemp2 - ModernTemp1)
                            countAug += 1

                        Case 9
                            If countSep <> 0 Then
                                ReDim Preserve valueArraySep(countSep)
                            End If
                            valueArraySep(countSep) = Abs(ModernTemp2 - ModernTemp1)
                            countSep += 1

                        Case 10
                            If countOct <> 0 Then
                                ReDim Preserve valueArrayOct(countOct)
                            End If
                            valueArrayOct(countOct) = Abs(ModernTemp2 - ModernTemp1)
                            countOct += 1

                        Case 11
                            If countNov <> 0 Then
                                ReDim Preserve valueArrayNov(countNov)
                            End If
                            valueArrayNov(countNov) = Abs(ModernTemp2 - ModernTemp1)
                            countNov += 1

                        Case 12
                            If countDec <> 0 Then
                                ReDim Preserve valueArrayDec(countDec)
                            End If
                            valueArrayDec(countDec) = Abs(ModernTemp2 - ModernTemp1)
                            countDec += 1

                    End Select
                End If
                ' Index advances for every modern row, including rows whose values were missing or
                ' whose month matched no case, so the next row still lines up with the next sunset
                ' entry.
                Index += 1
                linecount += 1
                ' linecount / linestotal is a Double division. CInt then rounds to the nearest
                ' integer, with ties to even.
                PercentDone = CInt(linecount / linestotal * 100)
                ' ReportProgress throws InvalidOperationException when the worker's
                ' WorkerReportsProgress is False. Here that would land in the catch below and be
                ' reported as a modern-file read error.
                BackgroundRun.ReportProgress(PercentDone)
            End While

        Catch ex As Exception
            ' Any exception in the modern pass ends up here: a bad number, a short row, a sunset
            ' hour whose columns run past the row, or a sunset index past the last sunrise row.
            If HistYear <> 0 Then
                MsgBox("Error reading the modern data file at or near the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
            Else
                MsgBox("Error reading the modern data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
            End If

            'Close text streams
            HistFIN.Close()
            SunFIN.Close()

            FileClose(1)
            ' Same read-failure code as the sunrise case. No statistics have been written, so file
            ' 1 holds only its header.
            IntTempRange_Exception = 1
            Exit Sub
        End Try

        ' The minimum, maximum and percentile slots below need at least two ranges in each month.
        If countJan < 2 Or countFeb < 2 Or countMar < 2 Or countApr < 2 Or countMay < 2 Or countJun < 2 Or countJul < 2 Or countAug < 2 Or countSep < 2 Or countOct < 2 Or countNov < 2 Or countDec < 2 Then
            ' Or tests every month, so a single month with fewer than two ranges stops the run
            ' with code 1 before any statistics are written. An empty month would still hold only
            ' its initial 0 slot.
            MsgBox("The modern data file needs at least two interhourly temperature ranges in every month.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
            HistFIN.Close()
            SunFIN.Close()
            FileClose(1)
            IntTempRange_Exception = 1
            Exit Sub
        End If

        'Sort data in order from lowest to highest.
        Array.Sort(valueArrayJan)
        ' Array.Sort orders each month ascending, in place. Since each array's length equals its
        ' count, the minimum sits at index 0 and the maximum at count - 1.
        Array.Sort(valueArrayFeb)
        Array.Sort(valueArrayMar)
        Array.Sort(valueArrayApr)
        Array.Sort(valueArrayMay)
        Array.Sort(valueArrayJun)
        Array.Sort(valueArrayJul)
        Array.Sort(valueArrayAug)
        Array.Sort(valueArraySep)
        Array.Sort(valueArrayOct)
        Array.Sort(valueArrayNov)
        Array.Sort(valueArrayDec)

        'Calculations:  Minimum, Mean, Maximum, 5 percentile, 95 percentile
        MinJan = valueArrayJan(0)
        MaxJan = valueArrayJan(countJan - 1)
        MinFeb = valueArrayFeb(0)
        MaxFeb = valueArrayFeb(countFeb - 1)
        MinMar = valueArrayMar(0)
        MaxMar = valueArrayMar(countMar - 1)
        MinApr = valueArrayApr(0)
        MaxApr = valueArrayApr(countApr - 1)
        MinMay = valueArrayMay(0)
        MaxMay = valueArrayMay(countMay - 1)
        MinJun = valueArrayJun(0)
        MaxJun = valueArrayJun(countJun - 1)
        MinJul = valueArrayJul(0)
        MaxJul = valueArrayJul(countJul - 1)
        MinAug = valueArrayAug(0)
        MaxAug = valueArrayAug(countAug - 1)
        MinSep = valueArraySep(0)
        MaxSep = valueArraySep(countSep - 1)
        MinOct = valueArrayOct(0)
        MaxOct = valueArrayOct(countOct - 1)
        MinNov = valueArrayNov(0)
        MaxNov = valueArrayNov(countNov - 1)
        MinDec = valueArrayDec(0)
        MaxDec = valueArrayDec(countDec - 1)

        sum = 0
        ' Index's row-position role is over, so it serves as the summing loop counter here, and
        ' sum is reset before each month.
        For Index = 0 To countJan - 1
            sum += valueArrayJan(Index)
        Next
        ' Example: January ranges 2.0, 3.5 and 6.5 sum to 12.0, so MeanJan is 4.0 before rounding.
        MeanJan = sum / countJan

        sum = 0
        For Index = 0 To countFeb - 1
            sum += valueArrayFeb(Index)
        Next
        MeanFeb = sum / countFeb

        sum = 0
        For Index = 0 To countMar - 1
            sum += valueArrayMar(Index)
        Next
        MeanMar = sum / countMar

        sum = 0
        For Index = 0 To countApr - 1
            sum += valueArrayApr(Index)
        Next
        MeanApr = sum / countApr

        sum = 0
        For Index = 0 To countMay - 1
            sum += valueArrayMay(Index)
        Next
        MeanMay = sum / countMay

        sum = 0
        For Index = 0 To countJun - 1
            sum += valueArrayJun(Index)
        Next
        MeanJun = sum / countJun

        sum = 0
        For Index = 0 To countJul - 1
            sum += valueArrayJul(Index)
        Next
        MeanJul = sum / countJul

        sum = 0
        For Index = 0 To countAug - 1
            sum += valueArrayAug(Index)
        Next
        MeanAug = sum / countAug

        sum = 0
        For Index = 0 To countSep - 1
            sum += valueArraySep(Index)
        Next
        MeanSep = sum / countSep

        sum = 0
        For Index = 0 To countOct - 1
            sum += valueArrayOct(Index)
        Next
        MeanOct = sum / countOct

        sum = 0
        For Index = 0 To countNov - 1
            sum += valueArrayNov(Index)
        Next
        MeanNov = sum / countNov

        sum = 0
        For Index = 0 To countDec - 1
            sum += valueArrayDec(Index)
        Next
        MeanDec = sum / countDec

        'January percentiles
        Remainder = countJan Mod (1 / 0.05)
        ' count Mod (1 / 0.05) is count Mod 20. When the count is a multiple of 20, count * 0.05
        ' is a whole number k, and the k-th sorted value, in slot k - 1, is taken.
        If Remainder = 0 Then
            Index = CInt(countJan * 0.05)
            ' Example: 40 January ranges give Index 2, so the second-lowest value,
            ' valueArrayJan(1), becomes the 5th percentile.
            Pct5Jan = valueArrayJan(Index - 1)
        Else
            ' Otherwise Fix truncates and that slot is read directly. 31 ranges give 1.55, so
            ' Index is 1 and slot 1 is used; 2 to 19 ranges give Index 0, so the 5th percentile
            ' equals the minimum.
            Index = CInt(Fix(countJan * 0.05))
            Pct5Jan = valueArrayJan(Index)
        End If
        ' The 95th percentile uses count Mod (1 / 0.95), a floating-point remainder. Both branches
        ' read slot Index - 1; they differ only in turning count * 0.95 into Index by CInt
        ' rounding or by Fix truncation.
        Remainder = countJan Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countJan * 0.95)
            ' For 40 ranges, count * 0.95 is 38 by either formula, so slot 37, the third-highest
            ' value, is taken.
            Pct95Jan = valueArrayJan(Index - 1)
        Else
            Index = CInt(Fix(countJan * 0.95))
            ' Fix truncates here. 31 ranges give 29.45, Index 29 and slot 28; 2 ranges give 1.9,
            ' Index 1 and slot 0, so with two ranges the 95th percentile equals the minimum.
            Pct95Jan = valueArrayJan(Index - 1)
        End If

        'February percentiles
        Remainder = countFeb Mod (1 / 0.05)
        ' February through December repeat January's 5th and 95th percentile rules, each with its
        ' own count and array.
        If Remainder = 0 Then
            Index = CInt(countFeb * 0.05)
            Pct5Feb = valueArrayFeb(Index - 1)
        Else
            Index = CInt(Fix(countFeb * 0.05))
            Pct5Feb = valueArrayFeb(Index)
        End If
        Remainder = countFeb Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countFeb * 0.95)
            Pct95Feb = valueArrayFeb(Index - 1)
        Else
            Index = CInt(Fix(countFeb * 0.95))
            Pct95Feb = valueArrayFeb(Index - 1)
        End If

        'March percentiles
        Remainder = countMar Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countMar * 0.05)
            Pct5Mar = valueArrayMar(Index - 1)
        Else
            Index = CInt(Fix(countMar * 0.05))
            Pct5Mar = valueArrayMar(Index)
        End If
        Remainder = countMar Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countMar * 0.95)
            Pct95Mar = valueArrayMar(Index - 1)
        Else
            Index = CInt(Fix(countMar * 0.95))
            Pct95Mar = valueArrayMar(Index - 1)
        End If

        'April percentiles
        Remainder = countApr Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countApr * 0.05)
            Pct5Apr = valueArrayApr(Index - 1)
        Else
            Index = CInt(Fix(countApr * 0.05))
            Pct5Apr = valueArrayApr(Index)
        End If
        Remainder = countApr Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countApr * 0.95)
            Pct95Apr = valueArrayApr(Index - 1)
        Else
            Index = CInt(Fix(countApr * 0.95))
            Pct95Apr = valueArrayApr(Index - 1)
        End If

        'May percentiles
        Remainder = countMay Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countMay * 0.05)
            Pct5May = valueArrayMay(Index - 1)
        Else
            Index = CInt(Fix(countMay * 0.05))
            Pct5May = valueArrayMay(Index)
        End If
        Remainder = countMay Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countMay * 0.95)
            Pct95May = valueArrayMay(Index - 1)
        Else
            Index = CInt(Fix(countMay * 0.95))
            Pct95May = valueArrayMay(Index - 1)
        End If

        'June percentiles
        Remainder = countJun Mod (1 / 0.05)
        ' June follows the same two rules; with 60 ranges, the 5th percentile is slot 2 and the
        ' 95th is slot 56.
        If Remainder = 0 Then
            Index = CInt(countJun * 0.05)
            Pct5Jun = valueArrayJun(Index - 1)
        Else
            Index = CInt(Fix(countJun * 0.05))
            Pct5Jun = valueArrayJun(Index)
        End If
        Remainder = countJun Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countJun * 0.95)
            Pct95Jun = valueArrayJun(Index - 1)
        Else
            Index = CInt(Fix(countJun * 0.95))
            Pct95Jun = valueArrayJun(Index - 1)
        End If

        'July percentiles
        Remainder = countJul Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countJul * 0.05)
            Pct5Jul = valueArrayJul(Index - 1)
        Else
            Index = CInt(Fix(countJul * 0.05))
            Pct5Jul = valueArrayJul(Index)
        End If
        Remainder = countJul Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countJul * 0.95)
            Pct95Jul = valueArrayJul(Index - 1)
        Else
            Index = CInt(Fix(countJul * 0.95))
            Pct95Jul = valueArrayJul(Index - 1)
        End If

        'August percentiles
        Remainder = countAug Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countAug * 0.05)
            Pct5Aug = valueArrayAug(Index - 1)
        Else
            Index = CInt(Fix(countAug * 0.05))
            Pct5Aug = valueArrayAug(Index)
        End If
        Remainder = countAug Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countAug * 0.95)
            Pct95Aug = valueArrayAug(Index - 1)
        Else
            Index = CInt(Fix(countAug * 0.95))
            Pct95Aug = valueArrayAug(Index - 1)
        End If

        'September percentiles
        Remainder = countSep Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countSep * 0.05)
            Pct5Sep = valueArraySep(Index - 1)
        Else
            Index = CInt(Fix(countSep * 0.05))
            Pct5Sep = valueArraySep(Index)
        End If
        Remainder = countSep Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countSep * 0.95)
            Pct95Sep = valueArraySep(Index - 1)
        Else
            Index = CInt(Fix(countSep * 0.95))
            Pct95Sep = valueArraySep(Index - 1)
        End If

        'October percentiles
        Remainder = countOct Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countOct * 0.05)
            Pct5Oct = valueArrayOct(Index - 1)
        Else
            Index = CInt(Fix(countOct * 0.05))
            Pct5Oct = valueArrayOct(Index)
        End If
        Remainder = countOct Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countOct * 0.95)
            Pct95Oct = valueArrayOct(Index - 1)
        Else
            Index = CInt(Fix(countOct * 0.95))
            Pct95Oct = valueArrayOct(Index - 1)
        End If

        'November percentiles
        Remainder = countNov Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countNov * 0.05)
            Pct5Nov = valueArrayNov(Index - 1)
        Else
            Index = CInt(Fix(countNov * 0.05))
            Pct5Nov = valueArrayNov(Index)
        End If
        Remainder = countNov Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countNov * 0.95)
            Pct95Nov = valueArrayNov(Index - 1)
        Else
            Index = CInt(Fix(countNov * 0.95))
            Pct95Nov = valueArrayNov(Index - 1)
        End If

        'December percentiles
        Remainder = countDec Mod (1 / 0.05)
        If Remainder = 0 Then
            Index = CInt(countDec * 0.05)
            Pct5Dec = valueArrayDec(Index - 1)
        Else
            Index = CInt(Fix(countDec * 0.05))
            Pct5Dec = valueArrayDec(Index)
        End If
        Remainder = countDec Mod (1 / 0.95)
        If Remainder = 0 Then
            Index = CInt(countDec * 0.95)
            Pct95Dec = valueArrayDec(Index - 1)
        Else
            Index = CInt(Fix(countDec * 0.95))
            Pct95Dec = valueArrayDec(Index - 1)
        End If

        'Round to 1 decimal place
        MinJan = Round(MinJan, 1)
        ' Math.Round with one digit rounds midpoints to even by default. The rounded figures are
        ' both what is printed and the thresholds for flagging, so each historical difference is
        ' compared with exactly the value shown in the output.
        MaxJan = Round(MaxJan, 1)
        MeanJan = Round(MeanJan, 1)
        Pct5Jan = Round(Pct5Jan, 1)
        Pct95Jan = Round(Pct95Jan, 1)
        MinFeb = Round(MinFeb, 1)
        MaxFeb = Round(MaxFeb, 1)
        MeanFeb = Round(MeanFeb, 1)
        Pct5Feb = Round(Pct5Feb, 1)
        Pct95Feb = Round(Pct95Feb, 1)
        MinMar = Round(MinMar, 1)
        MaxMar = Round(MaxMar, 1)
        MeanMar = Round(MeanMar, 1)
        Pct5Mar = Round(Pct5Mar, 1)
        Pct95Mar = Round(Pct95Mar, 1)
        MinApr = Round(MinApr, 1)
        MaxApr = Round(MaxApr, 1)
        MeanApr = Round(MeanApr, 1)
        Pct5Apr = Round(Pct5Apr, 1)
        Pct95Apr = Round(Pct95Apr, 1)
        MinMay = Round(MinMay, 1)
        MaxMay = Round(MaxMay, 1)
        MeanMay = Round(MeanMay, 1)
        Pct5May = Round(Pct5May, 1)
        Pct95May = Round(Pct95May, 1)
        MinJun = Round(MinJun, 1)
        MaxJun = Round(MaxJun, 1)
        MeanJun = Round(MeanJun, 1)
        Pct5Jun = Round(Pct5Jun, 1)
        Pct95Jun = Round(Pct95Jun, 1)
        MinJul = Round(MinJul, 1)
        MaxJul = Round(MaxJul, 1)
        MeanJul = Round(MeanJul, 1)
        Pct5Jul = Round(Pct5Jul, 1)
        Pct95Jul = Round(Pct95Jul, 1)
        MinAug = Round(MinAug, 1)
        MaxAug = Round(MaxAug, 1)
        MeanAug = Round(MeanAug, 1)
        Pct5Aug = Round(Pct5Aug, 1)
        Pct95Aug = Round(Pct95Aug, 1)
        MinSep = Round(MinSep, 1)
        MaxSep = Round(MaxSep, 1)
        MeanSep = Round(MeanSep, 1)
        Pct5Sep = Round(Pct5Sep, 1)
        Pct95Sep = Round(Pct95Sep, 1)
        MinOct = Round(MinOct, 1)
        MaxOct = Round(MaxOct, 1)
        MeanOct = Round(MeanOct, 1)
        Pct5Oct = Round(Pct5Oct, 1)
        Pct95Oct = Round(Pct95Oct, 1)
        MinNov = Round(MinNov, 1)
        MaxNov = Round(MaxNov, 1)
        MeanNov = Round(MeanNov, 1)
        Pct5Nov = Round(Pct5Nov, 1)
        Pct95Nov = Round(Pct95Nov, 1)
        MinDec = Round(MinDec, 1)
        MaxDec = Round(MaxDec, 1)
        MeanDec = Round(MeanDec, 1)
        Pct5Dec = Round(Pct5Dec, 1)
        Pct95Dec = Round(Pct95Dec, 1)

        'Write the modern monthly values to the output text file
        PrintLine(1, "Modern Interhourly Temperatures:")
        PrintLine(1, "")
        ' The printed column order is Min, 5th, Mean, 95th, Max, which differs from the order in
        ' which the values were computed. The twelve month rows below must keep that same order.
        PrintLine(1, "Month" & vbTab & "Min" & vbTab & "5th" & vbTab & "Mean" & vbTab & "95th" & vbTab & "Max")
        ' Concatenating a Double with & formats it with the current culture, so the decimal
        ' separator in the output follows the machine's settings.
        PrintLine(1, "Jan" & vbTab & MinJan & vbTab & Pct5Jan & vbTab & MeanJan & vbTab & Pct95Jan & vbTab & MaxJan)
        PrintLine(1, "Feb" & vbTab & MinFeb & vbTab & Pct5Feb & vbTab & MeanFeb & vbTab & Pct95Feb & vbTab & MaxFeb)
        PrintLine(1, "Mar" & vbTab & MinMar & vbTab & Pct5Mar & vbTab & MeanMar & vbTab & Pct95Mar & vbTab & MaxMar)
        PrintLine(1, "Apr" & vbTab & MinApr & vbTab & Pct5Apr & vbTab & MeanApr & vbTab & Pct95Apr & vbTab & MaxApr)
        PrintLine(1, "May" & vbTab & MinMay & vbTab & Pct5May & vbTab & MeanMay & vbTab & Pct95May & vbTab & MaxMay)
        PrintLine(1, "Jun" & vbTab & MinJun & vbTab & Pct5Jun & vbTab & MeanJun & vbTab & Pct95Jun & vbTab & MaxJun)
        PrintLine(1, "Jul" & vbTab & MinJul & vbTab & Pct5Jul & vbTab & MeanJul & vbTab & Pct95Jul & vbTab & MaxJul)
        PrintLine(1, "Aug" & vbTab & MinAug & vbTab & Pct5Aug & vbTab & MeanAug & vbTab & Pct95Aug & vbTab & MaxAug)
        PrintLine(1, "Sep" & vbTab & MinSep & vbTab & Pct5Sep & vbTab & MeanSep & vbTab & Pct95Sep & vbTab & MaxSep)
        PrintLine(1, "Oct" & vbTab & MinOct & vbTab & Pct5Oct & vbTab & MeanOct & vbTab & Pct95Oct & vbTab & MaxOct)
        PrintLine(1, "Nov" & vbTab & MinNov & vbTab & Pct5Nov & vbTab & MeanNov & vbTab & Pct95Nov & vbTab & MaxNov)
        PrintLine(1, "Dec" & vbTab & MinDec & vbTab & Pct5Dec & vbTab & MeanDec & vbTab & Pct95Dec & vbTab & MaxDec)

        PrintLine(1, "")

        'Write historical temperature differences to output text file
        PrintLine(1, "Historical Interhourly Temperatures:")
        PrintLine(1, "")
        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Diff" & vbTab & "Flags")

        ' HistYear is zeroed again so that a failure on the first historical row produces the
        ' header-row message.
        HistYear = 0
        HistDateCheck = 0
        ' The line at the historical data-start position is read and discarded, as in the modern
        ' pass, and counted in linecount.
        HistLine = HistFIN.ReadLine()
        linecount += 1
        Try
            While HistFIN.Peek <> -1
                HistLine = HistFIN.ReadLine()
                ' Historical rows are tab-separated too, with year, month and day in columns 0 to
                ' 2.
                HistArray = HistLine.Split(ControlChars.Tab)

                HistYear = CInt(HistArray(0))
                HistMon = CInt(HistArray(1))
                HistDay = CInt(HistArray(2))

                ' The first row has no previous date, so it only records LastDate. From the second
                ' row on, each date is compared with the previous row's date.
                If HistDateCheck = 1 Then

                    ' New Date throws ArgumentOutOfRangeException for an impossible date such as
                    ' month 13 or 31 April, and the catch reports it. Every row passes through
                    ' this constructor or the one below, so HistMon is always 1 to 12 when the
                    ' month Select is reached.
                    CurrentDate = New Date(HistYear, HistMon, HistDay)

                    'Fill in missing days
                    If LastDate.AddDays(1) < CurrentDate Then
                        ' A gap between consecutive rows is filled with one -99 line per missing
                        ' day, starting the day after the previous row, before the current row is
                        ' handled. A repeated or earlier date leaves nothing to fill.
                        datenow = LastDate.AddDays(1)

                        ' The loop stops when it reaches CurrentDate, which lies after LastDate.
                        While True
                            If datenow = CurrentDate Then
                                ' The fill branch below overwrote HistYear, HistMon and HistDay
                                ' with the missing dates. Once datenow reaches the current row,
                                ' they are set back to its date before the row is processed.
                                HistYear = CurrentDate.Year
                                HistMon = CurrentDate.Month
                                HistDay = CurrentDate.Day
                                Exit While
                            Else
                                HistYear = datenow.Year
                                HistMon = datenow.Month
                                HistDay = datenow.Day
                                ' Example: LastDate 3 March and CurrentDate 6 March write fill
                                ' lines for 4 and 5 March. Each has the shape of a missing-value
                                ' row: -99 and a blank flag.
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                            End If
                            datenow = datenow.AddDays(1)
                        End While
                        ' The current row becomes the reference for the next gap check, whether or
                        ' not any days were filled.
                        LastDate = CurrentDate
                    Else
                        LastDate = CurrentDate
                    End If
                Else

                    HistDateCheck = 1
                    ' The first row's date is validated here too and becomes the starting point
                    ' for gap filling; nothing is filled before the first row.
                    LastDate = New Date(HistYear, HistMon, HistDay)
                End If

                ' IntTempRange_HistColumnAM and IntTempRange_HistColumnPM count columns from 1, so
                ' a setting of 4 reads index 3. A column past the end of the row throws, and the
                ' catch reports it by date.
                AMTempHist = CDbl(HistArray(IntTempRange_HistColumnAM - 1))
                PMTempHist = CDbl(HistArray(IntTempRange_HistColumnPM - 1))

                'Check for possible unrealistic values
                If AMTempHist <> -99 And PMTempHist <> -99 Then
                    ' Range checks apply only when both values are present. The Fahrenheit limits
                    ' are -40 to 140 and the Celsius limits -40 to 60; when neither unit flag is
                    ' 1, no check runs.
                    If IntTempRange_HistoricalDegF = 1 Then
                        If AMTempHist < -40 Or AMTempHist > 140 Then
                            ' The dialog offers Yes and No. Yes matches no case, so the value is
                            ' kept and the row is processed and flagged as usual; No ends the run.
                            Select Case MsgBox("Potential unrealistic temperature value of " & AMTempHist & " detected in the morning temperature on the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".  Do you want to continue checking the historical exposure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")

                                Case MsgBoxResult.No
                                    'Close text streams and file
                                    HistFIN.Close()
                                    SunFIN.Close()

                                    FileClose(1)
                                    ' Code 2 sets a stop chosen by the user apart from the read
                                    ' failures, which set 1. Rows already written to file 1 stay
                                    ' in it.
                                    IntTempRange_Exception = 2
                                    Exit Sub
                            End Select
                        End If

                        ' Same check for the afternoon value, so a single row can raise two
                        ' prompts, one for each value.
                        If PMTempHist < -40 Or PMTempHist > 140 Then
                            Select Case MsgBox("Potential unrealistic temperature value of " & PMTempHist & " detected in the afternoon temperature on the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".  Do you want to continue checking the historical exposure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")

                                Case MsgBoxResult.No
                                    'Close text streams and file
                                    HistFIN.Close()
                                    SunFIN.Close()

                                    FileClose(1)
                                    IntTempRange_Exception = 2
                                    Exit Sub
                            End Select
                        End If

                    End If

                    If IntTempRange_HistoricalDegC = 1 Then
                        ' Celsius limits for the morning value; the same Yes and No handling
                        ' applies.
                        If AMTempHist < -40 Or AMTempHist > 60 Then
                            Select Case MsgBox("Potential unrealistic temperature value of " & AMTempHist & " detected in the morning temperature on the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".  Do you want to continue checking the historical exposure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")

                                Case MsgBoxResult.No
                                    'Close text streams and file
                                    HistFIN.Close()
                                    SunFIN.Close()

                                    FileClose(1)
                                    IntTempRange_Exception = 2
                                    Exit Sub
                            End Select
                        End If

                        If PMTempHist < -40 Or PMTempHist > 60 Then
                            Select Case MsgBox("Potential unrealistic temperature value of " & PMTempHist & " detected in the afternoon temperature on the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".  Do you want to continue checking the historical exposure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")

                                Case MsgBoxResult.No
                                    'Close text streams and file
                                    HistFIN.Close()
                                    SunFIN.Close()

                                    FileClose(1)
                                    IntTempRange_Exception = 2
                                    Exit Sub
                            End Select
                        End If
                    End If

                End If
                'Calculate the daily temperature difference
                HistDiff = Abs(PMTempHist - AMTempHist)
                ' HistDiff is rounded to one decimal, like the thresholds. It is computed even
                ' when a value is -99, but it is then never printed, because the month case writes
                ' -99 instead.
                HistDiff = Round(HistDiff, 1)

                'Compare the modern and historical temperature difference
                Select Case HistMon

                    ' Flags by precedence: above the maximum gives H+, above the 95th percentile
                    ' H, below the minimum L-, below the 5th percentile L, anything else a blank.
                    ' With MinJan 2.0, Pct5Jan 3.1, Pct95Jan 12.4 and MaxJan 15.0, the values
                    ' 16.0, 13.0, 1.5, 2.5 and 8.0 give H+, H, L-, L and blank.
                    Case 1 'January
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            ' Max is tested before Pct95, and Min before Pct5, so the stronger
                            ' flag wins. A value equal to a threshold falls through to the next
                            ' test, so 15.0 with MaxJan 15.0 is flagged H.
                            If HistDiff > MaxJan Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Jan Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinJan Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Jan Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            ' A missing morning or afternoon value gives -99 and no flag, the same
                            ' shape as the fill lines for skipped days.
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    ' February applies the same four tests against its own rounded thresholds.
                    Case 2 'February
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxFeb Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Feb Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinFeb Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Feb Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 3 'March
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxMar Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Mar Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinMar Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Mar Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 4 'April
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxApr Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Apr Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinApr Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Apr Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 5 'May
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxMay Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95May Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinMay Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5May Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    ' June applies the same tests; a historical June difference is never compared
                    ' with another month's figures.
                    Case 6 'June
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxJun Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Jun Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinJun Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Jun Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 7 'July
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxJul Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Jul Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinJul Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Jul Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 8 'August
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxAug Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Aug Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinAug Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Aug Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 9 'September
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxSep Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Sep Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinSep Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Sep Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 10 'October
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxOct Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Oct Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinOct Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Oct Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    Case 11 'November
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxNov Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Nov Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinNov Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Nov Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                    ' December applies the same tests against its own rounded thresholds.
                    Case 12 'December
                        If AMTempHist <> -99 And PMTempHist <> -99 Then
                            If HistDiff > MaxDec Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H+")
                            ElseIf HistDiff > Pct95Dec Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "H")
                            ElseIf HistDiff < MinDec Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L-")
                            ElseIf HistDiff < Pct5Dec Then
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & "L")
                            Else
                                PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & HistDiff & vbTab & " ")
                            End If
                        Else
                            PrintLine(1, HistYear & vbTab & HistMon & vbTab & HistDay & vbTab & "-99" & vbTab & " ")
                        End If

                End Select

                ' Fill lines do not advance linecount, so progress tracks input lines only. After
                ' the last historical row, linecount equals linestotal and the percentage is 100.
                linecount += 1
                PercentDone = CInt(linecount / linestotal * 100)
                BackgroundRun.ReportProgress(PercentDone)

            End While
        Catch ex As Exception
            ' Catches a bad number, a short row, an impossible date or an AM/PM column past the
            ' end of the row. The statistics and rows already written stay in file 1.
            If HistYear <> 0 Then
                MsgBox("Error reading the historical data file at or near the following Year/Month/Day:  " & HistYear & "/" & HistMon & "/" & HistDay & ".", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
            Else
                MsgBox("Error reading the historical data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
            End If

            'Close text streams
            SunFIN.Close()
            HistFIN.Close()

            FileClose(1)
            ' Same read-failure code 1 as the earlier passes.
            IntTempRange_Exception = 1
            Exit Sub
        End Try

        'Close text streams
        SunFIN.Close()
        ' Normal end: both readers and file 1 are closed, and IntTempRange_Exception is left as it
        ' was.
        HistFIN.Close()

        FileClose(1)

    End Sub

End Class
