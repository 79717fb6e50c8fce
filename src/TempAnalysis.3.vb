Imports System.IO

Partial Public Class TempAnalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread and does all the work in one pass through the code: a load phase,
    ''' then a series of independent report blocks. Each block is guarded by a TempAnalysis_Compute*
    ''' switch and a statistic switch, and both must equal 1. The blocks do not call each other.
    ''' They only share the array built here, the open output file and the counters declared at the
    ''' top.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Calculates the basic stats and writes the file for them.

        Dim Year, Month, Day As Integer
        ' Holds the fields of one line after splitting on tab characters. The array is 0-based, so
        ' the 1-based column settings TempAnalysis_DataColumn and TempAnalysis_ErrorColumn are
        ' reduced by one when indexing it.
        Dim tokens As String()
        ' First the write position while parsing rows, then the loop variable of every report
        ' block (a row index in most, a 1-based day number in the calendar-day blocks).
        Dim i As Integer
        ' Integer percentage passed to ReportProgress. The Double quotient assigned to it is
        ' rounded to the nearest whole number, ties to even, by the implicit conversion.
        Dim Progress As Integer
        Dim ProgressCount As Integer
        ' Counts missing (-99) inputs in the group currently being built and is written as the
        ' last column of each output row. A missing reading adds 1 and a missing error value adds
        ' another 1 when error bars are on. Each block zeroes it after writing a group.
        Dim Flags As Integer = 0
        ' Indexed as (field, row): field 0 year, 1 month, 2 day, 3 data value, 4 error value. Rows
        ' run from 0 to NumRows - 1 in file order. Field 4 is filled only when error bars are on,
        ' and every block reads it only under that same setting.
        Dim YearArray(,) As Double
        ' Stays 0 until a month or range block has handled its first row, then becomes 1. Those
        ' blocks test it to tell the seeding row apart from the rows that extend or close a group.
        Dim ContinueRead As Integer = 0
        ' Used only as the counter of the loop that skips lines before the header.
        Dim HeaderRow As Integer
        'Read in the ZALVEBEX file and figure out how many rows the temperature data encomposess
        Dim reader As StreamReader = New StreamReader(TempAnalysis_Input)
        ' Receives each line read; the counting pass and the skip loop read into it only to
        ' advance the reader.
        Dim line As String
        ' First holds the total line count of the file, then is cut down to the number of data
        ' rows below the header, which sizes the array and bounds every row loop.
        Dim NumRows As Integer

        ' Runs up across every block's loop and is the numerator of every progress percentage.
        ProgressCount = 0
        NumRows = 0
        ' First pass counts every line, including the header and any lines before it, so the array
        ' can be sized exactly before any parsing. Peek returns -1 only at the end of the stream.
        Do While reader.Peek <> -1
            line = reader.ReadLine()
            NumRows = NumRows + 1
        Loop

        ' StreamReader keeps its own read buffer, so after the counting pass the buffered text is
        ' thrown away before the underlying stream is moved back to position 0. Without the
        ' discard, the next ReadLine would continue from stale buffered data instead of the start
        ' of the file.
        reader.DiscardBufferedData()
        reader.BaseStream.Seek(0, SeekOrigin.Begin)

        'Go through and read in the temperature data only

        If TempAnalysis_RowStart <> 1 Then 'If the temperature data don't start at the beginning of the file then go through 
            'the file and read up to where the temperature data start.  This is done so when it writes all the data to an array
            'everything is aligned and the data can be loaded with a lot smaller file sizes.
            For HeaderRow = 0 To TempAnalysis_RowStart - 2
                ' Reads and drops one leading line per pass, TempAnalysis_RowStart - 1 lines in
                ' all, leaving the reader positioned on the header row.
                line = reader.ReadLine()
            Next
            NumRows = NumRows - (TempAnalysis_RowStart - 1) 'New number of rows after you read past the header line
        End If

        ' TempAnalysis_RowStart is thus the 1-based line number of the header, and data begin on
        ' the following line. With RowStart = 1 the first line of the file is the header and
        ' nothing is skipped.
        line = reader.ReadLine() 'Read the header row
        ' Example: a 3,655-line file with RowStart 4 leaves 3,655 - 3 - 1 = 3,651 data rows.
        NumRows = NumRows - 1 'Subtract 1 because currently number of rows includes header row

        ' Upper bounds in ReDim are inclusive, so this allocates 5 fields by NumRows rows, one
        ' column of the array per remaining line of the file.
        ReDim YearArray(4, NumRows - 1)
        ' Restarts the row position at 0 so each parsed line lands in the next array column in
        ' file order.
        i = 0
        ' Any exception while parsing a data line ends the whole run through the handler below; no
        ' partial output is written.
        Try
            ' Every remaining line must hold numeric year, month and day fields plus the data
            ' column, and the error column when enabled. A line that lacks them, including a blank
            ' trailing line, makes the conversion or the indexing throw.
            Do While reader.Peek <> -1
                line = reader.ReadLine
                tokens = line.Split(ControlChars.Tab)
                ' The string fields are converted to Integer implicitly. A non-numeric field
                ' throws, which is caught below; Year is assigned first so the error message can
                ' report how far parsing got.
                Year = tokens(0)
                Month = tokens(1)
                Day = tokens(2)
                ' Year, month and day are stored as whole numbers in the Double array. Later
                ' blocks compare them directly with DateTime months and days and with month
                ' numbers, which works because whole numbers convert exactly.
                YearArray(0, i) = Year
                YearArray(1, i) = Month
                YearArray(2, i) = Day
                ' The data field is converted to Double. A -99 in the file passes through
                ' unchanged and is the value every block treats as missing.
                YearArray(3, i) = tokens(TempAnalysis_DataColumn - 1)
                ' Field 4 is written only here and only with error bars on; without them it stays
                ' 0 and is never read.
                If TempAnalysis_ErrorBars = 1 Then
                    ' The error value is stored as given; -99 here marks a missing error, counted
                    ' into Flags separately from a missing reading.
                    YearArray(4, i) = tokens(TempAnalysis_ErrorColumn - 1)
                End If
                ' The position advances only after a line is fully stored, so after the loop i
                ' equals the number of rows parsed.
                i = i + 1
            Loop
        Catch ex As Exception
            ' Year keeps the last value assigned before the failure. The message therefore names
            ' the failing row when its year field parsed, and the previous row otherwise. Year
            ' still 0 means the first data row failed on its year field, so the message points at
            ' the header row setting instead.
            If Year <> 0 Then
                MsgBox("Error reading the temperature data at or near the following Year/Month/Day:  " & Year & "/" & Month & "/" & Day & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Temperature Analysis")
            Else
                ' Shown when nothing could be parsed from the first data line, which is where a
                ' wrong RowStart leaves the reader.
                MsgBox("Error reading the temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Temperature Analysis")
            End If
            ' The output file has not been opened yet at this point, so only the reader needs
            ' closing before returning.
            reader.Close()
            ' Set to 1 before the early exit so the failure can be told apart from a normal
            ' finish; the normal path never assigns it.
            TempAnalysis_Exception = 1
            Exit Sub
        End Try

        'Output the header to the file
        FileOpen(1, TempAnalysis_Output, OpenMode.Output)
        ' File number 1 was opened for output just above, creating or replacing
        ' TempAnalysis_Output, and stays open for every block until FileClose at the end. The
        ' header text and a blank line open the file, and each block then adds its own column line
        ' followed by its data rows.
        PrintLine(1, TempAnalysis_Header)
        PrintLine(1, "")

        'Start the analysis
        'Analyze the data by Julian day
        If TempAnalysis_ComputeJulian = 1 And TempAnalysis_MeanButton = 1 Then
            ' Calendar-day mean: for each day of a template year it averages the data value on
            ' that month and day across every year in the data. The error column, when present, is
            ' averaged the same way. The header line matches the row layout written further down.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "JulDay" & ControlChars.Tab & "Mean" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "JulDay" & ControlChars.Tab & "Mean" & ControlChars.Tab & "Flags")
            End If
            ' LeapDays is the number of template days to process. TotalSteps, days times rows, is
            ' the number of inner iterations and the progress denominator for this block.
            Dim LeapDays, TotalSteps, Row As Integer
            Dim MeanSum, MeanAvg, ErrorSum, ErrorAverage As Double
            ' Walks one template year a day at a time. Only its Month and Day are used to match
            ' rows; its year matters only in deciding whether 29 February occurs.
            Dim MeanDate As DateTime
            Dim CountPoints As Integer = 0
            MeanSum = 0
            ErrorSum = 0

            'Loop through every day for every year of the temperature data and compute the average for the whole period for each julian day
            Select Case TempAnalysis_IncludeLeapDays
                ' 2010 is not a leap year, so stepping 365 days from 1 January never produces 29
                ' February; 2008 is, so 366 steps include it. Month and day are both 1, so the
                ' date parses the same whichever order the culture reads them in. Any other
                ' setting value matches no case, leaves LeapDays at 0, and the day loop then does
                ' not run.
                Case 0 'Don't include leap days, so make it so there are 365 days
                    LeapDays = 365
                    MeanDate = DateValue("1/1/2010")
                ' Chosen so that 29 February falls on day 60 and every later day moves down by one
                ' compared with the 365-day template.
                Case 1 'Include leap days so there are 366 days
                    LeapDays = 366
                    MeanDate = DateValue("1/1/2008")
            End Select
            ' Example: 3,650 rows and 365 days give 1,332,250 inner steps, so one percent of
            ' progress is about 13,323 iterations.
            TotalSteps = NumRows * LeapDays

            ' i is the 1-based day number written in the JulDay column. The inner loop scans every
            ' row for every day, so the cost is days times rows and the rows need not be sorted
            ' for this block.
            For i = 1 To LeapDays
                For Row = 0 To NumRows - 1
                    ' Only month and day are compared, so the same calendar day from every year
                    ' falls into one group. With the 2010 template a 29 February row never matches
                    ' and is left out entirely.
                    If YearArray(1, Row) = MeanDate.Month And YearArray(2, Row) = MeanDate.Day Then
                        ' A -99 reading adds to Flags instead of the sum. CountPoints counts only
                        ' real readings and is the divisor of the mean.
                        If YearArray(3, Row) <> -99 Then
                            CountPoints = CountPoints + 1
                            MeanSum = MeanSum + YearArray(3, Row)
                        Else
                            Flags = Flags + 1
                        End If
                        ' The error value on each matching row is checked separately. A row with a
                        ' real reading and a missing error still counts in CountPoints, and the
                        ' error sum is later divided by that same count.
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, Row) <> -99 Then
                                ErrorSum = ErrorSum + YearArray(4, Row)
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                    ' Advances once per inner iteration, whether or not the row matched the
                    ' current day.
                    ProgressCount = ProgressCount + 1
                    ' ProgressCount / TotalSteps is floating division, so the percentage is
                    ' fractional until the Integer assignment rounds it.
                    Progress = ProgressCount / TotalSteps * 100
                    BackgroundRun.ReportProgress(Progress)
                Next
                ' Example: readings 10.24 and 10.36 in two years plus one -99 give MeanSum 20.6,
                ' CountPoints 2, mean 10.3 and Flags 1. A day with no real readings is written as
                ' -99.
                If CountPoints <> 0 Then
                    MeanAvg = MeanSum / CountPoints
                    If TempAnalysis_ErrorBars = 1 Then
                        ErrorAverage = ErrorSum / CountPoints
                    End If
                Else
                    MeanAvg = -99
                    If TempAnalysis_ErrorBars = 1 Then
                        ErrorAverage = -99
                    End If
                End If
                If TempAnalysis_ErrorBars = 1 Then
                    ' Math.Round(x, 1) rounds half to even, so a mean of exactly 2.25 is written
                    ' as 2.2 rather than 2.3.
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & Math.Round(ErrorAverage, 1) & ControlChars.Tab & Flags)
                Else
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & Flags)
                End If
                ' The accumulators are cleared only after the day's row is written, ready for the
                ' next template day.
                MeanDate = MeanDate.AddDays(1)
                CountPoints = 0
                MeanSum = 0
                ErrorSum = 0
                Flags = 0
            Next
        End If

        'Start the analysis
        'Analyze the data by Julian day for the minimum values
        If TempAnalysis_ComputeJulian = 1 And TempAnalysis_MinButton = 1 Then
            'Set up the files
            If TempAnalysis_ErrorBars = 1 Then
                ' Calendar-day minimum: the lowest reading for each month and day across all
                ' years. The error column, when present, carries the error value from the same row
                ' that held the minimum.
                PrintLine(1, "JulDay" & ControlChars.Tab & "Min" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "JulDay" & ControlChars.Tab & "Min" & ControlChars.Tab & "Flags")
            End If
            Dim LeapDays, TotalSteps, Row As Integer
            Dim MeanDate As DateTime
            ' The starting bound is above any real reading, so the first real value replaces it.
            ' If no row matches a day at all, 999 remains and is what gets written for that day.
            Dim MinValue As Double = 999 'Set the min value outside of any range possible
            ' Shares the 999 start so a day with no matching rows writes the same bound in both
            ' columns.
            Dim ErrAtMin As Double = 999
            ' Same template-year choice as the mean block: a 2010 start skips 29 February and a
            ' 2008 start includes it.
            Select Case TempAnalysis_IncludeLeapDays
                Case 0 'Don't include leap days, so make it so that Julian is 365
                    LeapDays = 365
                    MeanDate = DateValue("1/1/2010")
                Case 1 'Include leap days so the Jualian has 366 days
                    LeapDays = 366
                    MeanDate = DateValue("1/1/2008")
            End Select
            TotalSteps = NumRows * LeapDays
            For i = 1 To LeapDays
                'Loop through all the years
                For Row = 0 To NumRows - 1
                    ' Matches on month and day only, exactly as in the mean block, so each group
                    ' holds one row per year of data.
                    If YearArray(1, Row) = MeanDate.Month And YearArray(2, Row) = MeanDate.Day Then
                        If YearArray(3, Row) <> -99 Then
                            ' Strict less-than keeps the earliest row on ties, so ErrAtMin comes
                            ' from the first year that reached the minimum value.
                            If YearArray(3, Row) < MinValue Then
                                MinValue = YearArray(3, Row)
                                If TempAnalysis_ErrorBars = 1 Then
                                    ErrAtMin = YearArray(4, Row)
                                End If
                            End If
                        Else
                            ' A missing reading counts once, or twice with error bars, without
                            ' reading the error column of that row.
                            Flags = Flags + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                    ' Progress counts inner iterations against days times rows, as in the mean
                    ' block.
                    ProgressCount = ProgressCount + 1
                    Progress = ProgressCount / TotalSteps * 100
                    BackgroundRun.ReportProgress(Progress)
                Next
                ' Any missing reading on that calendar day replaces the result with -99 even when
                ' other years had data, while Flags still reports how many were missing. Example:
                ' three years with 4.1, -99 and 3.8 give Flags 1 and a written minimum of -99, not
                ' 3.8.
                If Flags <> 0 Then
                    MinValue = -99
                    If TempAnalysis_ErrorBars = 1 Then
                        ErrAtMin = -99
                    End If
                End If
                ' Values are rounded to one decimal; the day number i and Flags are written as
                ' whole numbers.
                If TempAnalysis_ErrorBars = 1 Then
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Math.Round(ErrAtMin, 1) & ControlChars.Tab & Flags)
                Else
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Flags)
                End If
                MeanDate = MeanDate.AddDays(1)
                ' Bounds and Flags are restored to their starting values after each day's row so
                ' the next day starts clean.
                MinValue = 999
                ErrAtMin = 999
                Flags = 0
            Next
        End If

        'Start the analysis
        'Analyze the data by Julian day for the maximum values
        If TempAnalysis_ComputeJulian = 1 And TempAnalysis_MaxButton = 1 Then
            'Set up files
            If TempAnalysis_ErrorBars = 1 Then
                ' Calendar-day maximum, the mirror of the minimum block: the highest reading per
                ' month and day, with the error value from the row that held it.
                PrintLine(1, "JulDay" & ControlChars.Tab & "Max" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "JulDay" & ControlChars.Tab & "Max" & ControlChars.Tab & "Flags")
            End If
            Dim LeapDays, TotalSteps, Row As Integer
            Dim MeanDate As DateTime
            ' The starting bound is below any real reading, so the first real value replaces it; a
            ' day with no matching rows writes -999.
            Dim MaxValue As Double = -999
            Dim ErrAtMax As Double = -999
            Select Case TempAnalysis_IncludeLeapDays
                Case 0 'Don't include leap days, so make it so there are 365 days 
                    LeapDays = 365
                    MeanDate = DateValue("1/1/2010")
                Case 1 'Include leap days so that there are 366 days
                    LeapDays = 366
                    MeanDate = DateValue("1/1/2008")
            End Select
            TotalSteps = NumRows * LeapDays
            For i = 1 To LeapDays
                'Loop through all the years
                For Row = 0 To NumRows - 1
                    If YearArray(1, Row) = MeanDate.Month And YearArray(2, Row) = MeanDate.Day Then
                        If YearArray(3, Row) <> -99 Then
                            ' Strict greater-than keeps the earliest year on ties, so the error
                            ' value is taken from that first row.
                            If YearArray(3, Row) > MaxValue Then
                                MaxValue = YearArray(3, Row)
                                If TempAnalysis_ErrorBars = 1 Then
                                    ErrAtMax = YearArray(4, Row)
                                End If
                            End If
                        Else
                            ' As in the minimum block, a missing reading counts twice when error
                            ' bars are on, whatever the error column holds.
                            Flags = Flags + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                    ProgressCount = ProgressCount + 1
                    Progress = ProgressCount / TotalSteps * 100
                    BackgroundRun.ReportProgress(Progress)
                Next
                ' One missing reading on the day turns the written maximum and error into -99,
                ' regardless of the real readings found.
                If Flags <> 0 Then
                    MaxValue = -99
                    If TempAnalysis_ErrorBars = 1 Then
                        ErrAtMax = -99
                    End If
                End If
                If TempAnalysis_ErrorBars = 1 Then
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Math.Round(ErrAtMax, 1) & ControlChars.Tab & Flags)
                Else
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Flags)
                End If
                MeanDate = MeanDate.AddDays(1)
                ' Both bounds return to -999 and Flags to 0 so each day is independent of the one
                ' before.
                MaxValue = -999
                ErrAtMax = -999
                Flags = 0
            Next
        End If

        'Start the analysis
        'Analyze the data by Julian day for the standard deviations
        If TempAnalysis_ComputeJulian = 1 And TempAnalysis_StdDevButton = 1 Then
            'Set up file
            If TempAnalysis_ErrorBars = 1 Then
                ' Calendar-day standard deviation: the spread of each month and day's readings
                ' across all years, plus the spread of the error values when error bars are on.
                PrintLine(1, "JulDay" & ControlChars.Tab & "StdDev" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "JulDay" & ControlChars.Tab & "StdDev" & ControlChars.Tab & "Flags")
            End If
            ' CountPoints, the number of real readings on the current day, divides both the
            ' reading sums and the error sums.
            Dim LeapDays, TotalSteps, Row, CountPoints As Integer
            ' Running sums and sums of squares let the spread be computed in one scan of the rows
            ' without storing each day's values.
            Dim MeanSum, MeanSumSq, ErrorSum, ErrorSumSq, MeanStd, StdDevSum As Double
            Dim MeanDate As DateTime
            CountPoints = 0
            MeanSum = 0
            MeanSumSq = 0
            ErrorSum = 0
            ErrorSumSq = 0
            'Loop through every day for every year of the temperature data and compute the average for the whole period for each julian day
            Select Case TempAnalysis_IncludeLeapDays
                Case 0 'Don't include leap days, so there are 365 days
                    LeapDays = 365
                    MeanDate = DateValue("1/1/2010")
                Case 1 'Include leap days so there are 366 days
                    LeapDays = 366
                    MeanDate = DateValue("1/1/2008")
            End Select
            TotalSteps = NumRows * LeapDays
            For i = 1 To LeapDays
                ' Every row is scanned for every template day, as in the other calendar-day
                ' blocks.
                For Row = 0 To NumRows - 1
                    If YearArray(1, Row) = MeanDate.Month And YearArray(2, Row) = MeanDate.Day Then
                        If YearArray(3, Row) <> -99 Then
                            CountPoints = CountPoints + 1
                            MeanSum = MeanSum + YearArray(3, Row)
                            ' The square of each real reading is accumulated next to the plain sum
                            ' for the variance formula below.
                            MeanSumSq = MeanSumSq + (YearArray(3, Row)) ^ 2
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, Row) <> -99 Then
                                ErrorSum = ErrorSum + YearArray(4, Row)
                                ErrorSumSq = ErrorSumSq + (YearArray(4, Row)) ^ 2
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                    ProgressCount = ProgressCount + 1
                    Progress = ProgressCount / TotalSteps * 100
                    BackgroundRun.ReportProgress(Progress)
                Next
                If CountPoints <> 0 Then
                    ' Population standard deviation from the running sums: square root of (sum of
                    ' squares minus squared sum over n) over n. Example: 10, 12 and 14 give sum
                    ' 36, sum of squares 440 and 36²/3 = 432; (440 − 432)/3 ≈ 2.667, whose square
                    ' root ≈ 1.63, written as 1.6.
                    MeanStd = (((MeanSumSq - ((MeanSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                    If TempAnalysis_ErrorBars = 1 Then
                        ' Same formula over the error values, still divided by CountPoints, the
                        ' count of real readings rather than of real error values.
                        StdDevSum = (((ErrorSumSq - ((ErrorSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                    End If
                Else
                    MeanStd = -99
                    If TempAnalysis_ErrorBars = 1 Then
                        StdDevSum = -99
                    End If
                End If
                If TempAnalysis_ErrorBars = 1 Then
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Math.Round(StdDevSum, 1) & ControlChars.Tab & Flags)
                Else
                    PrintLine(1, i & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Flags)
                End If
                ' The date steps forward and all sums, the count and Flags are cleared only after
                ' the day's row is written.
                MeanDate = MeanDate.AddDays(1)
                CountPoints = 0
                MeanSum = 0
                MeanSumSq = 0
                ErrorSum = 0
                ErrorSumSq = 0
                Flags = 0
            Next
        End If

        'Start the analysis
        'Analyze the data by Month - Mean
        If TempAnalysis_ComputeMonth = 1 And TempAnalysis_MeanButton = 1 Then
            ' Per-month mean in file order: consecutive rows with the same month value form one
            ' group, written with the year and month taken from the group's first row.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Mean" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Mean" & ControlChars.Tab & "Flags")
            End If

            ' Block-local accumulators for the group being built; Year and Month from the top of
            ' the handler identify that group.
            Dim CountPoints As Integer
            Dim MeanSum, MeanAvg, ErrorSum, ErrorAverage As Double
            CountPoints = 0
            MeanSum = 0
            ErrorSum = 0
            ' The loop body has two parts. The first block extends the group or closes it when the
            ' month changes. The seeding block at the bottom takes Year, Month and the first
            ' values from the first row. Because seeding comes second, the row that sets
            ' ContinueRead to 1 is not also counted by the first block.
            For i = 0 To NumRows - 1
                If ContinueRead = 1 Then
                    ' A group ends only when the month value differs from the group's month. The
                    ' year is not compared, so rows must be in date order with a month change
                    ' between every two groups.
                    If Month <> YearArray(1, i) Then
                        If CountPoints <> 0 Then
                            MeanAvg = MeanSum / CountPoints
                            If TempAnalysis_ErrorBars = 1 Then
                                ErrorAverage = ErrorSum / CountPoints
                            End If
                        Else
                            MeanAvg = -99
                            If TempAnalysis_ErrorBars = 1 Then
                                ErrorAverage = -99
                            End If
                        End If
                        ' TempAnalysis_Month holds one switch per month, index 0 for January. A
                        ' month whose switch is not 1 is still computed but not written.
                        If TempAnalysis_Month(Month - 1) = 1 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & _
                                    Math.Round(ErrorAverage, 1) & ControlChars.Tab & Flags)
                            Else
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & _
                                    Flags)
                            End If
                        End If
                        ' The row that caused the close opens the new group and is counted into it
                        ' here, so no row is lost at a month boundary.
                        Year = YearArray(0, i)
                        Month = YearArray(1, i)
                        CountPoints = 0
                        MeanSum = 0
                        ErrorSum = 0
                        Flags = 0
                        ' Seeds the new group's sums with this row's reading, or records it as
                        ' missing.
                        If YearArray(3, i) <> -99 Then
                            CountPoints = CountPoints + 1
                            MeanSum = MeanSum + YearArray(3, i)
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ErrorSum = ErrorSum + YearArray(4, i)
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    Else
                        ' Row in the same month as the open group: its reading and error are added
                        ' to the running sums.
                        If YearArray(3, i) <> -99 Then
                            CountPoints = CountPoints + 1
                            MeanSum = MeanSum + YearArray(3, i)
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ErrorSum = ErrorSum + YearArray(4, i)
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                End If

                'Reads in the first year and month to start the entire loop
                If ContinueRead = 0 Then
                    ' Runs once, for the first row: it sets the group's year and month and starts
                    ' the sums from that row.
                    Year = YearArray(0, i)
                    Month = YearArray(1, i)
                    ContinueRead = 1
                    If YearArray(3, i) <> -99 Then
                        CountPoints = CountPoints + 1
                        MeanSum = MeanSum + YearArray(3, i)
                    Else
                        Flags = Flags + 1
                    End If
                    If TempAnalysis_ErrorBars = 1 Then
                        If YearArray(4, i) <> -99 Then
                            ErrorSum = ErrorSum + YearArray(4, i)
                        Else
                            Flags = Flags + 1
                        End If
                    End If
                End If

                ' Progress here is one step per row, measured against NumRows.
                ProgressCount = ProgressCount + 1
                ' Example: after row 1,825 of 3,650 the percentage is exactly 50.
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)

            Next

            'Writes out the last month to the file
            If CountPoints <> 0 Then
                ' The loop closes a group only on a month change, so the last group is still open
                ' after the loop and is computed and written here.
                MeanAvg = MeanSum / CountPoints
                If TempAnalysis_ErrorBars = 1 Then
                    ErrorAverage = ErrorSum / CountPoints
                End If
            Else
                MeanAvg = -99
                If TempAnalysis_ErrorBars = 1 Then
                    ErrorAverage = -99
                End If
            End If
            ' The last group obeys the same month switch as the others.
            If TempAnalysis_Month(Month - 1) = 1 Then
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & _
                          Math.Round(ErrorAverage, 1) & ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & _
                          Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by Month - Min
        If TempAnalysis_ComputeMonth = 1 And TempAnalysis_MinButton = 1 Then
            ' Per-month minimum in file order, with the error value taken from the row that held
            ' the minimum.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Min" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Min" & ControlChars.Tab & "Flags")
            End If

            ' MinValue = -99 also means no real reading yet in the group; input -99 is already
            ' treated as missing, so the two meanings never clash.
            Dim MinValue, ErrAtMin As Double
            For i = 0 To NumRows - 1
                If ContinueRead = 1 Then
                    ' On a month change the finished group's minimum is written before any reset.
                    ' A group whose readings were all missing writes -99.
                    If Month <> YearArray(1, i) Then
                        If TempAnalysis_Month(Month - 1) = 1 Then
                            If TempAnalysis_ErrorBars = 1 Then 'Write the month if everything passes, either without or with errors
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & _
                                    Math.Round(ErrAtMin, 1) & ControlChars.Tab & Flags)
                            Else
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & _
                                    Flags)
                            End If
                        End If
                        Year = YearArray(0, i)
                        Month = YearArray(1, i)
                        ' Cleared to the no-reading marker, then overwritten at once if the
                        ' closing row has a real reading.
                        MinValue = -99
                        ErrAtMin = -99
                        Flags = 0
                        If YearArray(3, i) <> -99 Then
                            MinValue = YearArray(3, i)
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ErrAtMin = YearArray(4, i)
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    Else
                        If YearArray(3, i) <> -99 Then
                            ' First real reading in the group, after earlier rows in the month
                            ' were missing.
                            If MinValue = -99 Then
                                MinValue = YearArray(3, i)
                                If TempAnalysis_ErrorBars = 1 Then
                                    ErrAtMin = YearArray(4, i)
                                    ' With error bars on, the error on the minimum's row is copied
                                    ' even when it is -99, and that case adds to Flags. A missing
                                    ' error on a row that does not set the minimum is not counted.
                                    If YearArray(4, i) = -99 Then
                                        Flags = Flags + 1
                                    End If
                                End If
                            Else
                                ' Strict less-than keeps the earliest row of the month on ties.
                                If YearArray(3, i) < MinValue Then
                                    MinValue = YearArray(3, i)
                                    If TempAnalysis_ErrorBars = 1 Then
                                        ErrAtMin = YearArray(4, i)
                                        If YearArray(4, i) = -99 Then
                                            Flags = Flags + 1
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' A missing reading counts once, or twice with error bars, without
                            ' looking at the error column.
                            Flags = Flags + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 1
                            End If
                        End If
                    End If

                End If

                ' Seeds the first group from row 0 with the same rules used when a group is opened
                ' on a month change.
                If ContinueRead = 0 Then
                    Year = YearArray(0, i)
                    Month = YearArray(1, i)
                    ContinueRead = 1
                    ' Starts from the no-reading marker so a missing first reading leaves the
                    ' minimum at -99.
                    MinValue = -99
                    ErrAtMin = -99
                    If YearArray(3, i) <> -99 Then
                        MinValue = YearArray(3, i)
                    Else
                        Flags = Flags + 1
                    End If
                    If TempAnalysis_ErrorBars = 1 Then
                        If YearArray(4, i) <> -99 Then
                            ErrAtMin = YearArray(4, i)
                        Else
                            Flags = Flags + 1
                        End If
                    End If
                End If

                ' One progress step per row against NumRows.
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)
            Next

            'Writes out the last month to the file
            If TempAnalysis_Month(Month - 1) <> 0 Then
                ' Writes the group still open after the loop, which a month change never closed.
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Math.Round(ErrAtMin, 1) & _
                        ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by Month - Max
        If TempAnalysis_ComputeMonth = 1 And TempAnalysis_MaxButton = 1 Then
            ' Per-month maximum, the mirror of the minimum block, with -99 again serving as the
            ' no-reading marker.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Max" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Max" & ControlChars.Tab & "Flags")
            End If

            ' Error value kept alongside the running maximum, taken from whichever row last raised
            ' it.
            Dim MaxValue, ErrAtMax As Double
            For i = 0 To NumRows - 1
                If ContinueRead = 1 Then
                    ' Closing logic matches the minimum block: the previous month's row is
                    ' written, then the new group opens from the current row.
                    If Month <> YearArray(1, i) Then
                        If TempAnalysis_Month(Month - 1) = 1 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & _
                                    Math.Round(ErrAtMax, 1) & ControlChars.Tab & Flags)
                            Else
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & _
                                    Flags)
                            End If
                        End If
                        Year = YearArray(0, i)
                        Month = YearArray(1, i)
                        ' Reset to the no-reading marker before seeding from the row that opened
                        ' the month.
                        MaxValue = -99
                        ErrAtMax = -99
                        Flags = 0
                        If YearArray(3, i) <> -99 Then
                            MaxValue = YearArray(3, i)
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ErrAtMax = YearArray(4, i)
                            Else
                                Flags = Flags + 1
                            End If
                        End If

                    Else
                        If YearArray(3, i) <> -99 Then
                            ' First real reading of the group replaces the marker directly, with
                            ' no comparison.
                            If MaxValue = -99 Then
                                MaxValue = YearArray(3, i)
                                If TempAnalysis_ErrorBars = 1 Then
                                    ErrAtMax = YearArray(4, i)
                                    If YearArray(4, i) = -99 Then
                                        Flags = Flags + 1
                                    End If
                                End If
                            Else
                                ' Strict greater-than keeps the first row of the month on ties.
                                If YearArray(3, i) > MaxValue Then
                                    MaxValue = YearArray(3, i)
                                    If TempAnalysis_ErrorBars = 1 Then
                                        ErrAtMax = YearArray(4, i)
                                        If YearArray(4, i) = -99 Then
                                            Flags = Flags + 1
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' A missing reading counts twice with error bars, the same convention
                            ' as every other min/max block.
                            Flags = Flags + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 1
                            End If
                        End If
                    End If

                End If

                ' Seeds the first group from row 0.
                If ContinueRead = 0 Then
                    Year = YearArray(0, i)
                    Month = YearArray(1, i)
                    ContinueRead = 1
                    MaxValue = -99
                    ErrAtMax = -99
                    If YearArray(3, i) <> -99 Then
                        MaxValue = YearArray(3, i)
                    Else
                        Flags = Flags + 1
                    End If
                    If TempAnalysis_ErrorBars = 1 Then
                        If YearArray(4, i) <> -99 Then
                            ErrAtMax = YearArray(4, i)
                        Else
                            Flags = Flags + 1
                        End If
                    End If
                End If

                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)

            Next

            'Writes out the last month to the file
            If TempAnalysis_Month(Month - 1) = 1 Then
                ' Writes the final open month after the loop, gated by the month switch.
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Math.Round(ErrAtMax, 1) & _
                        ControlChars.Tab & Flags)

                Else
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by Month - Standard Deviation
        If TempAnalysis_ComputeMonth = 1 And TempAnalysis_StdDevButton = 1 Then
            ' Per-month standard deviation in file order, using the same one-pass sum-of-squares
            ' method as the calendar-day block.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "StdDev" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "StdDev" & ControlChars.Tab & "Flags")
            End If

            ' Sums, squares and count are reset at every month boundary and seeded from the row
            ' that opens the new month.
            Dim CountPoints As Integer
            Dim MeanSum, MeanSumSq, ErrorSum, ErrorSumSq, MeanStd, StdDevSum As Double
            CountPoints = 0
            MeanSum = 0
            MeanSumSq = 0
            ErrorSum = 0
            ErrorSumSq = 0
            For i = 0 To NumRows - 1
                If ContinueRead = 1 Then
                    ' The month change is the only close trigger; the year is not compared.
                    If Month <> YearArray(1, i) Then
                        If CountPoints <> 0 Then
                            ' Example: readings 20 and 22 give sum 42, sum of squares 884, 42²/2 =
                            ' 882, (884 − 882)/2 = 1, standard deviation 1.0. A month with no real
                            ' readings writes -99.
                            MeanStd = (((MeanSumSq - ((MeanSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                            If TempAnalysis_ErrorBars = 1 Then
                                StdDevSum = (((ErrorSumSq - ((ErrorSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                            End If
                        Else
                            MeanStd = -99
                            If TempAnalysis_ErrorBars = 1 Then
                                StdDevSum = -99
                            End If
                        End If
                        If TempAnalysis_Month(Month - 1) = 1 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Math.Round(StdDevSum, 1) & _
                                     ControlChars.Tab & Flags)
                            Else
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanStd, 1) & _
                                    ControlChars.Tab & Flags)
                            End If
                        End If
                        ' The closing row opens the next group here so it is counted in its own
                        ' month.
                        Year = YearArray(0, i)
                        Month = YearArray(1, i)
                        CountPoints = 0
                        MeanSum = 0
                        MeanSumSq = 0
                        ErrorSum = 0
                        ErrorSumSq = 0
                        Flags = 0
                        If YearArray(3, i) <> -99 Then
                            CountPoints = CountPoints + 1
                            MeanSum = MeanSum + YearArray(3, i)
                            MeanSumSq = MeanSumSq + (YearArray(3, i)) ^ 2
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ErrorSum = ErrorSum + YearArray(4, i)
                                ErrorSumSq = ErrorSumSq + (YearArray(4, i)) ^ 2
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    Else
                        ' Same-month row: its reading and error and their squares are added to the
                        ' running sums.
                        If YearArray(3, i) <> -99 Then
                            CountPoints = CountPoints + 1
                            MeanSum = MeanSum + YearArray(3, i)
                            MeanSumSq = MeanSumSq + (YearArray(3, i)) ^ 2
                        Else
                            Flags = Flags + 1
                        End If
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ErrorSum = ErrorSum + YearArray(4, i)
                                ErrorSumSq = ErrorSumSq + (YearArray(4, i)) ^ 2
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                End If


                'Reads in the first year and month to start the entire loop
                If ContinueRead = 0 Then
                    ' First row of the data: seeds Year, Month and the sums.
                    Year = YearArray(0, i)
                    Month = YearArray(1, i)
                    ContinueRead = 1
                    If YearArray(3, i) <> -99 Then
                        CountPoints = CountPoints + 1
                        MeanSum = MeanSum + YearArray(3, i)
                        MeanSumSq = MeanSumSq + (YearArray(3, i)) ^ 2
                    Else
                        Flags = Flags + 1
                    End If
                    If TempAnalysis_ErrorBars = 1 Then
                        If YearArray(4, i) <> -99 Then
                            ErrorSum = ErrorSum + YearArray(4, i)
                            ErrorSumSq = ErrorSumSq + (YearArray(4, i)) ^ 2
                        Else
                            Flags = Flags + 1
                        End If
                    End If
                End If

                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)

            Next

            'Writes out to the last month to the file
            If CountPoints <> 0 Then
                ' Computes the final month, which no month change closed.
                MeanStd = (((MeanSumSq - ((MeanSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                If TempAnalysis_ErrorBars = 1 Then
                    StdDevSum = (((ErrorSumSq - ((ErrorSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                End If
            Else
                MeanStd = -99
                If TempAnalysis_ErrorBars = 1 Then
                    StdDevSum = -99
                End If
            End If
            ' The final month is written only if its month switch is on.
            If TempAnalysis_Month(Month - 1) = 1 Then
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Math.Round(StdDevSum, 1) & _
                            ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & Math.Round(MeanStd, 1) & _
                        ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by Month - HDDCDD
        If TempAnalysis_ComputeMonth = 1 And TempAnalysis_HDDCDDButton = 1 Then
            ' Degree-day totals per month: each day's distance from TempAnalysis_DegDayBaseTemp is
            ' summed into separate totals for readings below and above the base. With error bars,
            ' the reading minus and plus its error value are scored the same way as a low and a
            ' high estimate.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Cooling" & ControlChars.Tab & "LowErr" & ControlChars.Tab & "HighErr" & _
                          ControlChars.Tab & "Heating" & ControlChars.Tab & "LowErr" & ControlChars.Tab & "HighErr" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Month" & ControlChars.Tab & "Cooling" & ControlChars.Tab & "Heating" & ControlChars.Tab & "Flags")
            End If
            ' Value1 is the current reading. CoolingSum and HeatingSum hold the reading minus and
            ' plus its error value, and each is classified against the base separately.
            Dim Value1, CoolingSum, HeatingSum As Double
            ' The six totals are Integers, so each addition of a fractional difference is rounded
            ' straight away. Example with base 65: readings 60.4 then 61.4 add 4.6, rounded to 5,
            ' then 5 + 3.6 = 8.6, rounded to 9. The exact total of 8.2 would have rounded to 8.
            Dim HDDAtMean, HDDAtLow, HDDAtHigh, CDDAtMean, CDDAtLow, CDDAtHigh As Integer
            Dim CountPoints As Integer

            ' Totals start at zero; unlike the other monthly blocks nothing is averaged, so the
            ' output is a sum over the days of the month.
            HDDAtMean = 0 : HDDAtLow = 0 : HDDAtHigh = 0
            CDDAtMean = 0 : CDDAtHigh = 0 : CDDAtLow = 0
            For i = 0 To NumRows - 1
                If ContinueRead = 1 Then
                    If Month <> YearArray(1, i) Then
                        ' CountPoints counts rows with real readings. A month whose readings were
                        ' all missing writes -99 in all six columns instead of zeros.
                        If CountPoints = 0 Then
                            HDDAtMean = -99
                            HDDAtLow = -99
                            HDDAtHigh = -99
                            CDDAtMean = -99
                            CDDAtHigh = -99
                            CDDAtLow = -99
                        End If
                        ' The month switch filters output only; totals are still gathered and
                        ' reset for unselected months.
                        If TempAnalysis_Month(Month - 1) = 1 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & HDDAtMean & ControlChars.Tab & HDDAtLow & _
                                    ControlChars.Tab & HDDAtHigh & ControlChars.Tab & CDDAtMean & ControlChars.Tab & CDDAtHigh & ControlChars.Tab & CDDAtLow & ControlChars.Tab & Flags)
                            Else
                                PrintLine(1, Year & ControlChars.Tab & Month & ControlChars.Tab & HDDAtMean & ControlChars.Tab & CDDAtMean & ControlChars.Tab & Flags)
                            End If
                        End If
                        Year = YearArray(0, i)
                        Month = YearArray(1, i)
                        CountPoints = 0
                        HDDAtMean = 0 : HDDAtLow = 0 : HDDAtHigh = 0
                        CDDAtMean = 0 : CDDAtHigh = 0 : CDDAtLow = 0
                        Flags = 0
                        ' Opens the new month with a plain assignment of this row's contribution
                        ' rather than an addition.
                        Value1 = YearArray(3, i)
                        If Value1 <> -99 Then
                            CountPoints = CountPoints + 1
                            ' A reading below the base adds base minus reading to the CDDAtMean
                            ' total, and one above the base adds reading minus base to HDDAtMean.
                            ' A reading exactly at the base adds nothing to either.
                            Select Case Value1
                                Case Is < TempAnalysis_DegDayBaseTemp
                                    CDDAtMean = TempAnalysis_DegDayBaseTemp - Value1
                                Case Is > TempAnalysis_DegDayBaseTemp
                                    HDDAtMean = Value1 - TempAnalysis_DegDayBaseTemp
                            End Select
                            If TempAnalysis_ErrorBars = 1 Then
                                If YearArray(4, i) <> -99 Then
                                    ' Low estimate is reading minus error and high estimate is
                                    ' reading plus error. A missing error is counted in Flags, but
                                    ' the reading still adds to the mean totals.
                                    CoolingSum = Value1 - YearArray(4, i)
                                    HeatingSum = Value1 + YearArray(4, i)
                                    Select Case CoolingSum
                                        Case Is < TempAnalysis_DegDayBaseTemp
                                            CDDAtLow = TempAnalysis_DegDayBaseTemp - CoolingSum
                                        Case Is > TempAnalysis_DegDayBaseTemp
                                            HDDAtLow = CoolingSum - TempAnalysis_DegDayBaseTemp
                                    End Select
                                    Select Case HeatingSum
                                        Case Is < TempAnalysis_DegDayBaseTemp
                                            CDDAtHigh = TempAnalysis_DegDayBaseTemp - HeatingSum
                                        Case Is > TempAnalysis_DegDayBaseTemp
                                            HDDAtHigh = HeatingSum - TempAnalysis_DegDayBaseTemp
                                    End Select
                                Else
                                    Flags = Flags + 1
                                End If
                            End If
                        Else
                            ' Missing reading: counted twice with error bars, and none of the six
                            ' totals changes.
                            Flags = Flags + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 1
                            End If
                        End If
                    Else
                        ' Same-month row: the differences are added to the running totals using
                        ' the same base comparisons.
                        Value1 = YearArray(3, i)
                        If Value1 <> -99 Then
                            CountPoints = CountPoints + 1
                            Select Case Value1
                                Case Is < TempAnalysis_DegDayBaseTemp
                                    ' Each addition goes into an Integer total and is rounded at
                                    ' once, as in the worked example above.
                                    CDDAtMean = CDDAtMean + (TempAnalysis_DegDayBaseTemp - Value1)
                                Case Is > TempAnalysis_DegDayBaseTemp
                                    HDDAtMean = HDDAtMean + (Value1 - TempAnalysis_DegDayBaseTemp)
                            End Select
                            If TempAnalysis_ErrorBars = 1 Then
                                If YearArray(4, i) <> -99 Then
                                    CoolingSum = Value1 - YearArray(4, i)
                                    HeatingSum = Value1 + YearArray(4, i)
                                    Select Case CoolingSum
                                        Case Is < TempAnalysis_DegDayBaseTemp
                                            CDDAtLow = CDDAtLow + (TempAnalysis_DegDayBaseTemp - CoolingSum)
                                        Case Is > TempAnalysis_DegDayBaseTemp
                                            HDDAtLow = HDDAtLow + (CoolingSum - TempAnalysis_DegDayBaseTemp)
                                    End Select
                                    Select Case HeatingSum
                                        Case Is < TempAnalysis_DegDayBaseTemp
                                            CDDAtHigh = CDDAtHigh + (TempAnalysis_DegDayBaseTemp - HeatingSum)
                                        Case Is > TempAnalysis_DegDayBaseTemp
                                            HDDAtHigh = HDDAtHigh + (HeatingSum - TempAnalysis_DegDayBaseTemp)
                                    End Select
                                Else
                                    Flags = Flags + 1
                                End If
                            End If
                        Else
                            Flags = Flags + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 1
                            End If
                        End If
                    End If
                End If

                'Reads in the first year and month to start the entire loop
                If ContinueRead = 0 Then
                    ' Seeds the first month from row 0; CountPoints starts from its declared
                    ' default of 0.
                    Year = YearArray(0, i)
                    Month = YearArray(1, i)
                    ContinueRead = 1
                    Value1 = YearArray(3, i)
                    If Value1 <> -99 Then
                        CountPoints = CountPoints + 1
                        Select Case Value1
                            Case Is < TempAnalysis_DegDayBaseTemp
                                CDDAtMean = TempAnalysis_DegDayBaseTemp - Value1
                            Case Is > TempAnalysis_DegDayBaseTemp
                                HDDAtMean = Value1 - TempAnalysis_DegDayBaseTemp
                        End Select
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                CoolingSum = Value1 - YearArray(4, i)
                                HeatingSum = Value1 + YearArray(4, i)
                                Select Case CoolingSum
                                    Case Is < TempAnalysis_DegDayBaseTemp
                                        CDDAtLow = TempAnalysis_DegDayBaseTemp - CoolingSum
                                    Case Is > TempAnalysis_DegDayBaseTemp
                                        HDDAtLow = CoolingSum - TempAnalysis_DegDayBaseTemp
                                End Select
                                Select Case HeatingSum
                                    Case Is < TempAnalysis_DegDayBaseTemp
                                        CDDAtHigh = TempAnalysis_DegDayBaseTemp - HeatingSum
                                    Case Is > TempAnalysis_DegDayBaseTemp
                                        HDDAtHigh = HeatingSum - TempAnalysis_DegDayBaseTemp
                                End Select
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    Else
                        Flags = Flags + 1
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags + 1
                        End If
                    End If
                End If

                ' One progress step per row against NumRows.
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)

            Next

            'Write out to the last month to the file
            If TempAnalysis_Month(Month - 1) = 1 Then
                ' Writes the totals of the month still open after the loop.
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & HDDAtMean & ControlChars.Tab & HDDAtLow & _
                        ControlChars.Tab & HDDAtHigh & ControlChars.Tab & CDDAtMean & ControlChars.Tab & CDDAtHigh & ControlChars.Tab & CDDAtLow & ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Month & ControlChars.Tab & HDDAtMean & ControlChars.Tab & CDDAtMean & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by range - Mean
        If TempAnalysis_ComputeRange = 1 And TempAnalysis_MeanButton = 1 Then
            ' Per-season mean: rows from TempAnalysis_StartMonth through TempAnalysis_EndMonth,
            ' which may cross the year end, form one group per season, written as one row labelled
            ' with a year.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Mean" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Mean" & ControlChars.Tab & "Flags")
            End If
            ' YearStarted is 1 while rows are being collected into an open season. CountStarted is
            ' 1 when the previous row's month was the start month, and is used below to stop a
            ' season closing on every row of its start month.
            Dim CountStarted, YearStarted As Integer
            ' StartMonth is reused as a scratch month: first the span EndMonth − StartMonth, then
            ' a counter for the day-count loops, then the month that follows EndMonth.
            Dim MeanCount, StartMonth As Integer
            Dim MeanSum, MeanAvg, ErrorSum, ErrorAverage As Double
            MeanSum = 0
            ErrorSum = 0
            MeanCount = 0
            YearStarted = 0
            CountStarted = 0

            ' Year and Month are refreshed from the array on every row, so any adjustment made to
            ' Year only lasts until the next row.
            For i = 0 To NumRows - 1
                Year = YearArray(0, i)
                Month = YearArray(1, i)
                ' First row only: decides whether the data begin partway through a season, so that
                ' rows before the next start month are counted instead of skipped.
                If ContinueRead = 0 Then
                    ContinueRead = 1
                    ' A positive span means the season lies inside one year (for example 6 to 8);
                    ' a negative span means it wraps over December (for example 11 to 2). A span
                    ' of 0 matches no case, so no partial first season is opened here.
                    StartMonth = (TempAnalysis_EndMonth - TempAnalysis_StartMonth)
                    Select Case StartMonth
                        Case Is > 0
                            If Month > TempAnalysis_StartMonth And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                            End If
                        Case Is < 0
                            ' In a wrapping season, a first month after the start month or at or
                            ' before the end month lies inside the season. In the second case the
                            ' season began in the previous year, so Year is lowered by one for the
                            ' leap-year test below.
                            If Month > TempAnalysis_StartMonth And Month <= 12 Then
                                YearStarted = 1
                            End If
                            If Month >= 1 And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                                Year = Year - 1
                            End If
                    End Select

                    If YearStarted = 1 Then
                        'Counts the number of days in the starting month to get past it correctly
                        StartMonth = TempAnalysis_StartMonth
                        ' Counts each season month before the first row as a whole month of
                        ' missing days. Example: season 11 to 2 with data starting in January
                        ' 2001. Year becomes 2000, November adds 30 and December 31, and Year
                        ' returns to 2001 on the wrap, giving Flags 61, or 122 with error bars.
                        Do Until StartMonth = Month
                            If StartMonth = 1 Or StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                                Flags = Flags + 31
                            End If
                            If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                                Flags = Flags + 30
                            End If
                            If StartMonth = 2 Then
                                ' February's length depends on the year carried through this loop,
                                ' which steps forward when the count passes December.
                                If DateTime.IsLeapYear(Year) Then
                                    Flags = Flags + 29
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                            If StartMonth = 12 Then
                                StartMonth = 1
                                Year = Year + 1
                            Else
                                StartMonth = StartMonth + 1
                            End If
                        Loop
                        ' Doubled because each missing day would have lacked both a reading and an
                        ' error value.
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags * 2
                        End If
                    End If
                End If

                ' StartMonth now holds the month that follows the season's end, wrapping from 12
                ' to 1. The first row of that month closes the open season.
                If TempAnalysis_EndMonth = 12 Then
                    StartMonth = 1
                Else
                    StartMonth = TempAnalysis_EndMonth + 1
                End If
                ' The CountStarted test matters when the month after the end is also the start
                ' month, as in a full-year season of 1 to 12. The first January row closes the
                ' season and reopens it below. CountStarted = 1 then stops each later January row
                ' from closing it again.
                If Month = StartMonth And YearStarted = 1 And CountStarted = 0 Then
                    YearStarted = 0
                    'Writes the previous month's data if it is not the first month after the start has been encountered
                    If MeanCount <> 0 Then
                        MeanAvg = MeanSum / MeanCount
                        If TempAnalysis_ErrorBars = 1 Then
                            ErrorAverage = ErrorSum / MeanCount
                        End If
                    Else
                        MeanAvg = -99
                        If TempAnalysis_ErrorBars = 1 Then
                            ErrorAverage = -99
                        End If
                    End If
                    'If the last month is the end month then get the year correctly)
                    If TempAnalysis_EndMonth = 12 Then
                        ' When the season ends in December the closing row lies in the next year,
                        ' so the label is lowered to the season's own year. Otherwise the label is
                        ' the closing row's year, which for a wrapping season such as 11 to 2 is
                        ' the year it ends.
                        Year = Year - 1
                    End If


                    ' The mean computed just above is -99 when the season had no real readings.
                    If TempAnalysis_ErrorBars = 1 Then
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & Math.Round(ErrorAverage, 1) & _
                            ControlChars.Tab & Flags)
                    Else
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & Flags)
                    End If
                    ' Sums, count and Flags are cleared only after the season's row is written.
                    MeanSum = 0
                    ErrorSum = 0
                    MeanCount = 0
                    Flags = 0
                End If

                ' The start check comes after the close check. A row that both ends one season and
                ' begins the next therefore closes the old season first and is then counted in the
                ' new one.
                If Month = TempAnalysis_StartMonth Then
                    YearStarted = 1 'This is set to start the recording of data
                    CountStarted = 1 'This is not set to zero once the first occurrence of the start month is found
                Else
                    CountStarted = 0
                End If

                ' Rows outside an open season, such as the months between EndMonth and the next
                ' StartMonth, are skipped without touching Flags.
                If YearStarted = 1 Then
                    If YearArray(3, i) <> -99 Then
                        'Add to the sum
                        MeanSum = MeanSum + YearArray(3, i)
                        MeanCount = MeanCount + 1
                    Else
                        Flags = Flags + 1
                    End If
                    If TempAnalysis_ErrorBars = 1 Then
                        If YearArray(4, i) <> -99 Then
                            ErrorSum = ErrorSum + YearArray(4, i)
                        Else
                            Flags = Flags + 1
                        End If
                    End If
                End If
                ' One progress step per row against NumRows.
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)
            Next

            'Writes the last month to the file
            If YearStarted = 1 Then
                ' A season still open after the loop is finished here with the same averaging
                ' rule.
                If MeanCount <> 0 Then
                    MeanAvg = MeanSum / MeanCount
                    If TempAnalysis_ErrorBars = 1 Then
                        ErrorAverage = ErrorSum / MeanCount
                    End If
                Else
                    MeanAvg = -99
                    If TempAnalysis_ErrorBars = 1 Then
                        ErrorAverage = -99
                    End If
                End If
                ' If the data stop before the season's end month, each remaining month adds its
                ' days to Flags, already doubled when error bars are on. Example: season 6 to 8
                ' with the last row in June adds July 31 + August 31 = 62 flags, or 124 with error
                ' bars.
                If TempAnalysis_EndMonth <> Month Then
                    If Month = 12 Then
                        StartMonth = 1
                    Else
                        StartMonth = Month + 1
                    End If
                    Do
                        ' January has its own test because it also moves Year forward. A later
                        ' February then uses the new year in the leap test, and the printed label
                        ' becomes the year the season ends.
                        If StartMonth = 1 Then
                            Year = Year + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 60
                            Else
                                Flags = Flags + 30
                            End If
                        End If
                        If StartMonth = 2 Then
                            If DateTime.IsLeapYear(Year) Then
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 58
                                Else
                                    Flags = Flags + 29
                                End If
                            Else
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 56
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                        End If
                        ' The test comes after the month is counted, so EndMonth itself is
                        ' included before the loop stops.
                        If StartMonth = TempAnalysis_EndMonth Then
                            Exit Do
                        End If
                        If StartMonth = 12 Then
                            StartMonth = 1
                        Else
                            StartMonth = StartMonth + 1
                        End If
                    Loop

                End If

                ' Writes the final season's row with the year reached by the trailing count.
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & Math.Round(ErrorAverage, 1) & _
                        ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Math.Round(MeanAvg, 1) & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by range for the minimum values
        If TempAnalysis_ComputeRange = 1 And TempAnalysis_MinButton = 1 Then
            ' Per-season minimum, using the same season tracking as the mean block, with the error
            ' value taken from the row that held the minimum.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Min" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Min" & ControlChars.Tab & "Flags")
            End If

            ' Same roles as in the mean block: an open-season flag and a guard against closing on
            ' consecutive start-month rows.
            Dim CountStarted, YearStarted As Integer 'If two separate months have minimum values in the same range then 
            'The count will keep those two months to be counted correctly for the date
            Dim StartMonth As Integer
            ' -99 in MinValue means no real reading yet in the season.
            Dim MinValue, ErrAtMin As Double
            YearStarted = 0
            CountStarted = 0
            ' Starts from the no-reading marker, so a season with no real readings is written as
            ' -99.
            MinValue = -99
            ErrAtMin = -99
            For i = 0 To NumRows - 1
                Year = YearArray(0, i)
                Month = YearArray(1, i)
                If ContinueRead = 0 Then
                    ContinueRead = 1
                    StartMonth = (TempAnalysis_EndMonth - TempAnalysis_StartMonth)
                    Select Case StartMonth
                        Case Is > 0
                            If Month > TempAnalysis_StartMonth And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                            End If
                        Case Is < 0
                            If Month > TempAnalysis_StartMonth And Month <= 12 Then
                                YearStarted = 1
                            End If
                            If Month >= 1 And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                                Year = Year - 1
                            End If
                    End Select

                    If YearStarted = 1 Then
                        'Counts the number of days in the starting month to get past it correctly
                        StartMonth = TempAnalysis_StartMonth
                        Do Until StartMonth = Month
                            If StartMonth = 1 Or StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                                Flags = Flags + 31
                            End If
                            If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                                Flags = Flags + 30
                            End If
                            If StartMonth = 2 Then
                                If DateTime.IsLeapYear(Year) Then
                                    Flags = Flags + 29
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                            If StartMonth = 12 Then
                                StartMonth = 1
                                Year = Year + 1
                            Else
                                StartMonth = StartMonth + 1
                            End If
                        Loop
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags * 2
                        End If
                    End If
                End If

                If TempAnalysis_EndMonth = 12 Then
                    StartMonth = 1
                Else
                    StartMonth = TempAnalysis_EndMonth + 1
                End If

                ' Closes the season on the first row of the month after EndMonth. There is no
                ' count check here, because MinValue is already -99 when nothing was found.
                If Month = StartMonth And YearStarted = 1 And CountStarted = 0 Then
                    YearStarted = 0
                    'Do the computations here to make it so the year switches at the end of the year
                    If TempAnalysis_EndMonth = 12 Then
                        ' Lowers the label to the season's own year when the closing January
                        ' belongs to the next year.
                        Year = Year - 1
                    End If
                    'Writes the previous month's data if it is not the first month after the start has been encountered
                    If TempAnalysis_ErrorBars = 1 Then
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Math.Round(ErrAtMin, 1) & _
                            ControlChars.Tab & Flags)
                    Else
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Flags)
                    End If
                    Flags = 0
                    MinValue = -99
                    ErrAtMin = -99
                End If

                ' Opening a season comes after any close, as in the mean block.
                If Month = TempAnalysis_StartMonth Then
                    YearStarted = 1 'This is set to start the recording of data
                    CountStarted = 1 'This is not set to zero once the first occurrence of the start month is found
                Else
                    CountStarted = 0
                End If

                ' Only rows inside an open season update the minimum or Flags.
                If YearStarted = 1 Then
                    If YearArray(3, i) <> -99 Then
                        If MinValue = -99 Then
                            MinValue = YearArray(3, i)
                            If TempAnalysis_ErrorBars = 1 Then
                                ErrAtMin = YearArray(4, i)
                                If YearArray(4, i) = -99 Then
                                    Flags = Flags + 1
                                End If
                            End If
                        Else
                            ' Strict less-than keeps the earliest row on ties; a -99 error on the
                            ' new minimum row is copied and also counted.
                            If YearArray(3, i) < MinValue Then
                                MinValue = YearArray(3, i)
                                If TempAnalysis_ErrorBars = 1 Then
                                    ErrAtMin = YearArray(4, i)
                                    If YearArray(4, i) = -99 Then
                                        Flags = Flags + 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' A missing reading counts twice with error bars, without reading the
                        ' error column.
                        Flags = Flags + 1
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags + 1
                        End If
                    End If

                End If
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)
            Next

            'Writes the last month to the file
            If YearStarted = 1 Then
                ' Adds whole months of missing days from the last row's month to EndMonth, as in
                ' the mean block, before writing the final season.
                If Month <> TempAnalysis_EndMonth Then
                    If Month = 12 Then
                        StartMonth = 1
                    Else
                        StartMonth = Month + 1
                    End If
                    Do
                        If StartMonth = 1 Then
                            Year = Year + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 60
                            Else
                                Flags = Flags + 30
                            End If
                        End If
                        If StartMonth = 2 Then
                            If DateTime.IsLeapYear(Year) Then
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 58
                                Else
                                    Flags = Flags + 29
                                End If
                            Else
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 56
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                        End If
                        If StartMonth = TempAnalysis_EndMonth Then
                            Exit Do
                        End If
                        If StartMonth = 12 Then
                            StartMonth = 1
                        Else
                            StartMonth = StartMonth + 1
                        End If
                    Loop

                End If

                ' The final season's row carries the year reached by the trailing month count.
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Math.Round(ErrAtMin, 1) & _
                        ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Math.Round(MinValue, 1) & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by range for the maximum values
        If TempAnalysis_ComputeRange = 1 And TempAnalysis_MaxButton = 1 Then
            ' Per-season maximum, the mirror of the minimum block.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Max" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Max" & ControlChars.Tab & "Flags")
            End If

            Dim CountStarted, YearStarted As Integer 'If two separate months have maximum values in the same range then 
            'The count will keep those two months to be counted correctly for the date
            Dim StartMonth As Integer
            ' -99 marks no real reading yet, and any real reading replaces it without comparison.
            Dim MaxValue, ErrAtMax As Double
            YearStarted = 0
            CountStarted = 0
            MaxValue = -99
            ErrAtMax = -99
            For i = 0 To NumRows - 1
                Year = YearArray(0, i)
                Month = YearArray(1, i)
                If ContinueRead = 0 Then
                    ContinueRead = 1
                    StartMonth = (TempAnalysis_EndMonth - TempAnalysis_StartMonth)
                    Select Case StartMonth
                        Case Is > 0
                            If Month > TempAnalysis_StartMonth And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                            End If
                        Case Is < 0
                            If Month > TempAnalysis_StartMonth And Month <= 12 Then
                                YearStarted = 1
                            End If
                            If Month >= 1 And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                                Year = Year - 1
                            End If
                    End Select

                    If YearStarted = 1 Then
                        'Counts the number of days in the starting month to get past it correctly
                        StartMonth = TempAnalysis_StartMonth
                        Do Until StartMonth = Month
                            If StartMonth = 1 Or StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                                Flags = Flags + 31
                            End If
                            If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                                Flags = Flags + 30
                            End If
                            If StartMonth = 2 Then
                                If DateTime.IsLeapYear(Year) Then
                                    Flags = Flags + 29
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                            If StartMonth = 12 Then
                                StartMonth = 1
                                Year = Year + 1
                            Else
                                StartMonth = StartMonth + 1
                            End If
                        Loop
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags * 2
                        End If
                    End If
                End If

                If TempAnalysis_EndMonth = 12 Then
                    StartMonth = 1
                Else
                    StartMonth = TempAnalysis_EndMonth + 1
                End If

                ' Season close on the first row after EndMonth, writing the maximum and the error
                ' from its row.
                If Month = StartMonth And YearStarted = 1 And CountStarted = 0 Then
                    YearStarted = 0
                    'Do the computations here to make it so the year switches at the end of the year
                    If TempAnalysis_EndMonth = 12 Then
                        Year = Year - 1
                    End If
                    'Writes the previous month's data if it is not the first month after the start has been encountered
                    If TempAnalysis_ErrorBars = 1 Then
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Math.Round(ErrAtMax, 1) & _
                            ControlChars.Tab & Flags)
                    Else
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Flags)
                    End If
                    Flags = 0
                    MaxValue = -99
                    ErrAtMax = -99
                End If

                If Month = TempAnalysis_StartMonth Then
                    YearStarted = 1 'This is set to start the recording of data
                    CountStarted = 1 'This is not set to zero once the first occurrence of the start month is found
                Else
                    CountStarted = 0
                End If

                If YearStarted = 1 Then
                    If YearArray(3, i) <> -99 Then
                        ' First real reading in the season takes the place of the marker.
                        If MaxValue = -99 Then
                            MaxValue = YearArray(3, i)
                            If TempAnalysis_ErrorBars = 1 Then
                                ErrAtMax = YearArray(4, i)
                                If YearArray(4, i) = -99 Then
                                    Flags = Flags + 1
                                End If
                            End If
                        Else
                            ' Strict greater-than keeps the earliest row on ties.
                            If YearArray(3, i) > MaxValue Then
                                MaxValue = YearArray(3, i)
                                If TempAnalysis_ErrorBars = 1 Then
                                    ErrAtMax = YearArray(4, i)
                                    If YearArray(4, i) = -99 Then
                                        Flags = Flags + 1
                                    End If
                                End If
                            End If
                        End If
                    Else
                        Flags = Flags + 1
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags + 1
                        End If
                    End If

                End If
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)
            Next

            'Writes the last month to the file
            If YearStarted = 1 Then
                ' Trailing months up to EndMonth are counted as missing days before the final row
                ' is written.
                If Month <> TempAnalysis_EndMonth Then
                    If Month = 12 Then
                        StartMonth = 1
                    Else
                        StartMonth = Month + 1
                    End If
                    Do
                        If StartMonth = 1 Then
                            Year = Year + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 60
                            Else
                                Flags = Flags + 30
                            End If
                        End If
                        If StartMonth = 2 Then
                            If DateTime.IsLeapYear(Year) Then
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 58
                                Else
                                    Flags = Flags + 29
                                End If
                            Else
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 56
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                        End If
                        If StartMonth = TempAnalysis_EndMonth Then
                            Exit Do
                        End If
                        If StartMonth = 12 Then
                            StartMonth = 1
                        Else
                            StartMonth = StartMonth + 1
                        End If
                    Loop

                End If

                ' Writes the final season's maximum.
                If TempAnalysis_ErrorBars = 1 Then
                    PrintLine(1, Year & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Math.Round(ErrAtMax, 1) & _
                        ControlChars.Tab & Flags)
                Else
                    PrintLine(1, Year & ControlChars.Tab & Math.Round(MaxValue, 1) & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by range for the standard deviations values
        If TempAnalysis_ComputeRange = 1 And TempAnalysis_StdDevButton = 1 Then
            ' Per-season standard deviation, with the same one-pass sums of squares as the
            ' calendar-day and monthly blocks.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "StdDev" & ControlChars.Tab & "Error" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "StdDev" & ControlChars.Tab & "Flags")
            End If

            Dim CountStarted, YearStarted As Integer 'If two separate months have stdev values in the same range then 
            'The count will keep those two months to be counted correctly for the date
            Dim CountPoints, StartMonth As Integer
            ' Sums, squares and count are reset after each season's row is written.
            Dim MeanSum, MeanSumSq, ErrorSum, ErrorSumSq, MeanStd, StdDevSum As Double

            MeanSum = 0
            MeanSumSq = 0
            ErrorSum = 0
            ErrorSumSq = 0
            CountPoints = 0
            YearStarted = 0
            CountStarted = 0
            For i = 0 To NumRows - 1
                Year = YearArray(0, i)
                Month = YearArray(1, i)
                If ContinueRead = 0 Then
                    ContinueRead = 1
                    StartMonth = (TempAnalysis_EndMonth - TempAnalysis_StartMonth)
                    Select Case StartMonth
                        Case Is > 0
                            If Month > TempAnalysis_StartMonth And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                            End If
                        Case Is < 0
                            If Month > TempAnalysis_StartMonth And Month <= 12 Then
                                YearStarted = 1
                            End If
                            If Month >= 1 And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                                Year = Year - 1
                            End If
                    End Select

                    If YearStarted = 1 Then
                        'Counts the number of days in the starting month to get past it correctly
                        StartMonth = TempAnalysis_StartMonth
                        Do Until StartMonth = Month
                            If StartMonth = 1 Or StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                                Flags = Flags + 31
                            End If
                            If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                                Flags = Flags + 30
                            End If
                            If StartMonth = 2 Then
                                If DateTime.IsLeapYear(Year) Then
                                    Flags = Flags + 29
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                            If StartMonth = 12 Then
                                StartMonth = 1
                                Year = Year + 1
                            Else
                                StartMonth = StartMonth + 1
                            End If
                        Loop
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags * 2
                        End If
                    End If
                End If

                If TempAnalysis_EndMonth = 12 Then
                    StartMonth = 1
                Else
                    StartMonth = TempAnalysis_EndMonth + 1
                End If

                ' Closes the season and computes its spread before the row in the closing month is
                ' counted into anything.
                If Month = StartMonth And YearStarted = 1 And CountStarted = 0 Then
                    YearStarted = 0
                    If CountPoints <> 0 Then
                        ' Population formula divided by the count of real readings; a season with
                        ' none writes -99.
                        MeanStd = (((MeanSumSq - ((MeanSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                        If TempAnalysis_ErrorBars = 1 Then
                            StdDevSum = (((ErrorSumSq - ((ErrorSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                        End If
                    Else
                        MeanStd = -99
                        If TempAnalysis_ErrorBars = 1 Then
                            StdDevSum = -99
                        End If
                    End If
                    'Do the computations here to make it so the year switches at the end of the year
                    If TempAnalysis_EndMonth = 12 Then
                        Year = Year - 1
                    End If
                    'Writes the previous month's data if it is not the first month after the start has been encountered
                    If TempAnalysis_ErrorBars = 1 Then
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Math.Round(StdDevSum, 1) & _
                            ControlChars.Tab & Flags)
                    Else
                        PrintLine(1, Year & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Flags)
                    End If
                    MeanSum = 0
                    MeanSumSq = 0
                    ErrorSum = 0
                    ErrorSumSq = 0
                    CountPoints = 0
                    Flags = 0
                End If

                If Month = TempAnalysis_StartMonth Then
                    YearStarted = 1 'This is set to start the recording of data
                    CountStarted = 1 'This is not set to zero once the first occurrence of the start month is found
                Else
                    CountStarted = 0
                End If

                ' Only rows inside an open season add to the sums.
                If YearStarted = 1 Then
                    If YearArray(3, i) <> -99 Then
                        MeanSum = MeanSum + YearArray(3, i)
                        MeanSumSq = MeanSumSq + (YearArray(3, i)) ^ 2
                        CountPoints = CountPoints + 1
                    Else
                        Flags = Flags + 1
                    End If
                    If TempAnalysis_ErrorBars = 1 Then
                        If YearArray(4, i) <> -99 Then
                            ErrorSum = ErrorSum + YearArray(4, i)
                            ErrorSumSq = ErrorSumSq + (YearArray(4, i)) ^ 2
                        Else
                            Flags = Flags + 1
                        End If
                    End If

                End If
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)
            Next

            'Writes the last month to the file
            If YearStarted = 1 Then
                ' The season still open after the loop is computed with the same formula.
                If CountPoints <> 0 Then
                    MeanStd = (((MeanSumSq - ((MeanSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                    If TempAnalysis_ErrorBars = 1 Then
                        StdDevSum = (((ErrorSumSq - ((ErrorSum ^ 2) / CountPoints)) / CountPoints) ^ 0.5)
                    End If
                Else
                    MeanStd = -99
                    If TempAnalysis_ErrorBars = 1 Then
                        StdDevSum = -99
                    End If
                End If
                ' Remaining months up to EndMonth are counted as missing days, as in the other
                ' range blocks.
                If TempAnalysis_EndMonth <> Month Then
                    If Month = 12 Then
                        StartMonth = 1
                    Else
                        StartMonth = Month + 1
                    End If
                    Do
                        If StartMonth = 1 Then
                            Year = Year + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 60
                            Else
                                Flags = Flags + 30
                            End If
                        End If
                        If StartMonth = 2 Then
                            If DateTime.IsLeapYear(Year) Then
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 58
                                Else
                                    Flags = Flags + 29
                                End If
                            Else
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 56
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                        End If
                        If StartMonth = TempAnalysis_EndMonth Then
                            Exit Do
                        End If
                        If StartMonth = 12 Then
                            StartMonth = 1
                        Else
                            StartMonth = StartMonth + 1
                        End If
                    Loop

                End If

                ' Writes the final season's row.
                If TempAnalysis_ErrorBars = 1 Then
                    Print(1, Year & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Math.Round(StdDevSum, 1) & _
                        ControlChars.Tab & Flags)
                Else
                    Print(1, Year & ControlChars.Tab & Math.Round(MeanStd, 1) & ControlChars.Tab & Flags)
                End If
            End If
        End If

        'Start the analysis
        'Analyze the data by range for HDD CDD values
        If TempAnalysis_ComputeRange = 1 And TempAnalysis_HDDCDDButton = 1 Then
            ' Degree-day totals per season, with the same season tracking as the other range
            ' blocks and the same integer rounding of every addition as the monthly degree-day
            ' block.
            If TempAnalysis_ErrorBars = 1 Then
                PrintLine(1, "Year" & ControlChars.Tab & "Cooling" & ControlChars.Tab & "LowErr" & ControlChars.Tab & "HighErr" & _
                        ControlChars.Tab & "Heating" & ControlChars.Tab & "LowErr" & ControlChars.Tab & "HighErr" & ControlChars.Tab & "Flags")
            Else
                PrintLine(1, "Year" & ControlChars.Tab & "Cooling" & ControlChars.Tab & "Heating" & ControlChars.Tab & "Flags")
            End If

            ' Same roles as in the other range blocks.
            Dim CountStarted, YearStarted As Integer 'If two separate months have HDD CDD values in the same range then 
            'The count will keep those two months to be counted correctly for the date
            Dim Value1, CoolingSum, HeatingSum As Double
            ' Integer totals, so each fractional difference is rounded as it is added.
            Dim CDDCoolingMean, CDDCoolingLow, CDDCoolingHigh, HDDHeatingMean, HDDHeatingLow, HDDHeatingHigh As Integer
            Dim CountPoints, StartMonth As Integer
            CountPoints = 0
            YearStarted = 0
            ' Totals start at zero; a season's output is a sum over its days, not an average.
            CDDCoolingMean = 0 : CDDCoolingLow = 0 : CDDCoolingHigh = 0
            HDDHeatingMean = 0 : HDDHeatingLow = 0 : HDDHeatingHigh = 0
            CountStarted = 0
            For i = 0 To NumRows - 1
                Year = YearArray(0, i)
                Month = YearArray(1, i)
                If ContinueRead = 0 Then
                    ContinueRead = 1
                    StartMonth = (TempAnalysis_EndMonth - TempAnalysis_StartMonth)
                    Select Case StartMonth
                        Case Is > 0
                            If Month > TempAnalysis_StartMonth And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                            End If
                        Case Is < 0
                            If Month > TempAnalysis_StartMonth And Month <= 12 Then
                                YearStarted = 1
                            End If
                            If Month >= 1 And Month <= TempAnalysis_EndMonth Then
                                YearStarted = 1
                                Year = Year - 1
                            End If
                    End Select

                    If YearStarted = 1 Then
                        'Counts the number of days in the starting month to get past it correctly
                        StartMonth = TempAnalysis_StartMonth
                        Do Until StartMonth = Month
                            If StartMonth = 1 Or StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                                Flags = Flags + 31
                            End If
                            If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                                Flags = Flags + 30
                            End If
                            If StartMonth = 2 Then
                                If DateTime.IsLeapYear(Year) Then
                                    Flags = Flags + 29
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                            If StartMonth = 12 Then
                                StartMonth = 1
                                Year = Year + 1
                            Else
                                StartMonth = StartMonth + 1
                            End If
                        Loop
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags * 2
                        End If
                    End If
                End If

                If TempAnalysis_EndMonth = 12 Then
                    StartMonth = 1
                Else
                    StartMonth = TempAnalysis_EndMonth + 1
                End If
                ' Closes the season on the first row after EndMonth.
                If Month = StartMonth And YearStarted = 1 And CountStarted = 0 Then
                    YearStarted = 0
                    ' A season with no real readings writes -99 in all six columns.
                    If CountPoints = 0 Then
                        CDDCoolingMean = -99
                        CDDCoolingLow = -99
                        CDDCoolingHigh = -99
                        HDDHeatingMean = -99
                        HDDHeatingLow = -99
                        HDDHeatingHigh = -99
                    End If
                    'Do the computations here to make it so the year switches at the end of the year
                    If TempAnalysis_EndMonth = 12 Then
                        Year = Year - 1
                    End If
                    'Writes the previous month's data if it is not the first month after the start has been encountered
                    If TempAnalysis_ErrorBars = 1 Then
                        PrintLine(1, Year & ControlChars.Tab & CDDCoolingMean & ControlChars.Tab & CDDCoolingLow & ControlChars.Tab & _
                            CDDCoolingHigh & ControlChars.Tab & HDDHeatingMean & ControlChars.Tab & HDDHeatingLow & ControlChars.Tab & HDDHeatingHigh & _
                            ControlChars.Tab & Flags)
                    Else
                        PrintLine(1, Year & ControlChars.Tab & CDDCoolingMean & ControlChars.Tab & HDDHeatingMean & ControlChars.Tab & Flags)
                    End If
                    Flags = 0
                    CountPoints = 0
                    CDDCoolingMean = 0 : CDDCoolingLow = 0 : CDDCoolingHigh = 0
                    HDDHeatingMean = 0 : HDDHeatingLow = 0 : HDDHeatingHigh = 0
                End If

                If Month = TempAnalysis_StartMonth Then
                    YearStarted = 1 'This is set to start the recording of data
                    CountStarted = 1 'This is not set to zero once the first occurrence of the start month is found
                Else
                    CountStarted = 0
                End If

                ' Only rows inside an open season contribute.
                If YearStarted = 1 Then
                    If YearArray(3, i) <> -99 Then
                        CountPoints = CountPoints + 1
                        Value1 = YearArray(3, i)
                        ' Here a reading below the base adds to HDDHeatingMean and a reading above
                        ' adds to CDDCoolingMean; a reading equal to the base adds nothing.
                        Select Case Value1
                            Case Is < TempAnalysis_DegDayBaseTemp
                                HDDHeatingMean = HDDHeatingMean + (TempAnalysis_DegDayBaseTemp - Value1)
                            Case Is > TempAnalysis_DegDayBaseTemp
                                CDDCoolingMean = CDDCoolingMean + (Value1 - TempAnalysis_DegDayBaseTemp)
                        End Select
                        If TempAnalysis_ErrorBars = 1 Then
                            If YearArray(4, i) <> -99 Then
                                ' The low estimate (reading minus error) adds to HDDHeatingHigh
                                ' when below the base and to CDDCoolingLow when above. The high
                                ' estimate (reading plus error) adds to HDDHeatingLow below the
                                ' base and to CDDCoolingHigh above. The lower temperature estimate
                                ' thus feeds the higher heating total and the lower cooling total.
                                CoolingSum = Value1 - YearArray(4, i)
                                HeatingSum = Value1 + YearArray(4, i)
                                Select Case CoolingSum
                                    Case Is < TempAnalysis_DegDayBaseTemp
                                        HDDHeatingHigh = HDDHeatingHigh + (TempAnalysis_DegDayBaseTemp - CoolingSum)
                                    Case Is > TempAnalysis_DegDayBaseTemp
                                        CDDCoolingLow = CDDCoolingLow + (CoolingSum - TempAnalysis_DegDayBaseTemp)
                                End Select
                                Select Case HeatingSum
                                    Case Is < TempAnalysis_DegDayBaseTemp
                                        HDDHeatingLow = HDDHeatingLow + (TempAnalysis_DegDayBaseTemp - HeatingSum)
                                    Case Is > TempAnalysis_DegDayBaseTemp
                                        CDDCoolingHigh = CDDCoolingHigh + (HeatingSum - TempAnalysis_DegDayBaseTemp)
                                End Select
                            Else
                                Flags = Flags + 1
                            End If
                        End If
                    Else
                        ' A missing reading counts twice with error bars and leaves all totals
                        ' unchanged.
                        Flags = Flags + 1
                        If TempAnalysis_ErrorBars = 1 Then
                            Flags = Flags + 1
                        End If
                    End If

                End If
                ProgressCount = ProgressCount + 1
                Progress = ProgressCount / NumRows * 100
                BackgroundRun.ReportProgress(Progress)
            Next

            'Writes the last month to the file
            If YearStarted = 1 Then
                ' Trailing months up to EndMonth are counted as missing days.
                If Month <> TempAnalysis_EndMonth Then
                    If Month = 12 Then
                        StartMonth = 1
                    Else
                        StartMonth = Month + 1
                    End If
                    Do
                        If StartMonth = 1 Then
                            Year = Year + 1
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 3 Or StartMonth = 5 Or StartMonth = 7 Or StartMonth = 8 Or StartMonth = 10 Or StartMonth = 12 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 62
                            Else
                                Flags = Flags + 31
                            End If
                        End If
                        If StartMonth = 4 Or StartMonth = 6 Or StartMonth = 9 Or StartMonth = 11 Then
                            If TempAnalysis_ErrorBars = 1 Then
                                Flags = Flags + 60
                            Else
                                Flags = Flags + 30
                            End If
                        End If
                        If StartMonth = 2 Then
                            If DateTime.IsLeapYear(Year) Then
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 58
                                Else
                                    Flags = Flags + 29
                                End If
                            Else
                                If TempAnalysis_ErrorBars = 1 Then
                                    Flags = Flags + 56
                                Else
                                    Flags = Flags + 28
                                End If
                            End If
                        End If
                        If StartMonth = TempAnalysis_EndMonth Then
                            Exit Do
                        End If
                        If StartMonth = 12 Then
                            StartMonth = 1
                        Else
                            StartMonth = StartMonth + 1
                        End If
                    Loop

                End If
                ' The -99 substitution comes after the trailing count, so the written Flags still
                ' include the missing months.
                If CountPoints = 0 Then
                    CDDCoolingMean = -99
                    CDDCoolingLow = -99
                    CDDCoolingHigh = -99
                    HDDHeatingMean = -99
                    HDDHeatingLow = -99
                    HDDHeatingHigh = -99
                End If
                ' Writes the final season's totals.
                If TempAnalysis_ErrorBars = 1 Then
                    PrintLine(1, Year & ControlChars.Tab & CDDCoolingMean & ControlChars.Tab & CDDCoolingLow & ControlChars.Tab & _
                            CDDCoolingHigh & ControlChars.Tab & HDDHeatingMean & ControlChars.Tab & HDDHeatingLow & ControlChars.Tab & HDDHeatingHigh & _
                            ControlChars.Tab & Flags)
                Else
                    PrintLine(1, Year & ControlChars.Tab & CDDCoolingMean & ControlChars.Tab & HDDHeatingMean & ControlChars.Tab & Flags)
                End If
            End If
        End If

        ' Closing file number 1 flushes every block's output. The reader, fully read during
        ' loading, is closed last.
        FileClose(1)
        reader.Close()

    End Sub


End Class
