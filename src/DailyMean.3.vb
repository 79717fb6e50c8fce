Imports System.IO.StreamReader
Imports System.IO.SeekOrigin
Imports MathNet.Numerics
Imports MathNet.Numerics.Statistics
Imports MathNet.Numerics.Interpolation.Algorithms
Imports System.IO
Imports System.IO.StreamWriter

Partial Public Class DailyMean
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. With DailyMean_MinMax = 1, each historical day's mean
    ''' is the plain average of two chosen columns. With DailyMean_MinMax = 0, a per-month
    ''' correction is first learned from the modern file and then applied to every historical day.
    ''' Both paths write a tab-separated file under a fixed three-line header. DailyMean_Exception
    ''' is set to 1 after a read or parse error and to 2 when the user stops at a plausibility
    ''' prompt.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        ' The two modes are separate If blocks keyed on DailyMean_MinMax, and neither block
        ' changes that value, so at most one block runs per call. Any value other than 0 or 1 runs
        ' neither block, opens no file and returns with DailyMean_Exception untouched. Each block
        ' declares its own locals, so variables such as Month or RowCount start at their default
        ' values on every run and nothing is shared between the modes.
        If DailyMean_MinMax = 1 Then
            Dim Input2Split() As String, Month As Integer, SiteNumber As Integer, Day As Integer, RowCount As Integer, N As Integer
            Dim Header As String, Tmax As Double, Tmin As Double, ThisRow As String, Tmean As Double
            ' One reader makes two passes over the same historical file. The first pass only
            ' counts lines to size the progress percentage, and the second parses and writes, with
            ' a rewind in between instead of a reopen.
            Dim DailyMeanStream As StreamReader
            Dim Result As MsgBoxResult
            Dim PercentTotalRows As Integer
            Dim R As Integer
            ' File number 1 is a Visual Basic runtime file handle. OpenMode.Output creates the
            ' file or truncates an existing one, so a run that fails after this point leaves a
            ' file holding the header lines and any rows written before the failure.
            FileOpen(1, DailyMean_Output, OpenMode.Output)
            ' The header block is three lines: the caller-supplied DailyMean_Header, an empty
            ' line, and the tab-separated column headings. Data rows follow directly and carry the
            ' same four tab-separated fields in the same order.
            PrintLine(1, DailyMean_Header)
            PrintLine(1, "")
            PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Mean")
            Try
                ' If the historical file cannot be opened, the output file is closed and the
                ' exception is rethrown rather than shown in a message box. DailyMean_Exception is
                ' not set on this path. A BackgroundWorker catches an exception that escapes
                ' DoWork and passes it to RunWorkerCompleted through e.Error.
                DailyMeanStream = New StreamReader(DailyMean_HistoricalInput)
            Catch
                FileClose(1)
                Throw
            End Try
            ' First pass: every physical line is read and counted into N, header lines included.
            ' ReadLine strips the line terminator, and Peek returns -1 once no characters remain.
            ' A file that ends with a line break therefore does not add an extra count for an
            ' empty last line.
            RowCount = 0
            N = 0
            Do While DailyMeanStream.Peek <> -1
                Header = DailyMeanStream.ReadLine()
                N = N + 1
            Loop
            ' StreamReader keeps its own character buffer, so seeking the underlying stream alone
            ' would leave buffered text from the end of the file in place. Discarding the buffer
            ' and then seeking to offset 0 makes the next ReadLine start again at the first line.
            DailyMeanStream.DiscardBufferedData()
            DailyMeanStream.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            If DailyMean_HistRowStart <> 1 Then
                For R = 0 To DailyMean_HistRowStart - 2 Step 1
                    Header = DailyMeanStream.ReadLine()
                Next R
                ' N becomes the number of rows from the start row to the end. Example: a 12-line
                ' file with DailyMean_HistRowStart = 3 gives N = 10, one unparsed row plus 9 data
                ' rows.
                N = N - DailyMean_HistRowStart + 1
            End If
            ' The row at DailyMean_HistRowStart is also consumed unparsed, and RowCount counts it.
            ' This lets the progress reach exactly N after the last data row.
            Header = DailyMeanStream.ReadLine()
            RowCount = RowCount + 1
            ' Everything up to the end of the parse loop is guarded. An unreadable number, a row
            ' with too few columns, or a column index outside the row each raise an exception,
            ' which the catch block turns into a message and DailyMean_Exception = 1. Rows already
            ' written stay in the output file.
            Try
                ' A blank line inside or after the data splits into a single empty field, and
                ' converting that empty string in column 0 raises an exception. A file with a
                ' trailing empty line therefore writes every real row and then still ends in the
                ' catch block, reporting the date of the last good row.
                Do While DailyMeanStream.Peek <> -1
                    ThisRow = DailyMeanStream.ReadLine()
                    ' Split on the tab character keeps empty fields. Two adjacent tabs produce an
                    ' empty string at that position, which fails conversion in the same way as a
                    ' missing column does.
                    Input2Split = ThisRow.Split(Chr(9))
                    ' Column 0 goes into Month and column 1 into SiteNumber. They are written back
                    ' in that order under the Year and Month headings, so output follows input
                    ' column order. CType from String parses numbers with the current culture's
                    ' separators.
                    Month = CType(Input2Split(0), Integer)
                    SiteNumber = CType(Input2Split(1), Integer)
                    Day = CType(Input2Split(2), Integer)
                    ' DailyMean_HistColumn1 and DailyMean_HistColumn2 are 1-based column numbers.
                    Tmax = CType(Input2Split(DailyMean_HistColumn1 - 1), Double)
                    ' A column number of 0, or one beyond the row's field count, indexes outside
                    ' Input2Split and raises IndexOutOfRangeException. The catch block reports
                    ' this as a read error at the current row.
                    Tmin = CType(Input2Split(DailyMean_HistColumn2 - 1), Double)
                    ' -99 marks a missing reading. If either reading is missing, the day gets -99
                    ' and skips the plausibility checks.
                    If (Tmax <> -99 And Tmin <> -99) Then
                        ' The Fahrenheit and Celsius checks are independent Ifs on separate flags.
                        ' With neither flag set, no range check runs at all. With one flag set,
                        ' only that scale's limits apply.
                        If DailyMean_HistoricalDegF = 1 Then
                            ' Plausibility limits are -40 to 140 in °F and -40 to 60 in °C. A
                            ' value outside them only prompts the user and is still used if the
                            ' user continues.
                            If Tmax < -40 Or Tmax > 140 Then
                                ' MsgBox is shown from the worker thread and blocks it until the
                                ' user answers, so no progress is reported while the prompt is
                                ' open. Answering Yes leaves Tmax unchanged and moves on to the
                                ' next check.
                                Result = MsgBox("Potential unrealistic temperature value of " & Tmax & " detected " & _
                                                "in the morning temperature on the following Year/Month/Day:  " & Month & "/" & _
                                                SiteNumber & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                "temperature calculation?", _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                ' Answering No stops the run with DailyMean_Exception = 2, and the
                                ' output written so far is closed as it stands. Every exit path
                                ' closes the input stream and file number 1.
                                If Result = MsgBoxResult.No Then
                                    ' This is the first of several identical exit blocks. Each
                                    ' closes the reader and file number 1 before setting the
                                    ' cancel code and returning, so the output keeps every row
                                    ' written before the flagged day but not the flagged day
                                    ' itself.
                                    DailyMeanStream.Close()
                                    FileClose(1)
                                    DailyMean_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            ' The second reading is checked even when the first one already
                            ' prompted. One row can therefore raise two prompts in a row, and a No
                            ' answer to either one ends the run.
                            If Tmin < -40 Or Tmin > 140 Then
                                Result = MsgBox("Potential unrealistic temperature value of " & Tmin & " detected " & _
                                                "in the afternoon temperature on the following Year/Month/Day:  " & Month & "/" & _
                                                SiteNumber & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                "temperature calculation?", _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                If Result = MsgBoxResult.No Then
                                    DailyMeanStream.Close()
                                    FileClose(1)
                                    DailyMean_Exception = 2
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' The Celsius limits differ from the Fahrenheit ones only at the top, 60
                        ' instead of 140. Minus 40 is the same temperature in both scales, so the
                        ' lower bound is shared.
                        If DailyMean_HistoricalDegC = 1 Then
                            If Tmax < -40 Or Tmax > 60 Then
                                Result = MsgBox("Potential unrealistic temperature value of " & Tmax & " detected " & _
                                                "in the morning temperature on the following Year/Month/Day:  " & Month & "/" & _
                                                SiteNumber & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                "temperature calculation?", _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                If Result = MsgBoxResult.No Then
                                    DailyMeanStream.Close()
                                    FileClose(1)
                                    DailyMean_Exception = 2
                                    Exit Sub
                                End If
                            End If
                            If Tmin < -40 Or Tmin > 60 Then
                                Result = MsgBox("Potential unrealistic temperature value of " & Tmin & " detected " & _
                                                "in the afternoon temperature on the following Year/Month/Day:  " & Month & "/" & _
                                                SiteNumber & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                "temperature calculation?", _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                If Result = MsgBoxResult.No Then
                                    DailyMeanStream.Close()
                                    FileClose(1)
                                    DailyMean_Exception = 2
                                    Exit Sub
                                End If
                            End If
                        End If
                        ' This is the plain midpoint of the two readings. Example: 71.0 and 52.0
                        ' give 61.5. Any unit conversion happens after this, on the mean and not
                        ' on the two readings.
                        Tmean = (Tmax + Tmin) / 2
                    Else
                        ' A missing reading makes the whole day -99. There is no fallback to the
                        ' one reading that is present.
                        Tmean = -99
                    End If
                    ' Conversion happens only when the output unit differs from the historical
                    ' unit. The -99 sentinel is never converted, so missing days stay -99 in the
                    ' output.
                    If DailyMean_OutputDegC = 1 And DailyMean_HistoricalDegF = 1 And Tmean <> -99 Then Tmean = DegFDegC(Tmean)
                    ' The sentinel test looks at the computed mean, not at the inputs, so a real
                    ' mean of exactly -99 is also left unconverted. Example: readings -98 and -100
                    ' prompt under either scale's limits, and if the user continues, their mean of
                    ' -99 passes through as if the day were missing.
                    If DailyMean_OutputDegF = 1 And DailyMean_HistoricalDegC = 1 And Tmean <> -99 Then Tmean = DegCDegF(Tmean)
                    ' Rounded to one decimal for output. -99 is unaffected.
                    Tmean = Math.Round(Tmean, 1)
                    ' The last row is written without a line terminator, so the file does not end
                    ' with an empty line. Peek is checked after this row has been read.
                    If DailyMeanStream.Peek = -1 Then
                        ' CStr formats with the current culture, so the decimal separator in the
                        ' output follows the machine's regional settings. The input was parsed the
                        ' same way.
                        Print(1, CStr(Month) & vbTab & CStr(SiteNumber) & vbTab & CStr(Day) & vbTab & CStr(Tmean))
                    End If
                    ' Peek does not consume input, so this test sees the same state as the one
                    ' above. Exactly one of the two writes runs for each row.
                    If DailyMeanStream.Peek <> -1 Then
                        PrintLine(1, CStr(Month) & vbTab & CStr(SiteNumber) & vbTab & _
                                  CStr(Day) & vbTab & CStr(Tmean))
                    End If
                    ' Example with the 12-line file: N = 10, and the unparsed row makes RowCount
                    ' 1. The first data row raises it to 2 and reports 20%, and the ninth data row
                    ' reaches 10 and reports 100%.
                    RowCount = RowCount + 1
                    ' With RowCount starting at 1 for the unparsed row, the last data row gives
                    ' RowCount = N and exactly 100%.
                    PercentTotalRows = CType(Math.Round(RowCount / N * 100), Integer)
                    ' ReportProgress passes the percentage to any ProgressChanged handler.
                    ' BackgroundWorker raises that event on the thread that started the work, not
                    ' on this worker thread.
                    BackgroundRun.ReportProgress(PercentTotalRows)
                Loop
            Catch ex As Exception
                ' Month keeps its default of 0 until the first data row parses column 0. Zero
                ' means the failure happened at or before the first data row.
                If Month <> 0 Then
                    ' The three values are printed in the order they were parsed, columns 0, 1 and
                    ' 2, under the Year/Month/Day label. A field not yet parsed for the failing
                    ' row still holds the previous row's value, which is why the message says "at
                    ' or near".
                    MsgBox("Error reading the input data file at or near the following " & _
                           "Year/Month/Day:  " & Month & "/" & SiteNumber & "/" & Day & ".", _
                           MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                Else
                    MsgBox("Error reading the input data file near the header.  " & _
                           "Make sure the row where the data start is correct.", _
                           MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                End If
                ' Both resources are closed before returning, so the output file is left complete
                ' up to the last row written.
                DailyMeanStream.Close()
                FileClose(1)
                ' A read or parse error sets DailyMean_Exception = 1, which is different from the
                ' user-cancel code 2.
                DailyMean_Exception = 1
                Exit Sub
            End Try
            ' On normal completion the output and the reader are closed. This method does not
            ' write DailyMean_Exception on the success path.
            FileClose(1)
            DailyMeanStream.Close()
        End If
        ' The second mode works in four stages. It loads the optional sunrise/sunset file into
        ' arrays, reads the modern file once to build per-month sums, derives twelve monthly
        ' slopes, and then reads the historical file and writes each day with a slope-based
        ' correction. The modern pass must finish first, because every historical day needs its
        ' month's final slope.
        If DailyMean_MinMax = 0 Then
            Dim Input2Split() As String, SiteNumber As Integer, Day As Integer, H As Integer
            Dim Month As Integer, N As Integer, RowCount As Integer, Header As String
            Dim Tmax As Double, Tmin As Double, Tmax2 As Double, Tmax3 As Double, Tmean As Double
            Dim Solar As Double, Sky As Double
            ' Each month has four accumulators. Observed sums the daily mean of the modern
            ' readings. Reference sums the mean of the values in columns 27 and 28. Range sums the
            ' absolute gap between the first two readings. Count counts the days that passed every
            ' missing-value check. All four are filled only in the modern pass.
            Dim JanObserved As Double, JanReference As Double, JanRange As Double, JanCount As Integer
            Dim FebObserved As Double, FebReference As Double, FebRange As Double, FebCount As Integer
            Dim MarObserved As Double, MarReference As Double, MarRange As Double, MarCount As Integer
            Dim AprObserved As Double, AprReference As Double, AprRange As Double, AprCount As Integer
            Dim MayObserved As Double, MayReference As Double, MayRange As Double, MayCount As Integer
            Dim JunObserved As Double, JunReference As Double, JunRange As Double, JunCount As Integer
            Dim JulObserved As Double, JulReference As Double, JulRange As Double, JulCount As Integer
            Dim AugObserved As Double, AugReference As Double, AugRange As Double, AugCount As Integer
            Dim SepObserved As Double, SepReference As Double, SepRange As Double, SepCount As Integer
            Dim OctObserved As Double, OctReference As Double, OctRange As Double, OctCount As Integer
            Dim NovObserved As Double, NovReference As Double, NovRange As Double, NovCount As Integer
            Dim DecObserved As Double, DecReference As Double, DecRange As Double, DecCount As Integer
            ' These are derived once, after the modern pass. Correction is the mean of Reference −
            ' Observed, RangeMean is the mean Range, and Slope is their ratio. Only Slope is used
            ' in the historical pass.
            Dim JanCorrection As Double, JanRangeMean As Double, JanSlope As Double
            Dim FebCorrection As Double, FebRangeMean As Double, FebSlope As Double
            Dim MarCorrection As Double, MarRangeMean As Double, MarSlope As Double
            Dim AprCorrection As Double, AprRangeMean As Double, AprSlope As Double
            Dim MayCorrection As Double, MayRangeMean As Double, MaySlope As Double
            Dim JunCorrection As Double, JunRangeMean As Double, JunSlope As Double
            Dim JulCorrection As Double, JulRangeMean As Double, JulSlope As Double
            Dim AugCorrection As Double, AugRangeMean As Double, AugSlope As Double
            Dim SepCorrection As Double, SepRangeMean As Double, SepSlope As Double
            Dim OctCorrection As Double, OctRangeMean As Double, OctSlope As Double
            Dim NovCorrection As Double, NovRangeMean As Double, NovSlope As Double
            Dim DecCorrection As Double, DecRangeMean As Double, DecSlope As Double
            Dim HistoricalMeanStream As StreamReader, ModernMeanStream As StreamReader
            Dim Result As MsgBoxResult, PercentTotalRows As Integer
            Dim TrendCorrection As Double, MeanCorrection As Double
            ' Each array has one element per sunrise/sunset data row, indexed by H. A -99 hour or
            ' minute marks a missing time for that day.
            Dim SunriseHour() As Integer, SunriseMinute() As Integer, SunsetHour() As Integer, SunsetMinute() As Integer
            Dim SunriseSunsetStream As StreamReader, Sunrise As Double, Sunset As Double
            Dim TSunrise As Double, TSunset As Double
            ' R counts skipped header lines. S counts modern-file lines, N counts historical-file
            ' lines, and T is their total, which is used as the progress denominator.
            Dim R As Integer, S As Integer, T As Integer
            ' Each array starts with one element, so the first row is stored at index 0 without
            ' resizing. Arrays not used by the current time settings stay at that size.
            ReDim SunriseHour(0)
            ' Growing starts at index 1 in the load loop, because index 0 already exists from
            ' these ReDims.
            ReDim SunriseMinute(0)
            ReDim SunsetHour(0)
            ReDim SunsetMinute(0)
            ' H first serves as the write index while the sunrise/sunset arrays are loaded. It is
            ' later reset and serves as the read index during the modern pass.
            H = 0
            ' Each monthly sum and count is set to 0 explicitly. The declarations already give
            ' these values, and every sum must start from 0 because each usable day is added onto
            ' it.
            JanObserved = 0
            JanReference = 0
            JanRange = 0
            JanCount = 0
            FebObserved = 0
            FebReference = 0
            FebRange = 0
            FebCount = 0
            MarObserved = 0
            MarReference = 0
            MarRange = 0
            MarCount = 0
            AprObserved = 0
            AprReference = 0
            AprRange = 0
            AprCount = 0
            MayObserved = 0
            MayReference = 0
            MayRange = 0
            MayCount = 0
            JunObserved = 0
            JunReference = 0
            JunRange = 0
            JunCount = 0
            JulObserved = 0
            JulReference = 0
            JulRange = 0
            JulCount = 0
            AugObserved = 0
            AugReference = 0
            AugRange = 0
            AugCount = 0
            SepObserved = 0
            SepReference = 0
            SepRange = 0
            SepCount = 0
            OctObserved = 0
            OctReference = 0
            OctRange = 0
            OctCount = 0
            NovObserved = 0
            NovReference = 0
            NovRange = 0
            NovCount = 0
            DecObserved = 0
            DecReference = 0
            DecRange = 0
            DecCount = 0
            ' File number 1 is opened for output, replacing any existing file. Every return path
            ' below closes it together with the readers that are open at that point.
            FileOpen(1, DailyMean_Output, OpenMode.Output)
            ' The header is the same three lines as in the other mode, so both modes produce the
            ' same file layout.
            PrintLine(1, DailyMean_Header)
            PrintLine(1, "")
            PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Mean")

            Try
                ' Both readers are opened inside one Try. If the historical file fails,
                ' HistoricalMeanStream is still Nothing and there is nothing to close. If the
                ' modern file fails, the historical reader is closed. Either way the output file
                ' is closed and the exception leaves DoWork without DailyMean_Exception being set.
                HistoricalMeanStream = New StreamReader(DailyMean_HistoricalInput)
                ModernMeanStream = New StreamReader(DailyMean_ModernInput)
            Catch
                If HistoricalMeanStream IsNot Nothing Then HistoricalMeanStream.Close()
                FileClose(1)
                Throw
            End Try
            ' The sunrise/sunset file is needed only when the first time is sunrise
            ' (DailyMean_Time1 = 0) or the second time is sunset (DailyMean_Time2 = 6 with
            ' DailyMean_Time2Enabled = 1).
            If DailyMean_Time1 = 0 Or (DailyMean_Time2 = 6 And DailyMean_Time2Enabled = 1) Then
                Try
                    ' If this file cannot be opened, both data readers and the output file are
                    ' closed and the exception is rethrown, in the same way as for the data files.
                    SunriseSunsetStream = New StreamReader(DailyMean_SunriseSunsetInput)
                Catch
                    HistoricalMeanStream.Close()
                    ModernMeanStream.Close()
                    FileClose(1)
                    Throw
                End Try
                ' The skip logic is the same as for the data files:
                ' DailyMean_SunriseSunsetDataStart − 1 lines are read and dropped. No line count
                ' is taken for this file, because it does not feed the progress percentage.
                If DailyMean_SunriseSunsetDataStart <> 1 Then
                    For R = 0 To DailyMean_SunriseSunsetDataStart - 2 Step 1
                        Header = SunriseSunsetStream.ReadLine()
                    Next R
                End If
                ' After the skipped rows, one more row is read without being parsed, so data
                ' starts on the row after the configured start row.
                Header = SunriseSunsetStream.ReadLine()
                Try
                    ' Every remaining line becomes one array entry. The date columns are parsed
                    ' but never compared with anything, so alignment with the modern file depends
                    ' only on row order.
                    Do While SunriseSunsetStream.Peek <> -1
                        ' Only the arrays this configuration reads are grown. Index 0 already
                        ' exists, so growth starts from the second row.
                        If H <> 0 Then
                            ' The branch order sends each configuration that reaches this loop
                            ' into exactly one branch. A Time1 other than 0 can only arrive here
                            ' through the sunset setting, so only the sunset arrays grow. Time1 =
                            ' 0 together with the sunset setting grows all four arrays. Time1 = 0
                            ' alone grows only the sunrise arrays.
                            If DailyMean_Time1 <> 0 Then
                                ReDim Preserve SunsetHour(H)
                                ReDim Preserve SunsetMinute(H)
                            ElseIf DailyMean_Time2 = 6 And DailyMean_Time2Enabled = 1 Then
                                ReDim Preserve SunriseHour(H)
                                ReDim Preserve SunriseMinute(H)
                                ReDim Preserve SunsetHour(H)
                                ReDim Preserve SunsetMinute(H)
                            Else
                                ReDim Preserve SunriseHour(H)
                                ReDim Preserve SunriseMinute(H)
                            End If
                        End If
                        Header = SunriseSunsetStream.ReadLine()
                        Input2Split = Header.Split(Chr(9))
                        ' Columns 0, 1 and 2 go into SiteNumber, Month and Day. In this loop they
                        ' are used only in the error message if a later column fails. The modern
                        ' and historical files are read with the same three leading columns.
                        SiteNumber = CType(Input2Split(0), Integer)
                        Month = CType(Input2Split(1), Integer)
                        Day = CType(Input2Split(2), Integer)
                        ' Column layout depends on the configuration. With only one of sunrise or
                        ' sunset in use, its hour and minute are columns 3 and 4. With both in
                        ' use, sunrise is columns 3 and 4 and sunset is columns 5 and 6.
                        If DailyMean_Time1 <> 0 Then
                            SunsetHour(H) = CType(Input2Split(3), Integer)
                            SunsetMinute(H) = CType(Input2Split(4), Integer)
                        ElseIf DailyMean_Time2 = 6 And DailyMean_Time2Enabled = 1 Then
                            SunriseHour(H) = CType(Input2Split(3), Integer)
                            SunriseMinute(H) = CType(Input2Split(4), Integer)
                            SunsetHour(H) = CType(Input2Split(5), Integer)
                            SunsetMinute(H) = CType(Input2Split(6), Integer)
                        Else
                            SunriseHour(H) = CType(Input2Split(3), Integer)
                            SunriseMinute(H) = CType(Input2Split(4), Integer)
                        End If
                        ' After the loop, H equals the number of rows loaded, which is one more
                        ' than the highest filled index.
                        H = H + 1
                    Loop
                Catch ex As Exception
                    ' SiteNumber is still 0 only if no data row was parsed, so a zero points the
                    ' message at the header or start-row setting.
                    If SiteNumber <> 0 Then
                        ' The date values are printed in parse order. After a failure partway
                        ' through a row, any field not yet parsed still holds the previous row's
                        ' value.
                        MsgBox("Error reading the sunrise/sunset data file at or near the following Year/Month/Day:  " & SiteNumber & "/" & Month & "/" & Day & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                    Else
                        MsgBox("Error reading the sunrise/sunset data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                    End If
                    ' A parse failure here closes all three readers and the output file before
                    ' returning. Only the header has been written at this point, because every
                    ' data row comes from the historical pass.
                    HistoricalMeanStream.Close()
                    ModernMeanStream.Close()
                    SunriseSunsetStream.Close()
                    FileClose(1)
                    DailyMean_Exception = 1
                    Exit Sub
                End Try
                ' The sunrise/sunset reader is closed as soon as its data are in the arrays. Later
                ' code reads only the arrays.
                SunriseSunsetStream.Close()
            End If
            RowCount = 0
            N = 0
            S = 0
            T = 0
            ' Both files are counted in full before either is parsed, as in the other mode. N and
            ' S still include the header lines until the start-row adjustments below.
            Do While HistoricalMeanStream.Peek <> -1
                Header = HistoricalMeanStream.ReadLine()
                N = N + 1
            Loop
            Do While ModernMeanStream.Peek <> -1
                Header = ModernMeanStream.ReadLine()
                S = S + 1
            Loop
            HistoricalMeanStream.DiscardBufferedData()
            ' The same discard-then-seek rewind is applied to each reader, so each file's second
            ' pass starts again at its first line.
            HistoricalMeanStream.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            ModernMeanStream.DiscardBufferedData()
            ModernMeanStream.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            If DailyMean_HistRowStart <> 1 Then
                For R = 0 To DailyMean_HistRowStart - 2 Step 1
                    Header = HistoricalMeanStream.ReadLine()
                Next R
                N = N - DailyMean_HistRowStart + 1
            End If
            If DailyMean_ModRowStart <> 1 Then
                For R = 0 To DailyMean_ModRowStart - 2 Step 1
                    ' The modern file has its own start row, so its header depth can differ from
                    ' the historical file's without affecting the other count.
                    Header = ModernMeanStream.ReadLine()
                Next R
                S = S - DailyMean_ModRowStart + 1
            End If
            ' T is the combined row count of both files after skipping, and progress runs across
            ' the modern pass and then the historical pass. Example: 366 counted rows in each file
            ' gives T = 732, and progress reaches 50% at the end of the modern pass.
            T = N + S
            ' H is reset so the modern pass reuses it as the row index into the sunrise/sunset
            ' arrays. Row k of the sunrise/sunset file must therefore describe the same day as
            ' data row k of the modern file, in the same order and with the same count. A modern
            ' file with more rows than the sunrise/sunset file indexes past the arrays and ends in
            ' the catch block.
            H = 0
            ' SiteNumber still holds the last sunrise/sunset row's value. Clearing it lets the
            ' catch message distinguish a header failure in the modern file.
            SiteNumber = 0
            ' This skipped row counts as one of the S rows, which keeps RowCount and T in step.
            Header = ModernMeanStream.ReadLine()
            RowCount = RowCount + 1
            Try
                ' Each modern row adds at most one day to one month's sums. A row with any missing
                ' value is left out of the sums but still advances H and the progress count.
                Do While ModernMeanStream.Peek <> -1
                    Header = ModernMeanStream.ReadLine()
                    Input2Split = Header.Split(Chr(9))
                    SiteNumber = CType(Input2Split(0), Integer)
                    Month = CType(Input2Split(1), Integer)
                    ' These three columns are parsed before any hourly column. A failure later in
                    ' the row is therefore reported with this row's date.
                    Day = CType(Input2Split(2), Integer)
                    ' Columns 27 and 28 are read for every row, so any modern row with fewer than
                    ' 29 columns throws and lands in the catch block. For these two values 999.9
                    ' marks missing, not -99.
                    Solar = CType(Input2Split(28), Double)
                    Sky = CType(Input2Split(27), Double)
                    ' Reset on every row so a value from the previous day cannot count as present
                    ' when this day's window has a -99.
                    Tmax = -99
                    Tmax2 = -99
                    Tmax3 = -99
                    ' The sunrise-based first reading is the only reading whose column depends on
                    ' the day. Every fixed-hour setting reads the same columns on every row.
                    If DailyMean_Time1 = 0 Then
                        ' The -99 check must come before the hourly columns are indexed. A -99
                        ' hour would otherwise produce a negative index.
                        If SunriseHour(H) <> -99 And SunriseMinute(H) <> -99 Then
                            ' Four consecutive columns must be present because both the hour and
                            ' the next hour are shifted, and each shift needs a neighbour on one
                            ' side. If any one is -99, Tmax stays -99 and the day is left out of
                            ' the monthly sums.
                            If CType(Input2Split(SunriseHour(H) + 1), Double) <> -99 And CType(Input2Split(SunriseHour(H) + 2), Double) <> -99 And CType(Input2Split(SunriseHour(H) + 3), Double) <> -99 And CType(Input2Split(SunriseHour(H) + 4), Double) <> -99 Then
                                ' Worked window: with a sunrise hour of 6, columns 7 to 10 are
                                ' checked and column 8 is adjusted, which is the same window the
                                ' fixed setting DailyMean_Time1 = 1 uses. In general, a sunrise
                                ' hour h adjusts column h + 2.
                                Select Case DailyMean_SolarTime
                                    Case Is > DailyMean_TopHourCorrection
                                        ' When DailyMean_SolarTime exceeds
                                        ' DailyMean_TopHourCorrection, the reading is moved back
                                        ' by the difference in minutes, using the slope from the
                                        ' previous hour: value − (value − previous) × diff/60.
                                        ' Example: previous 10, value 12 and diff 15 give 12 − 2 ×
                                        ' 0.25 = 11.5. Both the sunrise-hour column
                                        ' (SunriseHour+2) and the following column (+3) are
                                        ' shifted so they can be interpolated below.
                                        TrendCorrection = (CType(Input2Split(SunriseHour(H) + 2), Double) - CType(Input2Split(SunriseHour(H) + 1), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                        TSunrise = CType(Input2Split(SunriseHour(H) + 2), Double) - TrendCorrection
                                        TrendCorrection = (CType(Input2Split(SunriseHour(H) + 3), Double) - CType(Input2Split(SunriseHour(H) + 2), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                        TSunset = CType(Input2Split(SunriseHour(H) + 3), Double) - TrendCorrection
                                    Case Is <= DailyMean_TopHourCorrection
                                        ' Otherwise the shift goes forward using the slope to the
                                        ' next hour: value + (next − value) × diff/60. Example:
                                        ' value 12, next 15 and diff 15 give 12.75. Equal times
                                        ' land here with diff 0, so the reading is unchanged.
                                        TrendCorrection = (CType(Input2Split(SunriseHour(H) + 3), Double) - CType(Input2Split(SunriseHour(H) + 2), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                        ' Example for this case with a sunrise hour of 6: columns
                                        ' 8, 9 and 10 hold 10, 12 and 15, and the difference is 15
                                        ' minutes. TSunrise = 10 + 2 × 0.25 = 10.5 and TSunset =
                                        ' 12 + 3 × 0.25 = 12.75.
                                        TSunrise = CType(Input2Split(SunriseHour(H) + 2), Double) + TrendCorrection
                                        TrendCorrection = (CType(Input2Split(SunriseHour(H) + 4), Double) - CType(Input2Split(SunriseHour(H) + 3), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                        TSunset = CType(Input2Split(SunriseHour(H) + 3), Double) + TrendCorrection
                                End Select
                                ' Linear interpolation between the shifted hour value and the
                                ' shifted next-hour value by the minute fraction. Example: 11.5
                                ' and 13.5 with minute 30 give 11.5 + 2 × 0.5 = 12.5. TSunset here
                                ' only holds the next hour's value.
                                TrendCorrection = (TSunset - TSunrise) * (SunriseMinute(H) / 60)
                                ' Continuing that example with a sunrise minute of 20: 10.5 + 2.25
                                ' × (20/60) = 11.25.
                                Sunrise = TSunrise + TrendCorrection
                                Tmax = Sunrise
                            End If
                        End If
                    End If
                    ' For DailyMean_Time1 = k (1 to 6), the window is columns 7+k to 9+k, and the
                    ' middle column is the reading being adjusted. TSunrise is only a scratch
                    ' value here and in every later fixed-hour block.
                    If DailyMean_Time1 = 1 And CType(Input2Split(7), Double) <> -99 And CType(Input2Split(8), Double) <> -99 And CType(Input2Split(9), Double) <> -99 Then
                        ' Example for DailyMean_Time1 = 1: columns 7, 8 and 9 hold 10, 12 and 15.
                        ' With DailyMean_SolarTime 20 and DailyMean_TopHourCorrection 5, the first
                        ' case gives 12 − 2 × 0.25 = 11.5. With the two settings swapped, the
                        ' second case gives 12 + 3 × 0.25 = 12.75. The difference is divided by
                        ' 60, so the two settings act as minute counts.
                        Select Case DailyMean_SolarTime
                            Case Is > DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(8), Double) - CType(Input2Split(7), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                TSunrise = CType(Input2Split(8), Double) - TrendCorrection
                            Case Is <= DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(9), Double) - CType(Input2Split(8), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                TSunrise = CType(Input2Split(8), Double) + TrendCorrection
                        End Select
                        ' Only the block that matches DailyMean_Time1 assigns Tmax, and only when
                        ' its three columns are present. For Time1 = 0 the value came from the
                        ' sunrise block instead.
                        Tmax = TSunrise
                    End If
                    ' VB's And does not short-circuit, so each of these six Ifs converts its three
                    ' columns on every row, whatever DailyMean_Time1 is. Columns 7 to 14 must
                    ' therefore hold numbers on every modern row, or the row fails to parse even
                    ' when those readings are never used.
                    If DailyMean_Time1 = 2 And CType(Input2Split(8), Double) <> -99 And CType(Input2Split(9), Double) <> -99 And CType(Input2Split(10), Double) <> -99 Then
                        Select Case DailyMean_SolarTime
                            Case Is > DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(9), Double) - CType(Input2Split(8), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                TSunrise = CType(Input2Split(9), Double) - TrendCorrection
                            Case Is <= DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(10), Double) - CType(Input2Split(9), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                TSunrise = CType(Input2Split(9), Double) + TrendCorrection
                        End Select
                        Tmax = TSunrise
                    End If
                    ' Each step of DailyMean_Time1 moves the three-column window one column to the
                    ' right. Time1 = 3 uses columns 9 to 11 and adjusts column 10.
                    If DailyMean_Time1 = 3 And CType(Input2Split(9), Double) <> -99 And CType(Input2Split(10), Double) <> -99 And CType(Input2Split(11), Double) <> -99 Then
                        Select Case DailyMean_SolarTime
                            Case Is > DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(10), Double) - CType(Input2Split(9), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                TSunrise = CType(Input2Split(10), Double) - TrendCorrection
                            Case Is <= DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(11), Double) - CType(Input2Split(10), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                TSunrise = CType(Input2Split(10), Double) + TrendCorrection
                        End Select
                        Tmax = TSunrise
                    End If
                    ' For Time1 = 4 the window is columns 10 to 12, with column 11 adjusted. A -99
                    ' in any of the three leaves Tmax at -99 for this day.
                    If DailyMean_Time1 = 4 And CType(Input2Split(10), Double) <> -99 And CType(Input2Split(11), Double) <> -99 And CType(Input2Split(12), Double) <> -99 Then
                        Select Case DailyMean_SolarTime
                            Case Is > DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(11), Double) - CType(Input2Split(10), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                TSunrise = CType(Input2Split(11), Double) - TrendCorrection
                            Case Is <= DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(12), Double) - CType(Input2Split(11), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                TSunrise = CType(Input2Split(11), Double) + TrendCorrection
                        End Select
                        Tmax = TSunrise
                    End If
                    If DailyMean_Time1 = 5 And CType(Input2Split(11), Double) <> -99 And CType(Input2Split(12), Double) <> -99 And CType(Input2Split(13), Double) <> -99 Then
                        Select Case DailyMean_SolarTime
                            Case Is > DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(12), Double) - CType(Input2Split(11), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                TSunrise = CType(Input2Split(12), Double) - TrendCorrection
                            Case Is <= DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(13), Double) - CType(Input2Split(12), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                TSunrise = CType(Input2Split(12), Double) + TrendCorrection
                        End Select
                        Tmax = TSunrise
                    End If
                    ' Time1 = 6 is the last fixed setting, with window 12 to 14. Any other value
                    ' outside 0 to 6 assigns nothing, so Tmax stays -99 and no day enters the
                    ' sums.
                    If DailyMean_Time1 = 6 And CType(Input2Split(12), Double) <> -99 And CType(Input2Split(13), Double) <> -99 And CType(Input2Split(14), Double) <> -99 Then
                        Select Case DailyMean_SolarTime
                            Case Is > DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(13), Double) - CType(Input2Split(12), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                TSunrise = CType(Input2Split(13), Double) - TrendCorrection
                            Case Is <= DailyMean_TopHourCorrection
                                TrendCorrection = (CType(Input2Split(14), Double) - CType(Input2Split(13), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                TSunrise = CType(Input2Split(13), Double) + TrendCorrection
                        End Select
                        Tmax = TSunrise
                    End If

                    ' Tmax2 is computed in three-reading mode, or in two-reading mode when the
                    ' second reading is taken from DailyMean_Time2.
                    If DailyMean_HourlyTwo = 0 Or (DailyMean_HourlyTwo = 1 And DailyMean_Time2Enabled = 1) Then
                        ' For DailyMean_Time2 = k (0 to 5), the window is columns 13+k to 15+k,
                        ' with the middle column adjusted into Tmax2.
                        If DailyMean_Time2 = 0 And CType(Input2Split(13), Double) <> -99 And _
                           CType(Input2Split(14), Double) <> -99 And CType(Input2Split(15), Double) <> -99 Then
                            ' This is the same two-case shift as for the first reading, on window
                            ' 13 to 15 for DailyMean_Time2 = 0. The shifted middle value goes into
                            ' Tmax2, and Tmax keeps whatever the first-reading blocks produced.
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(14), Double) - CType(Input2Split(13), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(14), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(15), Double) - CType(Input2Split(14), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(14), Double) + TrendCorrection
                            End Select
                            Tmax2 = TSunrise
                        End If
                        ' As with the first reading, And evaluates every operand. Inside this
                        ' enclosing If, columns 13 to 20 are converted on every row for all six
                        ' fixed settings.
                        If DailyMean_Time2 = 1 And CType(Input2Split(14), Double) <> -99 And _
                           CType(Input2Split(15), Double) <> -99 And CType(Input2Split(16), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(15), Double) - CType(Input2Split(14), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(15), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(16), Double) - CType(Input2Split(15), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(15), Double) + TrendCorrection
                            End Select
                            Tmax2 = TSunrise
                        End If
                        ' DailyMean_Time2 = 2 uses window 15 to 17 with column 16 adjusted. The
                        ' windows for the first and second readings overlap at columns 13 and 14.
                        If DailyMean_Time2 = 2 And CType(Input2Split(15), Double) <> -99 And _
                           CType(Input2Split(16), Double) <> -99 And CType(Input2Split(17), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(16), Double) - CType(Input2Split(15), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(16), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(17), Double) - CType(Input2Split(16), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(16), Double) + TrendCorrection
                            End Select
                            Tmax2 = TSunrise
                        End If
                        If DailyMean_Time2 = 3 And CType(Input2Split(16), Double) <> -99 And _
                           CType(Input2Split(17), Double) <> -99 And CType(Input2Split(18), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(17), Double) - CType(Input2Split(16), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(17), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(18), Double) - CType(Input2Split(17), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(17), Double) + TrendCorrection
                            End Select
                            Tmax2 = TSunrise
                        End If
                        If DailyMean_Time2 = 4 And CType(Input2Split(17), Double) <> -99 And _
                           CType(Input2Split(18), Double) <> -99 And CType(Input2Split(19), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(18), Double) - CType(Input2Split(17), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(18), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(19), Double) - CType(Input2Split(18), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(18), Double) + TrendCorrection
                            End Select
                            Tmax2 = TSunrise
                        End If
                        ' Time2 = 5 is the last fixed setting for the second reading. Its window,
                        ' 18 to 20, reaches into the start of the Time3 windows.
                        If DailyMean_Time2 = 5 And CType(Input2Split(18), Double) <> -99 And _
                           CType(Input2Split(19), Double) <> -99 And CType(Input2Split(20), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(19), Double) - CType(Input2Split(18), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(19), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(20), Double) - CType(Input2Split(19), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(19), Double) + TrendCorrection
                            End Select
                            Tmax2 = TSunrise
                        End If
                        ' DailyMean_Time2 = 6 uses the sunset time in the same way the sunrise
                        ' block does. The arrays are indexed by the same H, and the interpolation
                        ' uses the sunset minute.
                        If DailyMean_Time2 = 6 Then
                            ' Sunset mirrors the sunrise block, with SunsetHour(H) + 2 as the
                            ' adjusted column and the same four-column presence check. H is the
                            ' same row index used for the sunrise arrays, so both times come from
                            ' the same sunrise/sunset row.
                            If SunsetHour(H) <> -99 And SunsetMinute(H) <> -99 Then
                                If CType(Input2Split(SunsetHour(H) + 1), Double) <> -99 And CType(Input2Split(SunsetHour(H) + 2), Double) <> -99 And CType(Input2Split(SunsetHour(H) + 3), Double) <> -99 And CType(Input2Split(SunsetHour(H) + 4), Double) <> -99 Then
                                    Select Case DailyMean_SolarTime
                                        Case Is > DailyMean_TopHourCorrection
                                            TrendCorrection = (CType(Input2Split(SunsetHour(H) + 2), Double) - CType(Input2Split(SunsetHour(H) + 1), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                            TSunrise = CType(Input2Split(SunsetHour(H) + 2), Double) - TrendCorrection
                                            TrendCorrection = (CType(Input2Split(SunsetHour(H) + 3), Double) - CType(Input2Split(SunsetHour(H) + 2), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                            TSunset = CType(Input2Split(SunsetHour(H) + 3), Double) - TrendCorrection
                                        Case Is <= DailyMean_TopHourCorrection
                                            TrendCorrection = (CType(Input2Split(SunsetHour(H) + 3), Double) - CType(Input2Split(SunsetHour(H) + 2), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                            TSunrise = CType(Input2Split(SunsetHour(H) + 2), Double) + TrendCorrection
                                            TrendCorrection = (CType(Input2Split(SunsetHour(H) + 4), Double) - CType(Input2Split(SunsetHour(H) + 3), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                            TSunset = CType(Input2Split(SunsetHour(H) + 3), Double) + TrendCorrection
                                    End Select
                                    ' In VB, Integer divided by Integer with / gives a Double. A
                                    ' sunset minute of 45 therefore contributes 0.75 of the gap
                                    ' between the two shifted values instead of being truncated to
                                    ' 0.
                                    TrendCorrection = (TSunset - TSunrise) * (SunsetMinute(H) / 60)
                                    Sunset = TSunrise + TrendCorrection
                                    Tmax2 = Sunset
                                End If
                            End If
                        End If
                    End If
                    ' Tmax3 is computed in three-reading mode, or in two-reading mode when
                    ' DailyMean_Time2Enabled is 0; it then stands in for the second reading.
                    If DailyMean_HourlyTwo = 0 Or (DailyMean_HourlyTwo = 1 And DailyMean_Time2Enabled = 0) Then
                        ' For DailyMean_Time3 = k (0 to 5), the window is columns 19+k to 21+k,
                        ' with the middle column adjusted into Tmax3.
                        If DailyMean_Time3 = 0 And CType(Input2Split(19), Double) <> -99 And _
                           CType(Input2Split(20), Double) <> -99 And CType(Input2Split(21), Double) <> -99 Then
                            ' Window 19 to 21 for DailyMean_Time3 = 0, with column 20 adjusted
                            ' into Tmax3. The Time2 and Time3 windows overlap at columns 19 and
                            ' 20, so a -99 there can blank both readings.
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(20), Double) - CType(Input2Split(19), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(20), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(21), Double) - CType(Input2Split(20), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(20), Double) + TrendCorrection
                            End Select
                            Tmax3 = TSunrise
                        End If
                        ' Because And evaluates every operand, all six Time3 tests convert columns
                        ' 19 to 26 on every row whenever this enclosing If is entered.
                        If DailyMean_Time3 = 1 And CType(Input2Split(20), Double) <> -99 And _
                           CType(Input2Split(21), Double) <> -99 And CType(Input2Split(22), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(21), Double) - CType(Input2Split(20), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(21), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(22), Double) - CType(Input2Split(21), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(21), Double) + TrendCorrection
                            End Select
                            Tmax3 = TSunrise
                        End If
                        If DailyMean_Time3 = 2 And CType(Input2Split(21), Double) <> -99 And _
                           CType(Input2Split(22), Double) <> -99 And CType(Input2Split(23), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(22), Double) - CType(Input2Split(21), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(22), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(23), Double) - CType(Input2Split(22), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(22), Double) + TrendCorrection
                            End Select
                            Tmax3 = TSunrise
                        End If
                        If DailyMean_Time3 = 3 And CType(Input2Split(22), Double) <> -99 And _
                           CType(Input2Split(23), Double) <> -99 And CType(Input2Split(24), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(23), Double) - CType(Input2Split(22), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(23), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(24), Double) - CType(Input2Split(23), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(23), Double) + TrendCorrection
                            End Select
                            Tmax3 = TSunrise
                        End If
                        If DailyMean_Time3 = 4 And CType(Input2Split(23), Double) <> -99 And _
                           CType(Input2Split(24), Double) <> -99 And CType(Input2Split(25), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(24), Double) - CType(Input2Split(23), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(24), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(25), Double) - CType(Input2Split(24), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(24), Double) + TrendCorrection
                            End Select
                            Tmax3 = TSunrise
                        End If
                        ' Time3 = 5 uses window 24 to 26, the last hourly columns before the two
                        ' reference values read from columns 27 and 28.
                        If DailyMean_Time3 = 5 And CType(Input2Split(24), Double) <> -99 And _
                           CType(Input2Split(25), Double) <> -99 And CType(Input2Split(26), Double) <> -99 Then
                            Select Case DailyMean_SolarTime
                                Case Is > DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(25), Double) - CType(Input2Split(24), Double)) * ((DailyMean_SolarTime - DailyMean_TopHourCorrection) / 60)
                                    TSunrise = CType(Input2Split(25), Double) - TrendCorrection
                                Case Is <= DailyMean_TopHourCorrection
                                    TrendCorrection = (CType(Input2Split(26), Double) - CType(Input2Split(25), Double)) * ((DailyMean_TopHourCorrection - DailyMean_SolarTime) / 60)
                                    TSunrise = CType(Input2Split(25), Double) + TrendCorrection
                            End Select
                            Tmax3 = TSunrise
                        End If
                    End If
                    ' A day enters the monthly sums only when every modern reading and both
                    ' reference values are present. The missing-value checks must stay ahead of
                    ' the unit conversion, because converted values would no longer equal -99 or
                    ' 999.9.
                    If DailyMean_HourlyTwo = 0 And Tmax <> -99 And Tmax2 <> -99 And Tmax3 <> -99 And Sky <> 999.9 And Solar <> 999.9 Then
                        ' Modern values are converted into the historical unit. This keeps the
                        ' monthly corrections and slopes in the same unit as the historical
                        ' readings they are applied to.
                        If DailyMean_ModernDegC = 1 And DailyMean_HistoricalDegF = 1 Then
                            ' Sky and Solar are converted along with the readings, so Reference
                            ' and Observed end up in the same unit and their difference is
                            ' meaningful.
                            Sky = DegCDegF(Sky)
                            Tmax2 = DegCDegF(Tmax2)
                            Solar = DegCDegF(Solar)
                            Tmax = DegCDegF(Tmax)
                            Tmax3 = DegCDegF(Tmax3)
                        End If
                        ' When the modern and historical units already match, neither conversion
                        ' runs and the values are summed as read.
                        If DailyMean_ModernDegF = 1 And DailyMean_HistoricalDegC = 1 Then
                            Sky = DegFDegC(Sky)
                            Tmax2 = DegFDegC(Tmax2)
                            Solar = DegFDegC(Solar)
                            Tmax = DegFDegC(Tmax)
                            Tmax3 = DegFDegC(Tmax3)
                        End If
                        ' A Month outside 1 to 12 matches no Case. That day adds to no month's
                        ' sums but still counts for H and progress.
                        Select Case Month
                            Case 1
                                ' Example: readings 10, 14 and 12 add 12 to JanObserved, Sky 13
                                ' and Solar 15 add 14 to JanReference, and the range adds |14 −
                                ' 10| = 4 to JanRange.
                                JanObserved = (Tmax + Tmax2 + Tmax3) / 3 + JanObserved
                                JanReference = (Sky + Solar) / 2 + JanReference
                                ' Range is always the spread between the first and second
                                ' readings, even in three-reading mode. The historical pass uses
                                ' the same pair, its first and second columns.
                                JanRange = Math.Abs(Tmax2 - Tmax) + JanRange
                                ' JanCount changes only together with the three sums, so each sum
                                ' divided by it is a mean over the same set of days.
                                JanCount = JanCount + 1
                            Case 2
                                FebObserved = (Tmax + Tmax2 + Tmax3) / 3 + FebObserved
                                FebReference = (Sky + Solar) / 2 + FebReference
                                FebRange = Math.Abs(Tmax2 - Tmax) + FebRange
                                FebCount = FebCount + 1
                            Case 3
                                MarObserved = (Tmax + Tmax2 + Tmax3) / 3 + MarObserved
                                MarReference = (Sky + Solar) / 2 + MarReference
                                MarRange = Math.Abs(Tmax2 - Tmax) + MarRange
                                MarCount = MarCount + 1
                            Case 4
                                AprObserved = (Tmax + Tmax2 + Tmax3) / 3 + AprObserved
                                AprReference = (Sky + Solar) / 2 + AprReference
                                AprRange = Math.Abs(Tmax2 - Tmax) + AprRange
                                AprCount = AprCount + 1
                            Case 5
                                MayObserved = (Tmax + Tmax2 + Tmax3) / 3 + MayObserved
                                MayReference = (Sky + Solar) / 2 + MayReference
                                MayRange = Math.Abs(Tmax2 - Tmax) + MayRange
                                MayCount = MayCount + 1
                            Case 6
                                JunObserved = (Tmax + Tmax2 + Tmax3) / 3 + JunObserved
                                JunReference = (Sky + Solar) / 2 + JunReference
                                JunRange = Math.Abs(Tmax2 - Tmax) + JunRange
                                JunCount = JunCount + 1
                            Case 7
                                JulObserved = (Tmax + Tmax2 + Tmax3) / 3 + JulObserved
                                JulReference = (Sky + Solar) / 2 + JulReference
                                JulRange = Math.Abs(Tmax2 - Tmax) + JulRange
                                JulCount = JulCount + 1
                            Case 8
                                AugObserved = (Tmax + Tmax2 + Tmax3) / 3 + AugObserved
                                AugReference = (Sky + Solar) / 2 + AugReference
                                AugRange = Math.Abs(Tmax2 - Tmax) + AugRange
                                AugCount = AugCount + 1
                            Case 9
                                SepObserved = (Tmax + Tmax2 + Tmax3) / 3 + SepObserved
                                SepReference = (Sky + Solar) / 2 + SepReference
                                SepRange = Math.Abs(Tmax2 - Tmax) + SepRange
                                SepCount = SepCount + 1
                            Case 10
                                OctObserved = (Tmax + Tmax2 + Tmax3) / 3 + OctObserved
                                OctReference = (Sky + Solar) / 2 + OctReference
                                OctRange = Math.Abs(Tmax2 - Tmax) + OctRange
                                OctCount = OctCount + 1
                            Case 11
                                NovObserved = (Tmax + Tmax2 + Tmax3) / 3 + NovObserved
                                NovReference = (Sky + Solar) / 2 + NovReference
                                NovRange = Math.Abs(Tmax2 - Tmax) + NovRange
                                NovCount = NovCount + 1
                            Case 12
                                DecObserved = (Tmax + Tmax2 + Tmax3) / 3 + DecObserved
                                DecReference = (Sky + Solar) / 2 + DecReference
                                DecRange = Math.Abs(Tmax2 - Tmax) + DecRange
                                DecCount = DecCount + 1
                        End Select
                    End If
                    ' In two-reading mode the month sums use a two-value mean. The three-reading
                    ' block above tests DailyMean_HourlyTwo = 0, so the two blocks never both add
                    ' the same day.
                    If DailyMean_HourlyTwo = 1 Then
                        ' In two-reading mode with DailyMean_Time2 disabled, the Time3 reading
                        ' becomes the second reading. Range and the observed mean then use the
                        ' first and Time3 readings.
                        If DailyMean_Time2Enabled = 0 Then Tmax2 = Tmax3
                        ' Only two readings are tested here. In this mode Tmax3 enters the sums
                        ' only through the copy into Tmax2.
                        If Tmax <> -99 And Tmax2 <> -99 And Sky <> 999.9 And Solar <> 999.9 Then
                            If DailyMean_ModernDegC = 1 And DailyMean_HistoricalDegF = 1 Then
                                Sky = DegCDegF(Sky)
                                Tmax2 = DegCDegF(Tmax2)
                                Solar = DegCDegF(Solar)
                                Tmax = DegCDegF(Tmax)
                            End If
                            If DailyMean_ModernDegF = 1 And DailyMean_HistoricalDegC = 1 Then
                                Sky = DegFDegC(Sky)
                                Tmax2 = DegFDegC(Tmax2)
                                Solar = DegFDegC(Solar)
                                Tmax = DegFDegC(Tmax)
                            End If
                            Select Case Month
                                Case 1
                                    ' Example: readings 10 and 16 add 13 to JanObserved and 6 to
                                    ' JanRange.
                                    JanObserved = (Tmax + Tmax2) / 2 + JanObserved
                                    JanReference = (Sky + Solar) / 2 + JanReference
                                    JanRange = Math.Abs(Tmax2 - Tmax) + JanRange
                                    JanCount = JanCount + 1
                                Case 2
                                    FebObserved = (Tmax + Tmax2) / 2 + FebObserved
                                    FebReference = (Sky + Solar) / 2 + FebReference
                                    FebRange = Math.Abs(Tmax2 - Tmax) + FebRange
                                    FebCount = FebCount + 1
                                Case 3
                                    MarObserved = (Tmax + Tmax2) / 2 + MarObserved
                                    MarReference = (Sky + Solar) / 2 + MarReference
                                    MarRange = Math.Abs(Tmax2 - Tmax) + MarRange
                                    MarCount = MarCount + 1
                                Case 4
                                    AprObserved = (Tmax + Tmax2) / 2 + AprObserved
                                    AprReference = (Sky + Solar) / 2 + AprReference
                                    AprRange = Math.Abs(Tmax2 - Tmax) + AprRange
                                    AprCount = AprCount + 1
                                Case 5
                                    MayObserved = (Tmax + Tmax2) / 2 + MayObserved
                                    MayReference = (Sky + Solar) / 2 + MayReference
                                    MayRange = Math.Abs(Tmax2 - Tmax) + MayRange
                                    MayCount = MayCount + 1
                                Case 6
                                    JunObserved = (Tmax + Tmax2) / 2 + JunObserved
                                    JunReference = (Sky + Solar) / 2 + JunReference
                                    JunRange = Math.Abs(Tmax2 - Tmax) + JunRange
                                    JunCount = JunCount + 1
                                Case 7
                                    JulObserved = (Tmax + Tmax2) / 2 + JulObserved
                                    JulReference = (Sky + Solar) / 2 + JulReference
                                    JulRange = Math.Abs(Tmax2 - Tmax) + JulRange
                                    JulCount = JulCount + 1
                                Case 8
                                    AugObserved = (Tmax + Tmax2) / 2 + AugObserved
                                    AugReference = (Sky + Solar) / 2 + AugReference
                                    AugRange = Math.Abs(Tmax2 - Tmax) + AugRange
                                    AugCount = AugCount + 1
                                Case 9
                                    SepObserved = (Tmax + Tmax2) / 2 + SepObserved
                                    SepReference = (Sky + Solar) / 2 + SepReference
                                    SepRange = Math.Abs(Tmax2 - Tmax) + SepRange
                                    SepCount = SepCount + 1
                                Case 10
                                    OctObserved = (Tmax + Tmax2) / 2 + OctObserved
                                    OctReference = (Sky + Solar) / 2 + OctReference
                                    OctRange = Math.Abs(Tmax2 - Tmax) + OctRange
                                    OctCount = OctCount + 1
                                Case 11
                                    NovObserved = (Tmax + Tmax2) / 2 + NovObserved
                                    NovReference = (Sky + Solar) / 2 + NovReference
                                    NovRange = Math.Abs(Tmax2 - Tmax) + NovRange
                                    NovCount = NovCount + 1
                                Case 12
                                    DecObserved = (Tmax + Tmax2) / 2 + DecObserved
                                    DecReference = (Sky + Solar) / 2 + DecReference
                                    DecRange = Math.Abs(Tmax2 - Tmax) + DecRange
                                    DecCount = DecCount + 1
                            End Select
                        End If
                    End If
                    ' H advances for every modern row, including rows skipped for missing values.
                    ' This keeps the sunrise/sunset row aligned with the modern row. Moving this
                    ' increment inside a condition would shift every later day onto the wrong
                    ' sunrise time.
                    H = H + 1
                    RowCount = RowCount + 1
                    ' The percentage is over T, so the modern pass alone fills S/T of the bar. A
                    ' modern file of 100 counted rows and a historical file of 300 ends this pass
                    ' at 25%.
                    PercentTotalRows = CType(Math.Round(RowCount / T * 100), Integer)
                    BackgroundRun.ReportProgress(PercentTotalRows)
                Loop
            Catch ex As Exception
                ' SiteNumber was cleared before this pass, so zero here means no modern data row
                ' got as far as parsing column 0. An index past the sunrise/sunset arrays also
                ' lands here and is reported with the modern row's date.
                If SiteNumber <> 0 Then
                    MsgBox("Error reading the modern data file at or near the following Year/Month/Day:  " & SiteNumber & "/" & Month & "/" & Day & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                Else
                    MsgBox("Error reading the modern data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                End If
                ' Only the header has been written when this pass fails, because every data row
                ' comes from the historical pass.
                HistoricalMeanStream.Close()
                ModernMeanStream.Close()
                FileClose(1)
                DailyMean_Exception = 1
                Exit Sub
            End Try
            ' Counts are Integers but the sums are Doubles, so the division is floating-point and
            ' never throws. A month with no usable modern days gives 0/0 = NaN, and every historical
            ' day of that month is then written as -99. A RangeMean of 0 with a nonzero
            ' correction gives an infinite slope.
            JanCorrection = (JanReference - JanObserved) / JanCount
            JanRangeMean = JanRange / JanCount
            ' Slope is the mean correction per degree of mean range between the first two
            ' readings. Example: 31 usable January days with Reference sum 310, Observed sum 279
            ' and Range sum 186 give Correction 1.0, RangeMean 6.0 and Slope about 0.1667.
            JanSlope = JanCorrection / JanRangeMean
            ' Each month is derived only from its own sums. A month with no usable days does not
            ' borrow values from a neighbouring month.
            FebCorrection = (FebReference - FebObserved) / FebCount
            FebRangeMean = FebRange / FebCount
            FebSlope = FebCorrection / FebRangeMean
            MarCorrection = (MarReference - MarObserved) / MarCount
            MarRangeMean = MarRange / MarCount
            MarSlope = MarCorrection / MarRangeMean
            AprCorrection = (AprReference - AprObserved) / AprCount
            AprRangeMean = AprRange / AprCount
            AprSlope = AprCorrection / AprRangeMean
            MayCorrection = (MayReference - MayObserved) / MayCount
            MayRangeMean = MayRange / MayCount
            MaySlope = MayCorrection / MayRangeMean
            JunCorrection = (JunReference - JunObserved) / JunCount
            JunRangeMean = JunRange / JunCount
            JunSlope = JunCorrection / JunRangeMean
            JulCorrection = (JulReference - JulObserved) / JulCount
            JulRangeMean = JulRange / JulCount
            JulSlope = JulCorrection / JulRangeMean
            AugCorrection = (AugReference - AugObserved) / AugCount
            AugRangeMean = AugRange / AugCount
            AugSlope = AugCorrection / AugRangeMean
            SepCorrection = (SepReference - SepObserved) / SepCount
            SepRangeMean = SepRange / SepCount
            SepSlope = SepCorrection / SepRangeMean
            OctCorrection = (OctReference - OctObserved) / OctCount
            OctRangeMean = OctRange / OctCount
            OctSlope = OctCorrection / OctRangeMean
            NovCorrection = (NovReference - NovObserved) / NovCount
            NovRangeMean = NovRange / NovCount
            NovSlope = NovCorrection / NovRangeMean
            DecCorrection = (DecReference - DecObserved) / DecCount
            DecRangeMean = DecRange / DecCount
            DecSlope = DecCorrection / DecRangeMean
            ' Cleared again so the historical catch block reports a header failure correctly,
            ' rather than the modern file's last value.
            SiteNumber = 0
            ' This skipped historical row counts as one of the N rows, which keeps RowCount and T
            ' in step.
            Header = HistoricalMeanStream.ReadLine()
            RowCount = RowCount + 1
            Try
                ' Rows are corrected and written one at a time in file order. Each output row
                ' matches one input row, and no row is reordered or merged.
                Do While HistoricalMeanStream.Peek <> -1
                    Header = HistoricalMeanStream.ReadLine()
                    Input2Split = Header.Split(Chr(9))
                    ' These are the same three leading columns as in the modern file, and they are
                    ' written out as the first three output fields.
                    SiteNumber = CType(Input2Split(0), Integer)
                    Month = CType(Input2Split(1), Integer)
                    Day = CType(Input2Split(2), Integer)
                    ' DailyMean_HistColumn1 to DailyMean_HistColumn3 are 1-based column numbers.
                    Tmax = CType(Input2Split(DailyMean_HistColumn1 - 1), Double)
                    ' In both modes, this second column is paired with the first to give the
                    ' spread that scales the correction.
                    Tmin = CType(Input2Split(DailyMean_HistColumn2 - 1), Double)
                    ' The third historical column is read only in three-reading mode. In
                    ' two-reading mode Tmax2 is not used in this pass.
                    If DailyMean_HourlyTwo = 0 Then
                        Tmax2 = CType(Input2Split(DailyMean_HistColumn3 - 1), Double)
                    End If
                    If DailyMean_HourlyTwo = 0 Then
                        ' In three-reading mode all three columns must be present. A single -99
                        ' makes the day -99, with no correction applied.
                        If (Tmax <> -99 And Tmin <> -99 And Tmax2 <> -99) Then
                            If DailyMean_HistoricalDegF = 1 Then
                                ' The limits and prompt behaviour match the other mode.
                                ' Out-of-range values only prompt. A No answer closes both readers
                                ' and the output and returns with DailyMean_Exception = 2. A Yes
                                ' keeps the value.
                                If Tmax < -40 Or Tmax > 140 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmax & " detected " & _
                                                    "in the morning temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    ' The modern reader is still open here and is closed along
                                    ' with the historical reader, so every cancel path in this
                                    ' pass releases both files.
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                                If Tmin < -40 Or Tmin > 140 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmin & " detected " & _
                                                    "in the afternoon temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                                ' The third reading gets its own prompt, so a three-reading row
                                ' can raise up to three prompts.
                                If Tmax2 < -40 Or Tmax2 > 140 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmax2 & " detected " & _
                                                    "in the evening temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' The Celsius checks run independently of the Fahrenheit ones,
                            ' following the same flag rules as in the other mode.
                            If DailyMean_HistoricalDegC = 1 Then
                                If Tmax < -40 Or Tmax > 60 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmax & " detected " & _
                                                    "in the morning temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                                If Tmin < -40 Or Tmin > 60 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmin & " detected " & _
                                                    "in the afternoon temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                                If Tmax2 < -40 Or Tmax2 > 60 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmax2 & " detected " & _
                                                    "in the evening temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' Plain three-reading mean. The monthly correction below is added to
                            ' it.
                            Tmean = (Tmax + Tmin + Tmax2) / 3
                        Else
                            Tmean = -99
                        End If
                    End If
                    If DailyMean_HourlyTwo = 1 Then
                        ' Two-reading mode tests only the first two columns. The third historical
                        ' column is not read in this mode.
                        If Tmax <> -99 And Tmin <> -99 Then
                            If DailyMean_HistoricalDegF = 1 Then
                                If Tmax < -40 Or Tmax > 140 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmax & " detected " & _
                                                    "in the a.m. temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    ' Each cancel path in two-reading mode also closes both
                                    ' readers and the output before returning with code 2.
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                                If Tmin < -40 Or Tmin > 140 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmin & " detected " & _
                                                    "in the p.m. temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                            End If
                            If DailyMean_HistoricalDegC = 1 Then
                                If Tmax < -40 Or Tmax > 60 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmax & " detected " & _
                                                    "in the a.m. temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                                If Tmin < -40 Or Tmin > 60 Then
                                    Result = MsgBox("Potential unrealistic temperature value of " & Tmin & " detected " & _
                                                    "in the p.m. temperature on the following Year/Month/Day:  " & SiteNumber & "/" & _
                                                    Month & "/" & Day & ".  Do you want to continue with the daily mean " & _
                                                    "temperature calculation?", _
                                                    MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _
                                                    "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                                    If Result = MsgBoxResult.No Then
                                        HistoricalMeanStream.Close()
                                        ModernMeanStream.Close()
                                        FileClose(1)
                                        DailyMean_Exception = 2
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' Plain two-reading mean. The monthly correction below is added to it.
                            Tmean = (Tmax + Tmin) / 2
                        Else
                            Tmean = -99
                        End If
                    End If
                    ' Missing days keep -99 exactly, with no correction added.
                    If Not Tmean = -99 Then
                        ' The correction is the month's slope times this day's spread. With a
                        ' finite slope, a day whose two readings are equal gets no correction at
                        ' all.
                        Select Case Month
                            Case 1
                                ' The correction scales with this day's spread between the first
                                ' and second historical readings. This matches how the modern
                                ' Range was summed, from the first and second modern readings.
                                ' With the January slope above and a 9-degree spread, 1.5 is added
                                ' to the mean.
                                MeanCorrection = JanSlope * Math.Abs(Tmin - Tmax)
                            Case 2
                                ' Each day uses only its own month's slope, and the month is taken
                                ' from the historical row's Month column alone.
                                MeanCorrection = FebSlope * Math.Abs(Tmin - Tmax)
                            Case 3
                                MeanCorrection = MarSlope * Math.Abs(Tmin - Tmax)
                            Case 4
                                MeanCorrection = AprSlope * Math.Abs(Tmin - Tmax)
                            Case 5
                                MeanCorrection = MaySlope * Math.Abs(Tmin - Tmax)
                            Case 6
                                MeanCorrection = JunSlope * Math.Abs(Tmin - Tmax)
                            Case 7
                                MeanCorrection = JulSlope * Math.Abs(Tmin - Tmax)
                            Case 8
                                MeanCorrection = AugSlope * Math.Abs(Tmin - Tmax)
                            Case 9
                                MeanCorrection = SepSlope * Math.Abs(Tmin - Tmax)
                            Case 10
                                MeanCorrection = OctSlope * Math.Abs(Tmin - Tmax)
                            Case 11
                                MeanCorrection = NovSlope * Math.Abs(Tmin - Tmax)
                            Case 12
                                MeanCorrection = DecSlope * Math.Abs(Tmin - Tmax)
                        End Select
                        ' The correction is added before any output-unit conversion because slopes
                        ' were built in the historical unit. Doing the conversion first would mix
                        ' units.
                        Tmean = Tmean + MeanCorrection
                        ' NaN appears when the month's slope is NaN, for example in a month with
                        ' no usable modern days. It also appears when an infinite slope meets a
                        ' day with zero spread, because infinity times 0 is NaN. In either case
                        ' the day is written as -99.
                        If Double.IsNaN(Tmean) Then Tmean = -99
                    End If
                    ' Conversion happens after correction and only when output and historical
                    ' units differ. -99 passes through unchanged.
                    If DailyMean_OutputDegC = 1 And DailyMean_HistoricalDegF = 1 And Tmean <> -99 Then Tmean = DegFDegC(Tmean)
                    ' When the historical and output units match, neither line fires and Tmean
                    ' stays in the historical unit.
                    If DailyMean_OutputDegF = 1 And DailyMean_HistoricalDegC = 1 And Tmean <> -99 Then Tmean = DegCDegF(Tmean)
                    ' Math.Round with no MidpointRounding argument rounds halves to even. Most
                    ' decimal halves are not exact in binary, though, so they round according to
                    ' their stored value.
                    Tmean = Math.Round(Tmean, 1)
                    ' As in the other path, the final row has no trailing line terminator.
                    If HistoricalMeanStream.Peek = -1 Then
                        ' The first field is column 0 of the row, printed under the Year heading,
                        ' followed by Month, Day and the corrected mean. CStr uses the current
                        ' culture for the decimal separator.
                        Print(1, CStr(SiteNumber) & vbTab & CStr(Month) & vbTab & _
                              CStr(Day) & vbTab & CStr(Tmean))
                    ElseIf HistoricalMeanStream.Peek <> -1 Then
                        PrintLine(1, CStr(SiteNumber) & vbTab & CStr(Month) & vbTab & _
                                  CStr(Day) & vbTab & CStr(Tmean))
                    End If
                    ' RowCount carries on from the modern pass, so the bar continues from S/T. On
                    ' the last historical row RowCount equals N + S, which is T, and the bar
                    ' reaches 100%.
                    RowCount = RowCount + 1
                    PercentTotalRows = CType(Math.Round(RowCount / T * 100), Integer)
                    BackgroundRun.ReportProgress(PercentTotalRows)
                Loop
            Catch ex As Exception
                ' SiteNumber was reset after the modern pass, so zero means the failure came
                ' before column 0 of the first historical data row was parsed.
                If SiteNumber <> 0 Then
                    MsgBox("Error reading the historical data file at or near the following " & _
                           "Year/Month/Day:  " & SiteNumber & "/" & Month & "/" & Day & ".", _
                           MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                Else
                    MsgBox("Error reading the historical data file near the header.  " & _
                           "Make sure the row where the data start is correct.", _
                           MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Daily Mean Temperatures")
                End If
                ' Rows written before the failing row stay in the output, each ending with a line
                ' break. The file is closed as it stands.
                ModernMeanStream.Close()
                HistoricalMeanStream.Close()
                FileClose(1)
                DailyMean_Exception = 1
                Exit Sub
            End Try
            ' Successful completion closes the output and both data readers. The sunrise/sunset
            ' reader was already closed after loading.
            FileClose(1)
            ModernMeanStream.Close()
            HistoricalMeanStream.Close()
        End If
    End Sub

End Class
