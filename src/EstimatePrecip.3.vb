Imports System.Drawing.Imaging
Imports MathNet

Partial Public Class EstimatePrecip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. It writes the adjusted series to file number 1, and the
    ''' derived offsets with their verification errors to file number 2. Format 1 reads
    ''' tab-separated Year, Month, Precip rows and format 2 reads Year, Precip rows. Offsets are
    ''' averages of all-precip minus threshold over the derivation period. They are first taken from
    ''' the later slots and checked on the earlier ones, then recomputed from the whole period; only
    ''' the whole-period offsets are applied. Each failure branch shows a message, closes all four
    ''' handles and sets EstimatePrecip_Exception to 1.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        Dim StatHeader As String
        Dim Q As Integer
        ' Both readers stay open for the whole method. The derivation pass reads them forward, the
        ' adjustment pass rewinds them with Seek, and every exit path shown closes them along with
        ' file numbers 1 and 2.
        Dim AllPrecipFile As System.IO.StreamReader
        ' After its start row is found, this reader is read in lockstep with AllPrecipFile, one
        ' line per pass. Its own end of file is never tested with Peek; only the all-precip
        ' reader's is.
        Dim ThresholdFile As System.IO.StreamReader
        Dim AllPrecipLine As String
        Dim ThresholdLine As String
        ' After each start-row search this still holds the columns of the matched row. The storage
        ' step after the searches reads that row from here rather than reading it again, so
        ' nothing may reassign it between the search and that step.
        Dim AllPrecipSplit() As String
        ' Outside the searches, only the value column of the threshold row is read: column 2 in
        ' format 1 and column 1 in format 2. The year and month columns are split but not compared
        ' with the all-precip row.
        Dim ThresholdSplit() As String
        Dim SkipNumber As Integer
        ' Despite the names, LineCount counts rows of the adjustment period (the second pass) and
        ' TotalLineCount counts rows of the derivation period (the first pass). The two are used
        ' only to build the progress denominator.
        Dim LineCount As Integer
        Dim TotalLineCount As Integer
        Dim TotalRowCount As Integer
        ' Counts the rows handled across both passes: the derivation start row, each paired
        ' derivation row, the adjustment start row and each adjusted row. Raw rows copied after
        ' the adjustment end are not counted.
        Dim rowCount As Integer
        ' Recomputed from rowCount after each paired row. The two start rows are counted but
        ' trigger no report of their own, so their share shows up in the next report.
        Dim Progress As Integer
        ' Year of the last row parsed from whichever file is being read. Besides driving the date
        ' matches and end tests, it is the year quoted in every error message, so what a message
        ' shows depends on which column failed to parse.
        Dim PrecipYear As Integer
        ' Parsed only in format 1. In format 2 it keeps whatever it last held, and the end tests
        ' ignore it because their format 2 branch looks at the year alone.
        Dim PrecipMonth As Integer
        ' Set to 1 when a search finds its start row. It is reused, and reset, for each of the
        ' four searches.
        Dim FirstCheck As Integer = 0
        Dim L As Integer
        ' Recomputed from each month's counter twice: once as the first slot of the offset range
        ' and once, minus 1, as the last slot of the verification range. Both uses must come from
        ' the same CInt(N / 2), so the ranges meet with no gap and no overlap.
        Dim DividePoint As Integer
        ' Running sum of all-precip minus threshold for one month or for the annual series. Each
        ' offset block adds into it, divides, and then clears it.
        Dim SumDifference As Double
        ' Running sum of signed verification errors for one month or for the annual series. It is
        ' divided by PairCount to give the average error, then cleared.
        Dim SumYears As Double
        ' The number of pairs added into SumDifference or SumYears, those with no -99 on either side.
        Dim PairCount As Integer
        ' Threshold value plus the current initial offset. It is computed only for verification
        ' slots and never reaches the output file.
        Dim EstimatedPrecip As Double
        ' Holds one verification error at a time, estimate minus recorded value. The annual block
        ' uses it too, despite the monthly name.
        Dim AllPrecipMonthlyDifference As Double
        ' The value written for each adjusted row: threshold plus final offset, or -99. It is not
        ' rounded to the precipitation type, so the written text is whatever CStr makes of the
        ' Double sum.
        Dim NewPrecip As Double

        ' Each counter is the upper bound of its arrays, not a year number. A month's counter stays
        ' -1 until that month's first row is stored in slot 0.
        Dim All_Year As Integer = 0
        ' Starting at -1 lets the first increment in the pairing loop land on slot 0, which the
        ' array already has. A month whose first row comes after the derivation start row
        ' therefore fills its arrays from slot 0 with no gap.
        Dim January_Year As Integer = -1
        Dim February_Year As Integer = -1
        Dim March_Year As Integer = -1
        Dim April_Year As Integer = -1
        Dim May_Year As Integer = -1
        Dim June_Year As Integer = -1
        Dim July_Year As Integer = -1
        Dim August_Year As Integer = -1
        Dim September_Year As Integer = -1
        Dim October_Year As Integer = -1
        Dim November_Year As Integer = -1
        Dim December_Year As Integer = -1

        'Calculate differences between the two vectors and calculate the average differences

        Dim All_Array(0) As Double
        ' Created with one slot at index 0. The derivation start row goes into slot 0 of its own
        ' month's arrays, or of All_Array and Threshold_Array for annual rows. Later rows are
        ' appended with ReDim Preserve.
        Dim JanuaryAll_Array(0) As Double
        Dim FebruaryAll_Array(0) As Double
        Dim MarchAll_Array(0) As Double
        Dim AprilAll_Array(0) As Double
        Dim MayAll_Array(0) As Double
        Dim JuneAll_Array(0) As Double
        Dim JulyAll_Array(0) As Double
        Dim AugustAll_Array(0) As Double
        Dim SeptemberAll_Array(0) As Double
        Dim OctoberAll_Array(0) As Double
        Dim NovemberAll_Array(0) As Double
        Dim DecemberAll_Array(0) As Double
        ' Annual counterpart of the monthly arrays, indexed by All_Year and used only in format 2.
        ' The annual start row always goes into slot 0, which is why All_Year starts at 0 rather
        ' than -1.
        Dim Threshold_Array(0) As Double
        Dim JanuaryThreshold_Array(0) As Double
        Dim FebruaryThreshold_Array(0) As Double
        Dim MarchThreshold_Array(0) As Double
        Dim AprilThreshold_Array(0) As Double
        Dim MayThreshold_Array(0) As Double
        Dim JuneThreshold_Array(0) As Double
        Dim JulyThreshold_Array(0) As Double
        Dim AugustThreshold_Array(0) As Double
        Dim SeptemberThreshold_Array(0) As Double
        Dim OctoberThreshold_Array(0) As Double
        Dim NovemberThreshold_Array(0) As Double
        Dim DecemberThreshold_Array(0) As Double

        ' Single annual offset for format 2. It first holds the initial value from the later
        ' slots, which the annual verification uses, and is then replaced by the whole-period
        ' value, which is the one applied.
        Dim DifferenceAdjustment As Double
        ' Each monthly offset is set twice. The initial value from the later slots feeds the
        ' verification blocks; then the whole-period value overwrites it before any output row is
        ' computed. A month with no usable pairs ends with 0.
        Dim Avg_Diff_Jan As Double
        Dim Avg_Diff_Feb As Double
        Dim Avg_Diff_Mar As Double
        Dim Avg_Diff_Apr As Double
        Dim Avg_Diff_May As Double
        Dim Avg_Diff_Jun As Double
        Dim Avg_Diff_Jul As Double
        Dim Avg_Diff_Aug As Double
        Dim Avg_Diff_Sep As Double
        Dim Avg_Diff_Oct As Double
        Dim Avg_Diff_Nov As Double
        Dim Avg_Diff_Dec As Double

        ' Annual error summary for format 2: the most negative error or 0, the most positive error
        ' or 0, and the mean signed error over the verification slots.
        Dim InitialLowAdjustmentError As Double
        Dim InitialHighAdjustmentError As Double
        Dim InitialAverageAdjustmentError As Double
        ' Twelve triples with the same meaning as the annual ones, one per calendar month. They
        ' are filled only in format 1 and printed as one row per month in the statistics file.
        Dim InitialLowJanuaryError As Double
        Dim InitialHighJanuaryError As Double
        Dim InitialAverageJanuaryError As Double
        Dim InitialLowFebruaryError As Double
        Dim InitialHighFebruaryError As Double
        Dim InitialAverageFebruaryError As Double
        Dim InitialLowMarchError As Double
        Dim InitialHighMarchError As Double
        Dim InitialAverageMarchError As Double
        Dim InitialLowAprilError As Double
        Dim InitialHighAprilError As Double
        Dim InitialAverageAprilError As Double
        Dim InitialLowMayError As Double
        Dim InitialHighMayError As Double
        Dim InitialAverageMayError As Double
        Dim InitialLowJuneError As Double
        Dim InitialHighJuneError As Double
        Dim InitialAverageJuneError As Double
        Dim InitialLowJulyError As Double
        Dim InitialHighJulyError As Double
        Dim InitialAverageJulyError As Double
        Dim InitialLowAugustError As Double
        Dim InitialHighAugustError As Double
        Dim InitialAverageAugustError As Double
        Dim InitialLowSeptemberError As Double
        Dim InitialHighSeptemberError As Double
        Dim InitialAverageSeptemberError As Double
        Dim InitialLowOctoberError As Double
        Dim InitialHighOctoberError As Double
        Dim InitialAverageOctoberError As Double
        Dim InitialLowNovemberError As Double
        Dim InitialHighNovemberError As Double
        Dim InitialAverageNovemberError As Double
        Dim InitialLowDecemberError As Double
        Dim InitialHighDecemberError As Double
        Dim InitialAverageDecemberError As Double

        ' Q is the index of the first '.' in the file name, and " Statistics" is inserted just
        ' before it. Example: "C:\out\run.txt" gives "C:\out\run Statistics.txt".
        Q = EstimatePrecip_Output.IndexOf(".", EstimatePrecip_Output.LastIndexOfAny(New Char() {System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar}) + 1)
        ' EstimatePrecip_OutputStats is a form member, so the statistics path set here stays
        ' available after this handler ends.
        EstimatePrecip_OutputStats = EstimatePrecip_Output.Insert(Q, " Statistics")
        ' Built once from the user's header plus the same suffix that goes into the statistics
        ' file name, so the first lines of the two output files match.
        StatHeader = EstimatePrecip_Header + " Statistics"
        ' OpenMode.Output replaces any existing file. File number 1 receives the adjusted series
        ' and file number 2 the statistics.
        FileOpen(1, EstimatePrecip_Output, OpenMode.Output)

        ' The output file always begins with the user's header and a blank line, whatever the
        ' format, before any column header or data row.
        PrintLine(1, EstimatePrecip_Header)
        PrintLine(1, "")

        ' The header columns match the rows written later: Year, Month, Precip for format 1, and
        ' Year, Precip for format 2. Any other format value writes no column header.
        Select Case EstimatePrecip_InputFormat
            Case 1
                PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Precip")
            Case 2
                PrintLine(1, "Year" & vbTab & "Precip")
        End Select

        ' Both output files are opened before the input readers. If an input cannot be opened, the
        ' output files already exist and hold only their headers.
        FileOpen(2, EstimatePrecip_OutputStats, OpenMode.Output)

        ' The statistics file gets its header and a blank line at once. Its three sections are
        ' appended later in a fixed order: initial offsets, their verification, and final offsets.
        PrintLine(2, StatHeader)
        PrintLine(2, "")

        ' Opening the inputs is the only failure that is rethrown rather than shown in a message
        ' box. BackgroundWorker catches an exception that leaves DoWork and passes it to
        ' RunWorkerCompleted in e.Error; EstimatePrecip_Exception is not set on this path.
        Try
            AllPrecipFile = New System.IO.StreamReader(EstimatePrecip_AllPrecipInput)
            ThresholdFile = New System.IO.StreamReader(EstimatePrecip_ThresholdPrecipInput)
        Catch
            ' If only the threshold reader failed, the all-precip reader is already open and is
            ' closed here. If the all-precip reader failed, the variable is still Nothing and the
            ' check skips it.
            If AllPrecipFile IsNot Nothing Then AllPrecipFile.Close()
            FileClose(1)
            FileClose(2)
            ' Throw with no argument rethrows the caught exception with its original stack trace,
            ' after both output file numbers have been released.
            Throw
        End Try

        ' A RowStart of 0 or below also leaves the skip loop's range empty, so it behaves like 1:
        ' the first line of the file is taken as the header.
        If EstimatePrecip_AllPrecipRowStart <> 1 Then
            ' Reads RowStart - 1 lines, so the next ReadLine returns row RowStart, which is taken
            ' as the header. Example: RowStart 4 skips rows 1 to 3, row 4 is read as the header,
            ' and data starts at row 5. A RowStart of 1 skips nothing.
            For SkipNumber = 0 To (EstimatePrecip_AllPrecipRowStart - 2)
                ' ReadLine returns Nothing once the file has ended, so a RowStart beyond the file
                ' length does not fail here. The search that follows then sees Peek = -1 at once,
                ' and the run stops with the could-not-find message.
                AllPrecipLine = AllPrecipFile.ReadLine
            Next
        End If

        If EstimatePrecip_ThresholdPrecipRowStart <> 1 Then
            ' Same rule for the threshold file. The two start rows are independent, so the files
            ' may have headers of different lengths.
            For SkipNumber = 0 To (EstimatePrecip_ThresholdPrecipRowStart - 2)
                ThresholdLine = ThresholdFile.ReadLine
            Next
        End If

        ' rowCount is a local, so it starts from zero on every run. Both passes add to it and
        ' nothing resets it in between.
        rowCount = 0
        ' The period lengths feed only the progress denominator. How many rows are actually read
        ' is decided by the end-date tests and by the end of the all-precip file.
        Select Case EstimatePrecip_InputFormat
            Case 1
                ' Month count of the adjustment period, end month included. It is the full years
                ' strictly between start and end times 12, plus the start month through December,
                ' plus January through the end month. Example: March 2001 to October 2003 gives 1
                ' * 12 + 10 + 10 = 32. When both dates fall in the same year the full-year term is
                ' -1 and the result still holds: March to October 2001 gives -12 + 10 + 10 = 8.
                LineCount = (EstimatePrecip_AdjEndYear - 1) - (EstimatePrecip_AdjStartYear + 1) + 1
                LineCount = LineCount * 12
                ' 12 - (start month - 1) counts the months from the start month through December:
                ' a March start adds 10, and a January start adds 12.
                LineCount = LineCount + (12 - (EstimatePrecip_AdjStartMonth - 1))
                ' Adding the end month counts January through the end month: October adds 10, and
                ' December adds 12.
                LineCount = LineCount + EstimatePrecip_AdjEndMonth

                ' Same count for the derivation period. Example: January 1991 to December 2000
                ' gives (1999 - 1992 + 1) * 12 + 12 + 12 = 120, the 120 derivation months used in
                ' the progress example.
                TotalLineCount = (EstimatePrecip_DerEndYear - 1) - (EstimatePrecip_DerStartYear + 1) + 1
                TotalLineCount = TotalLineCount * 12
                TotalLineCount = TotalLineCount + (12 - (EstimatePrecip_DerStartMonth - 1))
                TotalLineCount = TotalLineCount + EstimatePrecip_DerEndMonth
            Case 2
                ' Annual rows count whole years, both ends included: 2001 to 2003 gives 2003 -
                ' 2001 + 1 = 3.
                LineCount = EstimatePrecip_AdjEndYear - EstimatePrecip_AdjStartYear + 1
                TotalLineCount = EstimatePrecip_DerEndYear - EstimatePrecip_DerStartYear + 1
        End Select

        ' Denominator for the progress percentage. rowCount is not reset between the derivation
        ' and adjustment passes, so it counts across both and nears 100 only at the end of the
        ' adjustment pass. Example: 120 derivation months plus 24 adjustment months gives 144;
        ' after the derivation pass progress is CInt(120 / 144 * 100) = 83.
        TotalRowCount = LineCount + TotalLineCount
        ' Discards the header row, so the search below starts at the first data row.
        AllPrecipLine = AllPrecipFile.ReadLine
        ' The Try covers only the all-precip search. A row that is not tab separated, has too few
        ' columns, or holds a non-numeric year or month makes the indexing or CInt throw, which
        ' lands in the Catch.
        Try
            ' Scans forward to the derivation start row. Exit Do leaves AllPrecipSplit holding
            ' that row, which is stored after the threshold search. Reaching the end without a
            ' match leaves FirstCheck at 0.
            Do While AllPrecipFile.Peek <> -1
                ' The search starts right after the discarded header, so the derivation start may
                ' be the very first data row.
                AllPrecipLine = AllPrecipFile.ReadLine
                AllPrecipSplit = AllPrecipLine.Split(vbTab)
                PrecipYear = CInt(AllPrecipSplit(0))
                ' With a format value other than 1 or 2, neither case matches. The loop then reads
                ' to the end of the file and the run stops with the could-not-find message.
                Select Case EstimatePrecip_InputFormat
                    Case 1
                        PrecipMonth = CInt(AllPrecipSplit(1))
                        ' The first row whose year and month both match wins. Later rows with the
                        ' same date are not looked at by the search.
                        If PrecipYear = EstimatePrecip_DerStartYear Then
                            If PrecipMonth = EstimatePrecip_DerStartMonth Then
                                FirstCheck = 1
                                Exit Do
                            End If
                        End If
                    Case 2
                        ' Annual rows match on the year alone, so the first row carrying the start
                        ' year is taken.
                        If PrecipYear = EstimatePrecip_DerStartYear Then
                            FirstCheck = 1
                            Exit Do
                        End If
                End Select
            Loop
        Catch ex As Exception
            ' PrecipYear is still 0 only if no row was parsed, so the failure came on the first
            ' row after the header. The message then points at the start row setting.
            If Not PrecipYear = 0 Then
                Select Case EstimatePrecip_InputFormat
                    Case 1
                        ' If the year parsed but the month did not, the message shows the failing
                        ' row's year with the month of the row before it, because PrecipMonth was
                        ' not updated.
                        MsgBox("Error reading the all precipitation data file near the following Year/Month:  " & CStr(PrecipYear) & "/" & CStr(PrecipMonth) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                    Case 2
                        MsgBox("Error reading the all precipitation data file near the following Year:  " & CStr(PrecipYear) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                End Select
            Else
                MsgBox("Error reading the all precipitation data file near the header.  Make sure the row where the all precipitation date file starts is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
            End If
            AllPrecipFile.Close()
            ThresholdFile.Close()
            FileClose(1)
            FileClose(2)
            ' Each failure branch closes both readers and file numbers 1 and 2 before leaving, so
            ' those numbers can be opened again on a later run. The flag marks the run as failed.
            EstimatePrecip_Exception = 1
            Exit Sub
        End Try

        ' FirstCheck = 0 here means the loop ended because Peek reported end of file before any
        ' row matched.
        If FirstCheck = 0 Then
            MsgBox("Unable to find derivation start date in the all precipitation data file.  Recheck the derivation start date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
            AllPrecipFile.Close()
            ThresholdFile.Close()
            FileClose(1)
            FileClose(2)
            EstimatePrecip_Exception = 1
            Exit Sub
        Else
            ' Resetting FirstCheck makes the flag report the threshold search alone. Resetting
            ' PrecipYear lets the Catch below tell a header failure from a data failure again.
            FirstCheck = 0
            PrecipYear = 0
            ' Discards the threshold header row before its search.
            ThresholdLine = ThresholdFile.ReadLine

            ' The threshold file is searched only after the all-precip search has succeeded. When
            ' the all-precip date is missing, the threshold file is never read past its header
            ' skip.
            Try
                ' Aligns the threshold file on its own start row. From here on, rows of the two
                ' files are paired only by position: the pairing loop never compares the threshold
                ' row's year or month. Both files must therefore list the same periods in the same
                ' order from the start row on.
                Do While ThresholdFile.Peek <> -1
                    ' The threshold search starts from the threshold file's own header position.
                    ' The files may therefore differ in header length, but each must reach the
                    ' derivation start date in its own row order.
                    ThresholdLine = ThresholdFile.ReadLine
                    ThresholdSplit = ThresholdLine.Split(vbTab)
                    PrecipYear = CInt(ThresholdSplit(0))
                    Select Case EstimatePrecip_InputFormat
                        Case 1
                            PrecipMonth = CInt(ThresholdSplit(1))
                            If PrecipYear = EstimatePrecip_DerStartYear Then
                                If PrecipMonth = EstimatePrecip_DerStartMonth Then
                                    FirstCheck = 1
                                    Exit Do
                                End If
                            End If
                        Case 2
                            If PrecipYear = EstimatePrecip_DerStartYear Then
                                FirstCheck = 1
                                Exit Do
                            End If
                    End Select
                Loop
            Catch ex As Exception
                If Not PrecipYear = 0 Then
                    Select Case EstimatePrecip_InputFormat
                        Case 1
                            MsgBox("Error reading the threshold data file near the following Year/Month:  " & CStr(PrecipYear) & "/" & CStr(PrecipMonth) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                        Case 2
                            MsgBox("Error reading the threshold data file near the following Year:  " & CStr(PrecipYear) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                    End Select
                Else
                    MsgBox("Error reading the threshold data file near the header.  Make sure the row where the threshold data file starts is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                End If
                AllPrecipFile.Close()
                ThresholdFile.Close()
                FileClose(1)
                FileClose(2)
                EstimatePrecip_Exception = 1
                Exit Sub
            End Try

            ' Both searches must succeed before anything is stored. A missing date in either file
            ' stops the run with nothing written beyond the headers already printed.
            If FirstCheck = 0 Then
                MsgBox("Unable to find derivation start date in the threshold data file.  Recheck the derivation start date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                AllPrecipFile.Close()
                ThresholdFile.Close()
                FileClose(1)
                FileClose(2)
                EstimatePrecip_Exception = 1
                Exit Sub
            Else
                ' This Try covers storing the start rows and the whole pairing loop. A failure
                ' anywhere in it gives the combined all-precip-or-threshold message.
                Try
                    ' Both split arrays still hold the start rows left by the two searches. The
                    ' start row is stored in slot 0 before the pairing loop reads anything more.
                    ' Format 1 keeps the value in column 2 and format 2 in column 1.
                    PrecipYear = CInt(AllPrecipSplit(0))
                    Select Case EstimatePrecip_InputFormat
                        Case 1
                            PrecipMonth = CInt(AllPrecipSplit(1))
                            ' A month value outside 1 to 12 matches no case: the row is still
                            ' counted in rowCount but is stored nowhere.
                            Select Case PrecipMonth
                                Case 1
                                    ' Setting the counter to 0 marks slot 0 as used, so the next
                                    ' January row in the pairing loop goes to slot 1.
                                    January_Year = 0
                                    ' The value column is parsed from each file separately. A
                                    ' missing or non-numeric value in either throws and is
                                    ' reported by the Catch below. CDbl follows the current
                                    ' culture's decimal separator.
                                    JanuaryAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    JanuaryThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 2
                                    February_Year = 0
                                    FebruaryAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    FebruaryThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 3
                                    March_Year = 0
                                    MarchAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    MarchThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 4
                                    April_Year = 0
                                    AprilAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    AprilThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 5
                                    May_Year = 0
                                    MayAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    MayThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 6
                                    June_Year = 0
                                    JuneAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    JuneThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 7
                                    July_Year = 0
                                    JulyAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    JulyThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 8
                                    August_Year = 0
                                    AugustAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    AugustThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 9
                                    September_Year = 0
                                    SeptemberAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    SeptemberThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 10
                                    October_Year = 0
                                    OctoberAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    OctoberThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 11
                                    November_Year = 0
                                    NovemberAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    NovemberThreshold_Array(0) = CDbl(ThresholdSplit(2))
                                Case 12
                                    December_Year = 0
                                    DecemberAll_Array(0) = CDbl(AllPrecipSplit(2))
                                    DecemberThreshold_Array(0) = CDbl(ThresholdSplit(2))
                            End Select
                        Case 2
                            ' The annual start row goes to slot 0. All_Year already starts at 0,
                            ' so no counter change is needed here.
                            All_Array(0) = CDbl(AllPrecipSplit(1))
                            Threshold_Array(0) = CDbl(ThresholdSplit(1))
                    End Select

                    ' Counts the start row so that the progress figure includes it.
                    rowCount = rowCount + 1
                    ' Reads one row from each file per pass, unless the start row is already the
                    ' derivation end. If the threshold file ends first, ReadLine returns Nothing and
                    ' Split throws. That lands in the Catch below, which reports the last year read.
                    Do While AllPrecipFile.Peek <> -1 And Not (PrecipYear = EstimatePrecip_DerEndYear And (EstimatePrecip_InputFormat = 2 Or PrecipMonth = EstimatePrecip_DerEndMonth))

                        ' Both rows are read and split before the year is parsed. When the
                        ' threshold split or the all-precip year fails, PrecipYear still holds the
                        ' previous row's year, and that is what the Catch reports.
                        AllPrecipLine = AllPrecipFile.ReadLine
                        AllPrecipSplit = AllPrecipLine.Split(vbTab)
                        ThresholdLine = ThresholdFile.ReadLine
                        ThresholdSplit = ThresholdLine.Split(vbTab)
                        ' Year and month come only from the all-precip row. They choose the month
                        ' arrays for both rows and drive the end test for both files.
                        PrecipYear = CInt(AllPrecipSplit(0))

                        Select Case EstimatePrecip_InputFormat
                            Case 1
                                ' The month chooses which of the twelve array pairs receives the
                                ' row; the end test below reads the same value.
                                PrecipMonth = CInt(AllPrecipSplit(1))
                                Select Case PrecipMonth
                                    Case 1
                                        ' Each month keeps its own pair of arrays, and the counter
                                        ' is the new upper bound. A month's first row goes into
                                        ' slot 0, so after n rows its arrays hold n values in file
                                        ' order.
                                        ' The all-precip and threshold arrays are grown together,
                                        ' so one index always refers to one row pair.
                                        January_Year = January_Year + 1
                                        ReDim Preserve JanuaryAll_Array(January_Year)
                                        ReDim Preserve JanuaryThreshold_Array(January_Year)
                                        JanuaryAll_Array(January_Year) = CDbl(AllPrecipSplit(2))
                                        JanuaryThreshold_Array(January_Year) = CDbl(ThresholdSplit(2))
                                    Case 2
                                        ' ReDim Preserve makes a larger array and copies the
                                        ' existing values into it. The counter is raised first,
                                        ' and the new slot is written only after both arrays have
                                        ' grown, so they always keep the same length.
                                        February_Year = February_Year + 1
                                        ReDim Preserve FebruaryAll_Array(February_Year)
                                        ReDim Preserve FebruaryThreshold_Array(February_Year)
                                        FebruaryAll_Array(February_Year) = CDbl(AllPrecipSplit(2))
                                        FebruaryThreshold_Array(February_Year) = CDbl(ThresholdSplit(2))
                                    Case 3
                                        March_Year = March_Year + 1
                                        ReDim Preserve MarchAll_Array(March_Year)
                                        ReDim Preserve MarchThreshold_Array(March_Year)
                                        MarchAll_Array(March_Year) = CDbl(AllPrecipSplit(2))
                                        MarchThreshold_Array(March_Year) = CDbl(ThresholdSplit(2))
                                    Case 4
                                        April_Year = April_Year + 1
                                        ReDim Preserve AprilAll_Array(April_Year)
                                        ReDim Preserve AprilThreshold_Array(April_Year)
                                        AprilAll_Array(April_Year) = CDbl(AllPrecipSplit(2))
                                        AprilThreshold_Array(April_Year) = CDbl(ThresholdSplit(2))
                                    Case 5
                                        May_Year = May_Year + 1
                                        ReDim Preserve MayAll_Array(May_Year)
                                        ReDim Preserve MayThreshold_Array(May_Year)
                                        MayAll_Array(May_Year) = CDbl(AllPrecipSplit(2))
                                        MayThreshold_Array(May_Year) = CDbl(ThresholdSplit(2))
                                    Case 6
                                        June_Year = June_Year + 1
                                        ReDim Preserve JuneAll_Array(June_Year)
                                        ReDim Preserve JuneThreshold_Array(June_Year)
                                        JuneAll_Array(June_Year) = CDbl(AllPrecipSplit(2))
                                        JuneThreshold_Array(June_Year) = CDbl(ThresholdSplit(2))
                                    Case 7
                                        July_Year = July_Year + 1
                                        ReDim Preserve JulyAll_Array(July_Year)
                                        ReDim Preserve JulyThreshold_Array(July_Year)
                                        JulyAll_Array(July_Year) = CDbl(AllPrecipSplit(2))
                                        JulyThreshold_Array(July_Year) = CDbl(ThresholdSplit(2))
                                    Case 8
                                        August_Year = August_Year + 1
                                        ReDim Preserve AugustAll_Array(August_Year)
                                        ReDim Preserve AugustThreshold_Array(August_Year)
                                        AugustAll_Array(August_Year) = CDbl(AllPrecipSplit(2))
                                        AugustThreshold_Array(August_Year) = CDbl(ThresholdSplit(2))
                                    Case 9
                                        September_Year = September_Year + 1
                                        ReDim Preserve SeptemberAll_Array(September_Year)
                                        ReDim Preserve SeptemberThreshold_Array(September_Year)
                                        SeptemberAll_Array(September_Year) = CDbl(AllPrecipSplit(2))
                                        SeptemberThreshold_Array(September_Year) = CDbl(ThresholdSplit(2))
                                    Case 10
                                        October_Year = October_Year + 1
                                        ReDim Preserve OctoberAll_Array(October_Year)
                                        ReDim Preserve OctoberThreshold_Array(October_Year)
                                        OctoberAll_Array(October_Year) = CDbl(AllPrecipSplit(2))
                                        OctoberThreshold_Array(October_Year) = CDbl(ThresholdSplit(2))
                                    Case 11
                                        November_Year = November_Year + 1
                                        ReDim Preserve NovemberAll_Array(November_Year)
                                        ReDim Preserve NovemberThreshold_Array(November_Year)
                                        NovemberAll_Array(November_Year) = CDbl(AllPrecipSplit(2))
                                        NovemberThreshold_Array(November_Year) = CDbl(ThresholdSplit(2))
                                    Case 12
                                        December_Year = December_Year + 1
                                        ReDim Preserve DecemberAll_Array(December_Year)
                                        ReDim Preserve DecemberThreshold_Array(December_Year)
                                        DecemberAll_Array(December_Year) = CDbl(AllPrecipSplit(2))
                                        DecemberThreshold_Array(December_Year) = CDbl(ThresholdSplit(2))
                                End Select

                            Case 2
                                ' Annual rows use a single pair of arrays, grown by the same rule.
                                All_Year = All_Year + 1
                                ReDim Preserve All_Array(All_Year)
                                ReDim Preserve Threshold_Array(All_Year)
                                ' Annual value columns are at index 1 in both files, one place
                                ' left of the monthly value column.
                                All_Array(All_Year) = CDbl(AllPrecipSplit(1))
                                Threshold_Array(All_Year) = CDbl(ThresholdSplit(1))

                        End Select

                        ' Counted before the progress report, so the percentage includes the row
                        ' just stored.
                        rowCount = rowCount + 1
                        ' Progress is a whole percent. CInt rounds halves to even, so 12.5 reports
                        ' as 12.
                        Progress = CInt(rowCount / TotalRowCount * 100)
                        ' ReportProgress raises ProgressChanged on the thread that started the
                        ' worker. It throws InvalidOperationException if the worker was not set to
                        ' report progress.
                        BackgroundRun.ReportProgress(Progress)

                        ' The end test runs after the row is stored, so the derivation end row is
                        ' included. If no row matches, the loop runs on to the end of the
                        ' all-precip file.
                        Select Case EstimatePrecip_InputFormat
                            Case 1
                                If PrecipYear = EstimatePrecip_DerEndYear Then
                                    If PrecipMonth = EstimatePrecip_DerEndMonth Then
                                        Exit Do
                                    End If
                                End If
                            Case 2
                                If PrecipYear = EstimatePrecip_DerEndYear Then
                                    Exit Do
                                End If
                        End Select

                    Loop

                Catch ex As Exception

                    ' A failure while parsing a value column happens after year and month were
                    ' updated, so the message names the date of the row being read.
                    Select Case EstimatePrecip_InputFormat
                        Case 1
                            MsgBox("Error reading the all precipitation or threshold precipitation data file near the following Year/Month:  " & CStr(PrecipYear) & "/" & CStr(PrecipMonth) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                        Case 2
                            MsgBox("Error reading the all precipitation or threshold precipitation data file near the following Year:  " & CStr(PrecipYear) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                    End Select
                    ' A failure here leaves the statistics file holding only its header, because
                    ' no offsets have been printed yet.
                    AllPrecipFile.Close()
                    ThresholdFile.Close()
                    FileClose(1)
                    FileClose(2)
                    EstimatePrecip_Exception = 1
                    Exit Sub

                End Try

                ' A month with no rows keeps the single empty slot that its arrays were created with.
                January_Year = Math.Max(January_Year, 0)
                ' Trace for a month with no rows: the counter goes from -1 to 0, the offset loop
                ' reads slot 0 with 0.0 on both sides, and the pair is counted, giving 0 / 1 = 0.
                ' The verification range is then empty, and the final offset is again 0.
                February_Year = Math.Max(February_Year, 0)
                March_Year = Math.Max(March_Year, 0)
                April_Year = Math.Max(April_Year, 0)
                May_Year = Math.Max(May_Year, 0)
                June_Year = Math.Max(June_Year, 0)
                July_Year = Math.Max(July_Year, 0)
                August_Year = Math.Max(August_Year, 0)
                September_Year = Math.Max(September_Year, 0)
                October_Year = Math.Max(October_Year, 0)
                November_Year = Math.Max(November_Year, 0)
                December_Year = Math.Max(December_Year, 0)

                ' Format 1 works month by month, so a month's offset never mixes in another
                ' month's rows.
                If EstimatePrecip_InputFormat = 1 Then

                    ' Splits January's slots at CInt(N / 2), where N is the upper bound. CInt
                    ' rounds halves to even, so N = 9 gives 4 and N = 7 also gives 4. The initial
                    ' offset uses slots DividePoint..N and the verification below uses
                    ' 0..DividePoint - 1, so the two ranges never overlap.
                    DividePoint = CInt(January_Year / 2)

                    ' With N = 9, meaning ten rows, slots 4 to 9 (the six later rows in file
                    ' order) give the initial offset and slots 0 to 3 check it. With N = 5 the
                    ' split is CInt(2.5) = 2, so four rows derive and two verify.
                    For L = DividePoint To January_Year
                        ' -99 marks a missing value; a pair is left out of the sum when either
                        ' side is -99.
                        If JanuaryAll_Array(L) <> -99 And JanuaryThreshold_Array(L) <> -99 Then
                            ' The difference is all-precip minus threshold, so a positive offset
                            ' raises the threshold values when it is added back later.
                            SumDifference = SumDifference + (JanuaryAll_Array(L) - JanuaryThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    ' The divisor counts the pairs added, so pairs skipped for -99 are left out of
                    ' it, and a month with none keeps an offset of 0. Example: slots 4..9 with
                    ' differences 0.2, 0.4, 0.3, 0.1, 0.2 and 0.6 give 1.8 / 6 = 0.3.
                    Avg_Diff_Jan = SumDifference / Math.Max(PairCount, 1)
                    ' Type 1 keeps two decimals and type 2 keeps whole numbers. Math.Round without
                    ' a mode rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
                    Select Case EstimatePrecip_PrecipType
                        ' A precipitation type other than 1 or 2 matches neither case and leaves
                        ' the offset unrounded.
                        Case 1
                            Avg_Diff_Jan = Math.Round(Avg_Diff_Jan, 2)
                        Case 2
                            Avg_Diff_Jan = Math.Round(Avg_Diff_Jan)
                    End Select
                    ' Every month adds into the same SumDifference, so it must be cleared before
                    ' the next month.
                    SumDifference = 0
                    ' PairCount is shared by every offset and verification block, so it too must
                    ' be zero before the next month starts counting.
                    PairCount = 0

                    ' February through December repeat January's steps, each with its own arrays
                    ' and counter.
                    DividePoint = CInt(February_Year / 2)

                    For L = DividePoint To February_Year
                        If FebruaryAll_Array(L) <> -99 And FebruaryThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (FebruaryAll_Array(L) - FebruaryThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    ' Example with a missing value: six slots where one pair holds -99 and the
                    ' other five differences sum to 1.5 give 1.5 / 5 = 0.3, not 1.5 / 6.
                    Avg_Diff_Feb = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Feb = Math.Round(Avg_Diff_Feb, 2)
                        Case 2
                            Avg_Diff_Feb = Math.Round(Avg_Diff_Feb)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    ' For a month with four rows, N = 3 and CInt(1.5) = 2, so slots 2 and 3 derive
                    ' the offset and slots 0 and 1 verify it.
                    DividePoint = CInt(March_Year / 2)

                    For L = DividePoint To March_Year
                        If MarchAll_Array(L) <> -99 And MarchThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (MarchAll_Array(L) - MarchThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Mar = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            ' Negative offsets round the same way: -0.125 becomes -0.12, because
                            ' halves go to the even digit.
                            Avg_Diff_Mar = Math.Round(Avg_Diff_Mar, 2)
                        Case 2
                            Avg_Diff_Mar = Math.Round(Avg_Diff_Mar)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    ' For a month with two rows, N = 1 and CInt(0.5) = 0, so both slots derive the
                    ' offset and none remain to verify it.
                    DividePoint = CInt(April_Year / 2)

                    For L = DividePoint To April_Year
                        ' -99 is compared as a number after CDbl, so text such as -99, -99.0 or
                        ' -99.00 counts as missing, while a value such as -99.5 is used as data.
                        If AprilAll_Array(L) <> -99 And AprilThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (AprilAll_Array(L) - AprilThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Apr = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Apr = Math.Round(Avg_Diff_Apr, 2)
                        Case 2
                            Avg_Diff_Apr = Math.Round(Avg_Diff_Apr)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    ' Each block touches only its own month's arrays, its own offset, and the
                    ' shared accumulators it clears afterwards.
                    DividePoint = CInt(May_Year / 2)

                    For L = DividePoint To May_Year
                        If MayAll_Array(L) <> -99 And MayThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (MayAll_Array(L) - MayThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_May = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_May = Math.Round(Avg_Diff_May, 2)
                        Case 2
                            Avg_Diff_May = Math.Round(Avg_Diff_May)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    DividePoint = CInt(June_Year / 2)

                    For L = DividePoint To June_Year
                        If JuneAll_Array(L) <> -99 And JuneThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (JuneAll_Array(L) - JuneThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Jun = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Jun = Math.Round(Avg_Diff_Jun, 2)
                        Case 2
                            Avg_Diff_Jun = Math.Round(Avg_Diff_Jun)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    DividePoint = CInt(July_Year / 2)

                    For L = DividePoint To July_Year
                        If JulyAll_Array(L) <> -99 And JulyThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (JulyAll_Array(L) - JulyThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Jul = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Jul = Math.Round(Avg_Diff_Jul, 2)
                        Case 2
                            Avg_Diff_Jul = Math.Round(Avg_Diff_Jul)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    DividePoint = CInt(August_Year / 2)

                    For L = DividePoint To August_Year
                        If AugustAll_Array(L) <> -99 And AugustThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (AugustAll_Array(L) - AugustThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Aug = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Aug = Math.Round(Avg_Diff_Aug, 2)
                        Case 2
                            Avg_Diff_Aug = Math.Round(Avg_Diff_Aug)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    ' Each month's split point comes from its own row count: ten January rows and
                    ' seven September rows give split points 4 and 3.
                    DividePoint = CInt(September_Year / 2)

                    For L = DividePoint To September_Year
                        If SeptemberAll_Array(L) <> -99 And SeptemberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (SeptemberAll_Array(L) - SeptemberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Sep = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Sep = Math.Round(Avg_Diff_Sep, 2)
                        Case 2
                            Avg_Diff_Sep = Math.Round(Avg_Diff_Sep)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    DividePoint = CInt(October_Year / 2)

                    For L = DividePoint To October_Year
                        If OctoberAll_Array(L) <> -99 And OctoberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (OctoberAll_Array(L) - OctoberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Oct = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Oct = Math.Round(Avg_Diff_Oct, 2)
                        Case 2
                            Avg_Diff_Oct = Math.Round(Avg_Diff_Oct)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    DividePoint = CInt(November_Year / 2)

                    For L = DividePoint To November_Year
                        If NovemberAll_Array(L) <> -99 And NovemberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (NovemberAll_Array(L) - NovemberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Nov = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Nov = Math.Round(Avg_Diff_Nov, 2)
                        Case 2
                            Avg_Diff_Nov = Math.Round(Avg_Diff_Nov)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    ' After December's block, SumDifference and PairCount are both zero, which the
                    ' verification blocks that follow need.
                    DividePoint = CInt(December_Year / 2)

                    For L = DividePoint To December_Year
                        If DecemberAll_Array(L) <> -99 And DecemberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (DecemberAll_Array(L) - DecemberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    Avg_Diff_Dec = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Dec = Math.Round(Avg_Diff_Dec, 2)
                        Case 2
                            Avg_Diff_Dec = Math.Round(Avg_Diff_Dec)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                End If

                ' Format 2 skips all twelve monthly blocks and runs only this one. The monthly
                ' arrays stay as created and play no part in the annual offset.
                If EstimatePrecip_InputFormat = 2 Then
                    SumDifference = 0

                    ' Annual form of the same split: the offset comes from slots
                    ' DividePoint..All_Year and the check uses the slots below.
                    DividePoint = CInt(All_Year / 2)
                    ' Example: eleven annual rows give All_Year = 10 and DividePoint = 5, so slots
                    ' 5 to 10 derive the offset and slots 0 to 4 verify it.
                    For L = DividePoint To All_Year
                        If All_Array(L) <> -99 And Threshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (All_Array(L) - Threshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next

                    ' If every pair in the range holds -99, nothing is added, and the offset is 0
                    ' / 1 = 0.
                    DifferenceAdjustment = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            DifferenceAdjustment = Math.Round(DifferenceAdjustment, 2)
                        Case 2
                            DifferenceAdjustment = Math.Round(DifferenceAdjustment)
                    End Select
                    SumDifference = 0
                    PairCount = 0
                End If

                ' The initial offsets go only to the statistics file. They are replaced by the
                ' whole-period offsets before any row is adjusted.
                PrintLine(2, "Initial Derived Differences:")
                PrintLine(2, "")

                ' All twelve months are printed, including months with no rows, which show an
                ' offset of 0.
                Select Case EstimatePrecip_InputFormat
                    Case 1
                        ' CStr formats each value using the current culture, so the decimal
                        ' separator in the statistics file follows the machine's settings.
                        PrintLine(2, "Month" & vbTab & "Difference")
                        PrintLine(2, "1" & vbTab & CStr(Avg_Diff_Jan))
                        PrintLine(2, "2" & vbTab & CStr(Avg_Diff_Feb))
                        PrintLine(2, "3" & vbTab & CStr(Avg_Diff_Mar))
                        PrintLine(2, "4" & vbTab & CStr(Avg_Diff_Apr))
                        PrintLine(2, "5" & vbTab & CStr(Avg_Diff_May))
                        PrintLine(2, "6" & vbTab & CStr(Avg_Diff_Jun))
                        PrintLine(2, "7" & vbTab & CStr(Avg_Diff_Jul))
                        PrintLine(2, "8" & vbTab & CStr(Avg_Diff_Aug))
                        PrintLine(2, "9" & vbTab & CStr(Avg_Diff_Sep))
                        PrintLine(2, "10" & vbTab & CStr(Avg_Diff_Oct))
                        PrintLine(2, "11" & vbTab & CStr(Avg_Diff_Nov))
                        PrintLine(2, "12" & vbTab & CStr(Avg_Diff_Dec))
                        PrintLine(2, "")

                    Case 2
                        ' The annual section is a single labelled line rather than a month table.
                        PrintLine(2, "Difference = " & CStr(DifferenceAdjustment))
                        PrintLine(2, "")

                End Select

                ' Verification must come after the initial offsets and before the final ones. Each
                ' block reads its month's Avg_Diff value, which at this point still holds the
                ' result from the later slots.
                If EstimatePrecip_InputFormat = 1 Then
                    InitialLowJanuaryError = 0
                    InitialHighJanuaryError = 0
                    ' The verification range ends one slot before the derivation range starts.
                    ' When the upper bound is 0 or 1, DividePoint becomes -1 and the loop runs
                    ' zero times. The average below is then 0 / 0, which is NaN, and CStr writes
                    ' it as "NaN".
                    DividePoint = CInt(January_Year / 2)
                    ' The minus 1 makes the verification range end just below the first derivation
                    ' slot. Example: N = 9 gives CInt(4.5) = 4, then 3, so slots 0 to 3 are
                    ' checked.
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        ' Same missing-value rule as the offset loop, with the operands in the
                        ' other order: a pair is checked only when neither side is -99.
                        If Not JanuaryThreshold_Array(L) = -99 And Not JanuaryAll_Array(L) = -99 Then
                            ' Error is the estimate minus the recorded value, so a positive error
                            ' means the estimate is too high. Example: a threshold of 1.20 plus an
                            ' offset of 0.30 estimates 1.50, and a recorded 1.45 gives an error of
                            ' +0.05.
                            EstimatedPrecip = JanuaryThreshold_Array(L) + Avg_Diff_Jan
                            AllPrecipMonthlyDifference = EstimatedPrecip - JanuaryAll_Array(L)
                            ' Low and high both start at 0, so the reported low is never above 0
                            ' and the reported high never below 0. A value cannot satisfy both
                            ' cases: anything below low is below 0, and high is at least 0.
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowJanuaryError
                                    InitialLowJanuaryError = AllPrecipMonthlyDifference
                                Case Is > InitialHighJanuaryError
                                    InitialHighJanuaryError = AllPrecipMonthlyDifference
                            End Select
                            ' The signed errors are summed, so overestimates and underestimates
                            ' cancel in the average; the low and high values show the spread.
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    ' The divisor is the number of pairs added from the verification range, so
                    ' pairs skipped for -99 are left out of it.
                    InitialAverageJanuaryError = SumYears / PairCount
                    ' Low, high and average are rounded only after the loop, so the average is
                    ' taken from unrounded errors.
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowJanuaryError = Math.Round(InitialLowJanuaryError, 2)
                            InitialHighJanuaryError = Math.Round(InitialHighJanuaryError, 2)
                            InitialAverageJanuaryError = Math.Round(InitialAverageJanuaryError, 2)
                        Case 2
                            InitialLowJanuaryError = Math.Round(InitialLowJanuaryError)
                            InitialHighJanuaryError = Math.Round(InitialHighJanuaryError)
                            InitialAverageJanuaryError = Math.Round(InitialAverageJanuaryError)
                    End Select
                    ' SumYears is shared by every month and by the annual block, so it must be
                    ' cleared here.
                    SumYears = 0
                    PairCount = 0

                    ' February repeats January's verification with its own arrays and its own
                    ' offset. Only the cleared SumYears and PairCount are shared with the block
                    ' before.
                    InitialLowFebruaryError = 0
                    InitialHighFebruaryError = 0
                    DividePoint = CInt(February_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not FebruaryThreshold_Array(L) = -99 And Not FebruaryAll_Array(L) = -99 Then
                            EstimatedPrecip = FebruaryThreshold_Array(L) + Avg_Diff_Feb
                            AllPrecipMonthlyDifference = EstimatedPrecip - FebruaryAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowFebruaryError
                                    InitialLowFebruaryError = AllPrecipMonthlyDifference
                                Case Is > InitialHighFebruaryError
                                    InitialHighFebruaryError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    ' Example: February errors of +0.05, -0.10 and +0.02 give low -0.10, high
                    ' 0.05, and average -0.03 / 3 = -0.01.
                    InitialAverageFebruaryError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowFebruaryError = Math.Round(InitialLowFebruaryError, 2)
                            InitialHighFebruaryError = Math.Round(InitialHighFebruaryError, 2)
                            InitialAverageFebruaryError = Math.Round(InitialAverageFebruaryError, 2)
                        Case 2
                            InitialLowFebruaryError = Math.Round(InitialLowFebruaryError)
                            InitialHighFebruaryError = Math.Round(InitialHighFebruaryError)
                            InitialAverageFebruaryError = Math.Round(InitialAverageFebruaryError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowMarchError = 0
                    InitialHighMarchError = 0
                    DividePoint = CInt(March_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not MarchThreshold_Array(L) = -99 And Not MarchAll_Array(L) = -99 Then
                            EstimatedPrecip = MarchThreshold_Array(L) + Avg_Diff_Mar
                            AllPrecipMonthlyDifference = EstimatedPrecip - MarchAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowMarchError
                                    InitialLowMarchError = AllPrecipMonthlyDifference
                                Case Is > InitialHighMarchError
                                    InitialHighMarchError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageMarchError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowMarchError = Math.Round(InitialLowMarchError, 2)
                            InitialHighMarchError = Math.Round(InitialHighMarchError, 2)
                            InitialAverageMarchError = Math.Round(InitialAverageMarchError, 2)
                        Case 2
                            InitialLowMarchError = Math.Round(InitialLowMarchError)
                            InitialHighMarchError = Math.Round(InitialHighMarchError)
                            InitialAverageMarchError = Math.Round(InitialAverageMarchError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowAprilError = 0
                    InitialHighAprilError = 0
                    DividePoint = CInt(April_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not AprilThreshold_Array(L) = -99 And Not AprilAll_Array(L) = -99 Then
                            EstimatedPrecip = AprilThreshold_Array(L) + Avg_Diff_Apr
                            AllPrecipMonthlyDifference = EstimatedPrecip - AprilAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowAprilError
                                    InitialLowAprilError = AllPrecipMonthlyDifference
                                Case Is > InitialHighAprilError
                                    InitialHighAprilError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageAprilError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowAprilError = Math.Round(InitialLowAprilError, 2)
                            InitialHighAprilError = Math.Round(InitialHighAprilError, 2)
                            InitialAverageAprilError = Math.Round(InitialAverageAprilError, 2)
                        Case 2
                            InitialLowAprilError = Math.Round(InitialLowAprilError)
                            InitialHighAprilError = Math.Round(InitialHighAprilError)
                            InitialAverageAprilError = Math.Round(InitialAverageAprilError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowMayError = 0
                    InitialHighMayError = 0
                    DividePoint = CInt(May_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not MayThreshold_Array(L) = -99 And Not MayAll_Array(L) = -99 Then
                            EstimatedPrecip = MayThreshold_Array(L) + Avg_Diff_May
                            AllPrecipMonthlyDifference = EstimatedPrecip - MayAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowMayError
                                    InitialLowMayError = AllPrecipMonthlyDifference
                                Case Is > InitialHighMayError
                                    InitialHighMayError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageMayError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowMayError = Math.Round(InitialLowMayError, 2)
                            InitialHighMayError = Math.Round(InitialHighMayError, 2)
                            InitialAverageMayError = Math.Round(InitialAverageMayError, 2)
                        Case 2
                            InitialLowMayError = Math.Round(InitialLowMayError)
                            InitialHighMayError = Math.Round(InitialHighMayError)
                            InitialAverageMayError = Math.Round(InitialAverageMayError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowJuneError = 0
                    InitialHighJuneError = 0
                    DividePoint = CInt(June_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not JuneThreshold_Array(L) = -99 And Not JuneAll_Array(L) = -99 Then
                            EstimatedPrecip = JuneThreshold_Array(L) + Avg_Diff_Jun
                            AllPrecipMonthlyDifference = EstimatedPrecip - JuneAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowJuneError
                                    InitialLowJuneError = AllPrecipMonthlyDifference
                                Case Is > InitialHighJuneError
                                    InitialHighJuneError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageJuneError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowJuneError = Math.Round(InitialLowJuneError, 2)
                            InitialHighJuneError = Math.Round(InitialHighJuneError, 2)
                            InitialAverageJuneError = Math.Round(InitialAverageJuneError, 2)
                        Case 2
                            InitialLowJuneError = Math.Round(InitialLowJuneError)
                            InitialHighJuneError = Math.Round(InitialHighJuneError)
                            InitialAverageJuneError = Math.Round(InitialAverageJuneError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowJulyError = 0
                    InitialHighJulyError = 0
                    DividePoint = CInt(July_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not JulyThreshold_Array(L) = -99 And Not JulyAll_Array(L) = -99 Then
                            EstimatedPrecip = JulyThreshold_Array(L) + Avg_Diff_Jul
                            AllPrecipMonthlyDifference = EstimatedPrecip - JulyAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowJulyError
                                    InitialLowJulyError = AllPrecipMonthlyDifference
                                Case Is > InitialHighJulyError
                                    InitialHighJulyError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageJulyError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowJulyError = Math.Round(InitialLowJulyError, 2)
                            InitialHighJulyError = Math.Round(InitialHighJulyError, 2)
                            InitialAverageJulyError = Math.Round(InitialAverageJulyError, 2)
                        Case 2
                            InitialLowJulyError = Math.Round(InitialLowJulyError)
                            InitialHighJulyError = Math.Round(InitialHighJulyError)
                            InitialAverageJulyError = Math.Round(InitialAverageJulyError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowAugustError = 0
                    InitialHighAugustError = 0
                    DividePoint = CInt(August_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not AugustThreshold_Array(L) = -99 And Not AugustAll_Array(L) = -99 Then
                            EstimatedPrecip = AugustThreshold_Array(L) + Avg_Diff_Aug
                            AllPrecipMonthlyDifference = EstimatedPrecip - AugustAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowAugustError
                                    InitialLowAugustError = AllPrecipMonthlyDifference
                                Case Is > InitialHighAugustError
                                    InitialHighAugustError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageAugustError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowAugustError = Math.Round(InitialLowAugustError, 2)
                            InitialHighAugustError = Math.Round(InitialHighAugustError, 2)
                            InitialAverageAugustError = Math.Round(InitialAverageAugustError, 2)
                        Case 2
                            InitialLowAugustError = Math.Round(InitialLowAugustError)
                            InitialHighAugustError = Math.Round(InitialHighAugustError)
                            InitialAverageAugustError = Math.Round(InitialAverageAugustError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowSeptemberError = 0
                    InitialHighSeptemberError = 0
                    DividePoint = CInt(September_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not SeptemberThreshold_Array(L) = -99 And Not SeptemberAll_Array(L) = -99 Then
                            EstimatedPrecip = SeptemberThreshold_Array(L) + Avg_Diff_Sep
                            AllPrecipMonthlyDifference = EstimatedPrecip - SeptemberAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowSeptemberError
                                    InitialLowSeptemberError = AllPrecipMonthlyDifference
                                Case Is > InitialHighSeptemberError
                                    InitialHighSeptemberError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageSeptemberError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowSeptemberError = Math.Round(InitialLowSeptemberError, 2)
                            InitialHighSeptemberError = Math.Round(InitialHighSeptemberError, 2)
                            InitialAverageSeptemberError = Math.Round(InitialAverageSeptemberError, 2)
                        Case 2
                            InitialLowSeptemberError = Math.Round(InitialLowSeptemberError)
                            InitialHighSeptemberError = Math.Round(InitialHighSeptemberError)
                            InitialAverageSeptemberError = Math.Round(InitialAverageSeptemberError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowOctoberError = 0
                    InitialHighOctoberError = 0
                    DividePoint = CInt(October_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not OctoberThreshold_Array(L) = -99 And Not OctoberAll_Array(L) = -99 Then
                            EstimatedPrecip = OctoberThreshold_Array(L) + Avg_Diff_Oct
                            AllPrecipMonthlyDifference = EstimatedPrecip - OctoberAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowOctoberError
                                    InitialLowOctoberError = AllPrecipMonthlyDifference
                                Case Is > InitialHighOctoberError
                                    InitialHighOctoberError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageOctoberError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowOctoberError = Math.Round(InitialLowOctoberError, 2)
                            InitialHighOctoberError = Math.Round(InitialHighOctoberError, 2)
                            InitialAverageOctoberError = Math.Round(InitialAverageOctoberError, 2)
                        Case 2
                            InitialLowOctoberError = Math.Round(InitialLowOctoberError)
                            InitialHighOctoberError = Math.Round(InitialHighOctoberError)
                            InitialAverageOctoberError = Math.Round(InitialAverageOctoberError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowNovemberError = 0
                    InitialHighNovemberError = 0
                    DividePoint = CInt(November_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not NovemberThreshold_Array(L) = -99 And Not NovemberAll_Array(L) = -99 Then
                            EstimatedPrecip = NovemberThreshold_Array(L) + Avg_Diff_Nov
                            AllPrecipMonthlyDifference = EstimatedPrecip - NovemberAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowNovemberError
                                    InitialLowNovemberError = AllPrecipMonthlyDifference
                                Case Is > InitialHighNovemberError
                                    InitialHighNovemberError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageNovemberError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowNovemberError = Math.Round(InitialLowNovemberError, 2)
                            InitialHighNovemberError = Math.Round(InitialHighNovemberError, 2)
                            InitialAverageNovemberError = Math.Round(InitialAverageNovemberError, 2)
                        Case 2
                            InitialLowNovemberError = Math.Round(InitialLowNovemberError)
                            InitialHighNovemberError = Math.Round(InitialHighNovemberError)
                            InitialAverageNovemberError = Math.Round(InitialAverageNovemberError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                    InitialLowDecemberError = 0
                    InitialHighDecemberError = 0
                    DividePoint = CInt(December_Year / 2)
                    DividePoint = DividePoint - 1
                    ' December's block is the last monthly verification. SumYears and PairCount
                    ' are cleared after it, so the final-offset blocks start counting from zero.
                    For L = 0 To DividePoint
                        If Not DecemberThreshold_Array(L) = -99 And Not DecemberAll_Array(L) = -99 Then
                            EstimatedPrecip = DecemberThreshold_Array(L) + Avg_Diff_Dec
                            AllPrecipMonthlyDifference = EstimatedPrecip - DecemberAll_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowDecemberError
                                    InitialLowDecemberError = AllPrecipMonthlyDifference
                                Case Is > InitialHighDecemberError
                                    InitialHighDecemberError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    InitialAverageDecemberError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowDecemberError = Math.Round(InitialLowDecemberError, 2)
                            InitialHighDecemberError = Math.Round(InitialHighDecemberError, 2)
                            InitialAverageDecemberError = Math.Round(InitialAverageDecemberError, 2)
                        Case 2
                            InitialLowDecemberError = Math.Round(InitialLowDecemberError)
                            InitialHighDecemberError = Math.Round(InitialHighDecemberError)
                            InitialAverageDecemberError = Math.Round(InitialAverageDecemberError)
                    End Select
                    SumYears = 0
                    PairCount = 0

                End If

                ' Format 2 runs only this annual verification. The twelve monthly triples keep
                ' their default 0 and are not printed.
                If EstimatePrecip_InputFormat = 2 Then
                    ' Annual verification follows the same rules: same split, low and high
                    ' starting at 0, and the same divisor.
                    InitialLowAdjustmentError = 0
                    InitialHighAdjustmentError = 0
                    DividePoint = CInt(All_Year / 2)
                    DividePoint = DividePoint - 1
                    For L = 0 To DividePoint
                        If Not Threshold_Array(L) = -99 And Not All_Array(L) = -99 Then
                            ' Example: an annual threshold of 30.0 with an offset of 2.5 estimates
                            ' 32.5, and a recorded 31.0 gives an error of +1.5.
                            EstimatedPrecip = Threshold_Array(L) + DifferenceAdjustment
                            AllPrecipMonthlyDifference = EstimatedPrecip - All_Array(L)
                            Select Case AllPrecipMonthlyDifference
                                Case Is < InitialLowAdjustmentError
                                    InitialLowAdjustmentError = AllPrecipMonthlyDifference
                                Case Is > InitialHighAdjustmentError
                                    InitialHighAdjustmentError = AllPrecipMonthlyDifference
                            End Select
                            SumYears = SumYears + AllPrecipMonthlyDifference
                            PairCount = PairCount + 1
                        End If
                    Next

                    ' One or two annual rows make All_Year 0 or 1. That empties the verification
                    ' range exactly as in the monthly case, so this average is printed as NaN.
                    InitialAverageAdjustmentError = SumYears / PairCount
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            InitialLowAdjustmentError = Math.Round(InitialLowAdjustmentError, 2)
                            InitialHighAdjustmentError = Math.Round(InitialHighAdjustmentError, 2)
                            InitialAverageAdjustmentError = Math.Round(InitialAverageAdjustmentError, 2)
                        Case 2
                            InitialLowAdjustmentError = Math.Round(InitialLowAdjustmentError)
                            InitialHighAdjustmentError = Math.Round(InitialHighAdjustmentError)
                            InitialAverageAdjustmentError = Math.Round(InitialAverageAdjustmentError)
                    End Select
                    SumYears = 0
                    PairCount = 0
                End If

                ' The verification table follows the initial offsets in the statistics file, one
                ' row per month, with low, high and average error in that column order.
                PrintLine(2, "Verification of Initial Derived Differences:")
                PrintLine(2, "")

                Select Case EstimatePrecip_InputFormat
                    Case 1
                        PrintLine(2, "Month" & vbTab & "LowErr" & vbTab & "HighErr" & vbTab & "AvgErr")
                        PrintLine(2, "1" & vbTab & CStr(InitialLowJanuaryError) & vbTab & CStr(InitialHighJanuaryError) & vbTab & CStr(InitialAverageJanuaryError))
                        PrintLine(2, "2" & vbTab & CStr(InitialLowFebruaryError) & vbTab & CStr(InitialHighFebruaryError) & vbTab & CStr(InitialAverageFebruaryError))
                        PrintLine(2, "3" & vbTab & CStr(InitialLowMarchError) & vbTab & CStr(InitialHighMarchError) & vbTab & CStr(InitialAverageMarchError))
                        PrintLine(2, "4" & vbTab & CStr(InitialLowAprilError) & vbTab & CStr(InitialHighAprilError) & vbTab & CStr(InitialAverageAprilError))
                        PrintLine(2, "5" & vbTab & CStr(InitialLowMayError) & vbTab & CStr(InitialHighMayError) & vbTab & CStr(InitialAverageMayError))
                        PrintLine(2, "6" & vbTab & CStr(InitialLowJuneError) & vbTab & CStr(InitialHighJuneError) & vbTab & CStr(InitialAverageJuneError))
                        PrintLine(2, "7" & vbTab & CStr(InitialLowJulyError) & vbTab & CStr(InitialHighJulyError) & vbTab & CStr(InitialAverageJulyError))
                        PrintLine(2, "8" & vbTab & CStr(InitialLowAugustError) & vbTab & CStr(InitialHighAugustError) & vbTab & CStr(InitialAverageAugustError))
                        PrintLine(2, "9" & vbTab & CStr(InitialLowSeptemberError) & vbTab & CStr(InitialHighSeptemberError) & vbTab & CStr(InitialAverageSeptemberError))
                        PrintLine(2, "10" & vbTab & CStr(InitialLowOctoberError) & vbTab & CStr(InitialHighOctoberError) & vbTab & CStr(InitialAverageOctoberError))
                        PrintLine(2, "11" & vbTab & CStr(InitialLowNovemberError) & vbTab & CStr(InitialHighNovemberError) & vbTab & CStr(InitialAverageNovemberError))
                        PrintLine(2, "12" & vbTab & CStr(InitialLowDecemberError) & vbTab & CStr(InitialHighDecemberError) & vbTab & CStr(InitialAverageDecemberError))
                        PrintLine(2, "")

                    Case 2
                        PrintLine(2, "Low Error = " & CStr(InitialLowAdjustmentError))
                        PrintLine(2, "High Error = " & CStr(InitialHighAdjustmentError))
                        PrintLine(2, "Average Error = " & CStr(InitialAverageAdjustmentError))
                        PrintLine(2, "")
                End Select

                ' Final offsets are computed only after verification has been printed, because
                ' they overwrite the Avg_Diff values that verification used.
                If EstimatePrecip_InputFormat = 1 Then

                    ' Final offsets are the same average taken over every slot 0..N, including the
                    ' slots just used for verification. They overwrite the initial values and are
                    ' the only offsets applied to the adjustment period.
                    For L = 0 To January_Year
                        ' Example: a month with ten rows uses all ten slots here, where its
                        ' initial offset used only six.
                        If JanuaryAll_Array(L) <> -99 And JanuaryThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (JanuaryAll_Array(L) - JanuaryThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    ' As above, the divisor counts only the pairs added.
                    Avg_Diff_Jan = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Jan = Math.Round(Avg_Diff_Jan, 2)
                        Case 2
                            Avg_Diff_Jan = Math.Round(Avg_Diff_Jan)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    ' A month with no rows still averages its single default slot here, giving 0
                    ' as before.
                    For L = 0 To February_Year
                        If FebruaryAll_Array(L) <> -99 And FebruaryThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (FebruaryAll_Array(L) - FebruaryThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Feb = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Feb = Math.Round(Avg_Diff_Feb, 2)
                        Case 2
                            Avg_Diff_Feb = Math.Round(Avg_Diff_Feb)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To March_Year
                        If MarchAll_Array(L) <> -99 And MarchThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (MarchAll_Array(L) - MarchThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Mar = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Mar = Math.Round(Avg_Diff_Mar, 2)
                        Case 2
                            Avg_Diff_Mar = Math.Round(Avg_Diff_Mar)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To April_Year
                        If AprilAll_Array(L) <> -99 And AprilThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (AprilAll_Array(L) - AprilThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Apr = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Apr = Math.Round(Avg_Diff_Apr, 2)
                        Case 2
                            Avg_Diff_Apr = Math.Round(Avg_Diff_Apr)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To May_Year
                        If MayAll_Array(L) <> -99 And MayThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (MayAll_Array(L) - MayThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_May = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_May = Math.Round(Avg_Diff_May, 2)
                        Case 2
                            Avg_Diff_May = Math.Round(Avg_Diff_May)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To June_Year
                        If JuneAll_Array(L) <> -99 And JuneThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (JuneAll_Array(L) - JuneThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Jun = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Jun = Math.Round(Avg_Diff_Jun, 2)
                        Case 2
                            Avg_Diff_Jun = Math.Round(Avg_Diff_Jun)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To July_Year
                        If JulyAll_Array(L) <> -99 And JulyThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (JulyAll_Array(L) - JulyThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Jul = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Jul = Math.Round(Avg_Diff_Jul, 2)
                        Case 2
                            Avg_Diff_Jul = Math.Round(Avg_Diff_Jul)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To August_Year
                        If AugustAll_Array(L) <> -99 And AugustThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (AugustAll_Array(L) - AugustThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Aug = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Aug = Math.Round(Avg_Diff_Aug, 2)
                        Case 2
                            Avg_Diff_Aug = Math.Round(Avg_Diff_Aug)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To September_Year
                        If SeptemberAll_Array(L) <> -99 And SeptemberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (SeptemberAll_Array(L) - SeptemberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Sep = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Sep = Math.Round(Avg_Diff_Sep, 2)
                        Case 2
                            Avg_Diff_Sep = Math.Round(Avg_Diff_Sep)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To October_Year
                        If OctoberAll_Array(L) <> -99 And OctoberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (OctoberAll_Array(L) - OctoberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Oct = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Oct = Math.Round(Avg_Diff_Oct, 2)
                        Case 2
                            Avg_Diff_Oct = Math.Round(Avg_Diff_Oct)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To November_Year
                        If NovemberAll_Array(L) <> -99 And NovemberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (NovemberAll_Array(L) - NovemberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Nov = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Nov = Math.Round(Avg_Diff_Nov, 2)
                        Case 2
                            Avg_Diff_Nov = Math.Round(Avg_Diff_Nov)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                    For L = 0 To December_Year
                        If DecemberAll_Array(L) <> -99 And DecemberThreshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (DecemberAll_Array(L) - DecemberThreshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    Avg_Diff_Dec = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            Avg_Diff_Dec = Math.Round(Avg_Diff_Dec, 2)
                        Case 2
                            Avg_Diff_Dec = Math.Round(Avg_Diff_Dec)
                    End Select
                    SumDifference = 0
                    PairCount = 0
                End If

                ' The annual final offset reuses DifferenceAdjustment, replacing the initial value
                ' printed earlier.
                If EstimatePrecip_InputFormat = 2 Then
                    SumDifference = 0

                    ' Annual final offset over every slot 0..All_Year, with the same divisor rule.
                    For L = 0 To All_Year
                        If All_Array(L) <> -99 And Threshold_Array(L) <> -99 Then
                            SumDifference = SumDifference + (All_Array(L) - Threshold_Array(L))
                            PairCount = PairCount + 1
                        End If
                    Next
                    ' Example: annual differences 2.0, 3.0 and 2.5, with one -99 pair skipped,
                    ' give 7.5 / 3 = 2.5. Type 1 keeps 2.5; type 2 rounds it to 2, since halves go
                    ' to even.
                    DifferenceAdjustment = SumDifference / Math.Max(PairCount, 1)
                    Select Case EstimatePrecip_PrecipType
                        Case 1
                            DifferenceAdjustment = Math.Round(DifferenceAdjustment, 2)
                        Case 2
                            DifferenceAdjustment = Math.Round(DifferenceAdjustment)
                    End Select
                    SumDifference = 0
                    PairCount = 0

                End If

                ' The last section of the statistics file. Nothing more is written to file number
                ' 2, though it stays open until the method ends.
                PrintLine(2, "Final Derived Differences:")
                PrintLine(2, "")

                Select Case EstimatePrecip_InputFormat
                    Case 1
                        PrintLine(2, "Month" & vbTab & "Difference")
                        PrintLine(2, "1" & vbTab & CStr(Avg_Diff_Jan))
                        PrintLine(2, "2" & vbTab & CStr(Avg_Diff_Feb))
                        PrintLine(2, "3" & vbTab & CStr(Avg_Diff_Mar))
                        PrintLine(2, "4" & vbTab & CStr(Avg_Diff_Apr))
                        PrintLine(2, "5" & vbTab & CStr(Avg_Diff_May))
                        PrintLine(2, "6" & vbTab & CStr(Avg_Diff_Jun))
                        PrintLine(2, "7" & vbTab & CStr(Avg_Diff_Jul))
                        PrintLine(2, "8" & vbTab & CStr(Avg_Diff_Aug))
                        PrintLine(2, "9" & vbTab & CStr(Avg_Diff_Sep))
                        PrintLine(2, "10" & vbTab & CStr(Avg_Diff_Oct))
                        PrintLine(2, "11" & vbTab & CStr(Avg_Diff_Nov))
                        ' Print instead of PrintLine leaves the statistics file without a trailing
                        ' newline after its last value; the annual branch does the same.
                        Print(2, "12" & vbTab & CStr(Avg_Diff_Dec))

                    Case 2
                        Print(2, "Difference = " & CStr(DifferenceAdjustment))
                End Select

                ' StreamReader keeps text it has already read in its own buffer. Without
                ' DiscardBufferedData, reads after the Seek would return that buffered text rather
                ' than the file's first row.
                AllPrecipFile.DiscardBufferedData()
                AllPrecipFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)
                ThresholdFile.DiscardBufferedData()
                ' Rewinding both readers makes the adjustment period independent of the derivation
                ' period: it may come before, after or overlap it, because each search starts
                ' again from the top.
                ThresholdFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)
                ' Second pass. Both files are rewound, the same header rows are skipped, and each
                ' file is aligned on the adjustment start row as it was for the derivation start.
                FirstCheck = 0
                ' The same RowStart values are applied again, so each header row is found at the
                ' same place as in the first pass.
                If EstimatePrecip_AllPrecipRowStart <> 1 Then
                    For SkipNumber = 0 To (EstimatePrecip_AllPrecipRowStart - 2)
                        AllPrecipLine = AllPrecipFile.ReadLine
                    Next
                End If

                If EstimatePrecip_ThresholdPrecipRowStart <> 1 Then
                    For SkipNumber = 0 To (EstimatePrecip_ThresholdPrecipRowStart - 2)
                        ThresholdLine = ThresholdFile.ReadLine
                    Next
                End If

                ' Discards the all-precip header row again, exactly as before the derivation
                ' search.
                AllPrecipLine = AllPrecipFile.ReadLine
                Try
                    ' The first all-precip row whose year, and in format 1 whose month, equals the
                    ' adjustment start wins. The derivation dates play no part in this search.
                    Do While AllPrecipFile.Peek <> -1
                        AllPrecipLine = AllPrecipFile.ReadLine
                        AllPrecipSplit = AllPrecipLine.Split(vbTab)
                        PrecipYear = CInt(AllPrecipSplit(0))

                        Select Case EstimatePrecip_InputFormat
                            Case 1
                                PrecipMonth = CInt(AllPrecipSplit(1))
                                If PrecipYear = EstimatePrecip_AdjStartYear Then
                                    If PrecipMonth = EstimatePrecip_AdjStartMonth Then
                                        FirstCheck = 1
                                        Exit Do
                                    End If
                                End If
                            Case 2
                                If PrecipYear = EstimatePrecip_AdjStartYear Then
                                    FirstCheck = 1
                                    Exit Do
                                End If
                        End Select

                    Loop

                Catch ex As Exception
                    ' Unlike the derivation search, this Catch has no separate header message.
                    ' PrecipYear still holds the last year of the derivation pass until the first
                    ' row here parses, so an early failure names that year.
                    Select Case EstimatePrecip_InputFormat
                        Case 1
                            MsgBox("Error reading the all precipitation data file near the following Year/Month:  " & CStr(PrecipYear) & "/" & CStr(PrecipMonth) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                        Case 2
                            MsgBox("Error reading the all precipitation data file near the following Year:  " & CStr(PrecipYear) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                    End Select
                    ' A failure here leaves the statistics file complete and the output file
                    ' holding only its headers.
                    AllPrecipFile.Close()
                    ThresholdFile.Close()
                    FileClose(1)
                    FileClose(2)
                    EstimatePrecip_Exception = 1
                    Exit Sub
                End Try

                ' No Exit Sub is needed here, because everything after this point sits in the Else
                ' branch and the method ends after the handles are closed.
                If FirstCheck = 0 Then
                    MsgBox("Unable to find adjustment start date in the all precipitation data file.  Recheck the adjustment start date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                    AllPrecipFile.Close()
                    ThresholdFile.Close()
                    FileClose(1)
                    FileClose(2)
                    EstimatePrecip_Exception = 1
                Else
                    ' Reset for the threshold search, as in the derivation pass.
                    FirstCheck = 0
                    ' PrecipYear is cleared before the threshold search, so a failure on the first
                    ' threshold row reports year 0 in the message.
                    PrecipYear = 0
                    ThresholdLine = ThresholdFile.ReadLine
                    Try
                        ' Aligns the threshold file on its own row for the adjustment start date,
                        ' just as the derivation pass did for the derivation start.
                        Do While ThresholdFile.Peek <> -1
                            ThresholdLine = ThresholdFile.ReadLine
                            ThresholdSplit = ThresholdLine.Split(vbTab)
                            PrecipYear = CInt(ThresholdSplit(0))

                            Select Case EstimatePrecip_InputFormat
                                Case 1
                                    PrecipMonth = CInt(ThresholdSplit(1))
                                    If PrecipYear = EstimatePrecip_AdjStartYear Then
                                        If PrecipMonth = EstimatePrecip_AdjStartMonth Then
                                            FirstCheck = 1
                                            Exit Do
                                        End If
                                    End If
                                Case 2
                                    If PrecipYear = EstimatePrecip_AdjStartYear Then
                                        FirstCheck = 1
                                        Exit Do
                                    End If
                            End Select

                        Loop

                    Catch ex As Exception
                        Select Case EstimatePrecip_InputFormat
                            Case 1
                                MsgBox("Error reading the threshold data file near the following Year/Month:  " & CStr(PrecipYear) & "/" & CStr(PrecipMonth) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                            Case 2
                                MsgBox("Error reading the threshold data file near the following Year:  " & CStr(PrecipYear) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                        End Select
                        AllPrecipFile.Close()
                        ThresholdFile.Close()
                        FileClose(1)
                        FileClose(2)
                        EstimatePrecip_Exception = 1
                        Exit Sub
                    End Try

                    ' Both adjustment searches must succeed before any data row is written to the
                    ' output file.
                    If FirstCheck = 0 Then
                        MsgBox("Unable to find adjustment start date in the threshold data file.  Recheck the adjustment start date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                        AllPrecipFile.Close()
                        ThresholdFile.Close()
                        FileClose(1)
                        FileClose(2)
                        EstimatePrecip_Exception = 1
                    Else
                        ' This Try covers writing the start row and the whole adjustment loop. On
                        ' failure the files are closed, and rows already printed stay in the
                        ' output file.
                        Try
                            ' Both split arrays still hold the adjustment start rows left by the
                            ' searches, so that row is written before the loop reads further. Year
                            ' and month in the output come from the all-precip file; its precip
                            ' value is not used in this pass.
                            PrecipYear = CInt(AllPrecipSplit(0))
                            ' In format 1 the offset is chosen by the all-precip row's month;
                            ' format 2 uses DifferenceAdjustment.
                            If EstimatePrecip_InputFormat = 1 Then
                                PrecipMonth = CInt(AllPrecipSplit(1))
                                Select Case PrecipMonth
                                    Case 1
                                        ' A -99 threshold value is written as -99 instead of
                                        ' receiving the offset, so missing values stay marked in
                                        ' the output. Otherwise the estimate is the threshold plus
                                        ' the month's final offset: 1.20 + 0.30 = 1.50.
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Jan
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 2
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Feb
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 3
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Mar
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 4
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Apr
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 5
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_May
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 6
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Jun
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 7
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Jul
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 8
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Aug
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 9
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Sep
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 10
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Oct
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 11
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Nov
                                        Else
                                            NewPrecip = -99
                                        End If
                                    Case 12
                                        If Not CDbl(ThresholdSplit(2)) = -99 Then
                                            NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Dec
                                        Else
                                            NewPrecip = -99
                                        End If
                                End Select
                            End If
                            If EstimatePrecip_InputFormat = 2 Then
                                ' Annual rows use the single whole-period offset, and -99 passes
                                ' through unchanged.
                                If Not CDbl(ThresholdSplit(1)) = -99 Then
                                    ' Example: an annual threshold of 30.0 plus an offset of 2.5
                                    ' writes 32.5.
                                    NewPrecip = CDbl(ThresholdSplit(1)) + DifferenceAdjustment
                                Else
                                    NewPrecip = -99
                                End If
                            End If
                            ' Format 1 rows are written as year, month and value, and format 2
                            ' rows as year and value, matching the column header printed at the
                            ' start.
                            Select Case EstimatePrecip_InputFormat
                                Case 1
                                    ' Year and month come from the all-precip row, so output dates
                                    ' follow that file even though the value comes from the
                                    ' threshold row at the same position.
                                    PrintLine(1, CStr(PrecipYear) & vbTab & CStr(PrecipMonth) & vbTab & CStr(NewPrecip))
                                Case 2
                                    PrintLine(1, CStr(PrecipYear) & vbTab & CStr(NewPrecip))
                            End Select

                            ' Counted here without a report of its own; the next ReportProgress
                            ' includes it.
                            rowCount = rowCount + 1
                            ' Uses the same positional pairing as the derivation pass; the
                            ' threshold row's own year and month are not checked. Nothing more is
                            ' adjusted when the start row is already the adjustment end.
                            Do While AllPrecipFile.Peek <> -1 And Not (PrecipYear = EstimatePrecip_AdjEndYear And (EstimatePrecip_InputFormat = 2 Or PrecipMonth = EstimatePrecip_AdjEndMonth))
                                ' If the threshold file ends before the adjustment end, ReadLine
                                ' returns Nothing and the Split throws. The Catch below then
                                ' reports the previous row's date, because PrecipYear has not
                                ' moved on yet.
                                AllPrecipLine = AllPrecipFile.ReadLine
                                AllPrecipSplit = AllPrecipLine.Split(vbTab)
                                ThresholdLine = ThresholdFile.ReadLine
                                ThresholdSplit = ThresholdLine.Split(vbTab)
                                PrecipYear = CInt(AllPrecipSplit(0))
                                If EstimatePrecip_InputFormat = 1 Then
                                    PrecipMonth = CInt(AllPrecipSplit(1))
                                    Select Case PrecipMonth
                                        Case 1
                                            ' Each month applies its own final offset. Example: a
                                            ' June threshold of 80 with a June offset of 12 writes
                                            ' 92 under type 2, where offsets are whole numbers.
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Jan
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 2
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Feb
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 3
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Mar
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 4
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Apr
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 5
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_May
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 6
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Jun
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 7
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Jul
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 8
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Aug
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 9
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Sep
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 10
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Oct
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 11
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Nov
                                            Else
                                                NewPrecip = -99
                                            End If
                                        Case 12
                                            If Not CDbl(ThresholdSplit(2)) = -99 Then
                                                NewPrecip = CDbl(ThresholdSplit(2)) + Avg_Diff_Dec
                                            Else
                                                NewPrecip = -99
                                            End If
                                    End Select
                                End If
                                If EstimatePrecip_InputFormat = 2 Then
                                    If Not CDbl(ThresholdSplit(1)) = -99 Then
                                        NewPrecip = CDbl(ThresholdSplit(1)) + DifferenceAdjustment
                                    Else
                                        NewPrecip = -99
                                    End If
                                End If
                                Select Case EstimatePrecip_InputFormat
                                    Case 1
                                        PrintLine(1, CStr(PrecipYear) & vbTab & CStr(PrecipMonth) & vbTab & CStr(NewPrecip))
                                    Case 2
                                        PrintLine(1, CStr(PrecipYear) & vbTab & CStr(NewPrecip))
                                End Select
                                rowCount = rowCount + 1
                                ' Continues the percentage from the derivation count against the
                                ' same total.
                                Progress = CInt(rowCount / TotalRowCount * 100)
                                ' When each period holds exactly its expected months and the
                                ' adjustment spans more than one row, rowCount reaches
                                ' TotalLineCount + LineCount on the adjustment end row, and the
                                ' report there is 100.
                                BackgroundRun.ReportProgress(Progress)

                                ' The end test runs after writing, so the adjustment end row is
                                ' written too.
                                Select Case EstimatePrecip_InputFormat
                                    Case 1
                                        If PrecipYear = EstimatePrecip_AdjEndYear Then
                                            If PrecipMonth = EstimatePrecip_AdjEndMonth Then
                                                Exit Do
                                            End If
                                        End If
                                    Case 2
                                        If PrecipYear = EstimatePrecip_AdjEndYear Then
                                            Exit Do
                                        End If
                                End Select

                            Loop

                        Catch ex As Exception
                            ' Rows printed before the failure remain in the output file. The
                            ' message names the date of the last all-precip row whose columns
                            ' parsed.
                            Select Case EstimatePrecip_InputFormat
                                Case 1
                                    MsgBox("Error reading the all precipitation or threshold precipitation data file near the following Year/Month:  " & CStr(PrecipYear) & "/" & CStr(PrecipMonth) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                                Case 2
                                    MsgBox("Error reading the all precipitation or threshold precipitation data file near the following Year:  " & CStr(PrecipYear) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Estimate Precipitation")
                            End Select
                            AllPrecipFile.Close()
                            ThresholdFile.Close()
                            FileClose(1)
                            FileClose(2)
                            EstimatePrecip_Exception = 1
                            Exit Sub
                        End Try

                        ' Rows after the adjustment end are copied from the all-precip file as raw
                        ' text, unchanged. Rows before the adjustment start are never written to
                        ' the output file.
                        Do While AllPrecipFile.Peek <> -1
                            ' Continues from the row after the adjustment end. If the loop above
                            ' stopped because the all-precip file ended, this loop reads nothing.
                            AllPrecipLine = AllPrecipFile.ReadLine
                            ' Copied lines keep the input's own layout and separators. Threshold
                            ' rows after the adjustment end are never read.
                            PrintLine(1, AllPrecipLine)
                        Loop

                        ' Normal end: closes both readers and releases file numbers 1 and 2.
                        ' EstimatePrecip_Exception is left as it was.
                        AllPrecipFile.Close()
                        ThresholdFile.Close()
                        FileClose(1)
                        FileClose(2)

                    End If
                End If
            End If
        End If

    End Sub

End Class
