''' <summary>
''' Cold wave analysis form. The input handlers parse each entry into a form-level field as it is
''' typed, Run_Click validates and starts BackgroundRun, and DoWork reads only those fields while
''' writing a tab-separated report.
''' </summary>
Public Class ColdWaves

#Region "Main Form Variables"

    '---- Form Level Variables ----
    Private ColdWaves_Input As String                           'Used to hold input file
    Private ColdWaves_Output As String                          'Used to hold output file
    Private ColdWaves_RowStart As Integer                       'Used to hold first row of data after header
    Private ColdWaves_TempColumn As Integer                     'Used to hold column for temperature data
    Private ColdWaves_ErrorBars As Integer                      'Used to hold whether error bars are being input
    Private ColdWaves_ErrorColumn As Integer                    'Used to hold column for error data
    Private ColdWaves_TempChange As Double                      'Used to hold temperature change value used in analysis
    Private ColdWaves_SpecificValue As Integer                  'Used to hold whether specific value analysis type is being computed
    Private ColdWaves_Percentile As Integer                     'Used to hold whether percentile analysis type is being computed
    Private ColdWaves_ComputeMonth As Integer                   'Used to hold whether compute month computation type is being computed
    Private ColdWaves_Month As Integer                          'Used to hold month for cold waves counted by month computation type
    Private ColdWaves_ComputeRange As Integer                   'Used to hold whether compute range computation type is being computed
    Private ColdWaves_StartMonth As Integer                     'Used to hold start month for cold waves counted by range computation type
    Private ColdWaves_EndMonth As Integer                       'Used to hold end month for cold waves counted by range computation type
    Private ColdWaves_Header As String                          'Used to hold output file header
    Private ColdWaves_Exception As Integer                      'Used to hold whether an exception has occured
#End Region

#Region "Main Form Window Processes"

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Diagonal gradient from the top-left to the bottom-right of the client area. The group
        ' boxes and labels have transparent backgrounds, so it shows through behind them.
        Dim LGB As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), _
                                                                    New Point(Me.ClientSize.Width, _
                                                                              Me.ClientSize.Height), _
                                                                    Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(LGB, Me.ClientRectangle)
        LGB.Dispose()
    End Sub

    '********************************************************
    '*                   Form Load Modules                  *
    '********************************************************

    Private Sub ColdWaves_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '---- Make these default to the first selection ----
        Month.SelectedIndex = 0
        StartMonth.SelectedIndex = 0
        EndMonth.SelectedIndex = 0

        '---- Set the help file namespace ----
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    '********************************************************
    '*                   Input Group Modules                *
    '********************************************************

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        '---- Clear previously set errors ----
        EntryError.SetError(InputFileLocation, "")

        Dim UserInput As New OpenFileDialog

        '---- Define the dialog menu ----
        UserInput.Title = "Select Input File"
        UserInput.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If InputFileLocation.Text <> "" Then UserInput.InitialDirectory = System.IO.Path.GetDirectoryName(ColdWaves_Input)

        '---- Show the dialog menu - if successful then set the file location ----
        If UserInput.ShowDialog = Windows.Forms.DialogResult.OK Then
            ColdWaves_Input = UserInput.FileName
            InputFileLocation.Text = ColdWaves_Input
            ' Moves the caret to the end so the file name, not the start of a long path, stays
            ' visible in the read-only box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Row number where the data begin (1-based). An empty box is skipped, so clearing it keeps the
    ''' last value parsed.
    ''' </summary>
    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        '---- Clear previously set errors ----
        EntryError.SetError(DataRowStart, "")

        If DataRowStart.Text <> "" Then
            Try
                ' CInt rounds non-whole input, so 2.6 becomes 3. On a parse failure the field
                ' keeps its previous value and only the error icon is set.
                ColdWaves_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 1-based column number of the temperature. DoWork reads column N from index N - 1 of the
    ''' tab-split row.
    ''' </summary>
    Private Sub TempColumnEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempColumnEntry.TextChanged
        '---- Clear previously set errors ----
        EntryError.SetError(TempColumnEntry, "")

        If TempColumnEntry.Text <> "" Then
            Try
                ColdWaves_TempColumn = CInt(TempColumnEntry.Text)
            Catch ex As Exception
                EntryError.SetError(TempColumnEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub ErrorBars_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ErrorBars.CheckedChanged
        Select Case ErrorBars.Checked
            Case False
                ErrorColumn_Label.Enabled = False
                ErrorColumn.Enabled = False
            Case True
                ErrorColumn_Label.Enabled = True
                ErrorColumn.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' 1-based column number of the error value. DoWork reads it only when ErrorBars is checked.
    ''' </summary>
    Private Sub ErrorColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorColumn.TextChanged
        '---- Clear previously set errors ----
        EntryError.SetError(ErrorColumn, "")

        If ErrorColumn.Text <> "" Then
            Try
                ColdWaves_ErrorColumn = CInt(ErrorColumn.Text)
            Catch ex As Exception
                EntryError.SetError(ErrorColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    '********************************************************
    '*                    Analysis Modules                  *
    '********************************************************

    Private Sub TempChangeEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TempChangeEntry.TextChanged
        '---- Clear previously set errors ----
        EntryError.SetError(TempChangeEntry, "")

        ' In specific value mode this is the drop threshold itself. In percentile mode it is the
        ' percentile, entered as a percent, for example 25 for 25%.
        If TempChangeEntry.Text <> "" Then
            Try
                ColdWaves_TempChange = CDbl(TempChangeEntry.Text)
            Catch ex As Exception
                EntryError.SetError(TempChangeEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub ComputeMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeMonth.CheckedChanged
        If ComputeMonth.Checked = True Then
            Month.Enabled = True
            StartMonth.Enabled = False
            EndMonth.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the placeholder item, so indices 1 to 12 equal the month numbers in the input
    ''' file's second column.
    ''' </summary>
    Private Sub Month_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Month.SelectedIndexChanged
        '---- Clear previously set errors ----
        EntryError.SetError(Month, "")

        '---- Get the month for analysis ----
        ColdWaves_Month = Month.SelectedIndex
    End Sub

    Private Sub ComputeRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeRange.CheckedChanged
        If ComputeRange.Checked = True Then
            Month.Enabled = False
            StartMonth.Enabled = True
            EndMonth.Enabled = True
        End If
    End Sub

    Private Sub StartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonth.SelectedIndexChanged
        '---- Clear previously set errors ----
        EntryError.SetError(StartMonth, "")
        ' Both month boxes are cleared together because the same-month error is placed on EndMonth
        ' but depends on both.
        EntryError.SetError(EndMonth, "")

        '---- Get the start month for analysis ----
        ColdWaves_StartMonth = StartMonth.SelectedIndex
    End Sub

    Private Sub EndMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonth.SelectedIndexChanged
        '---- Clear previously set errors ----
        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")

        '---- Get the end month for analysis ----
        ColdWaves_EndMonth = EndMonth.SelectedIndex
    End Sub

    '********************************************************
    '*                    Output Modules                    *
    '********************************************************

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        '---- Clear previously set errors ----
        EntryError.SetError(OutputFileLocation, "")

        Dim UserInput As New SaveFileDialog

        '---- Define the dialog menu ----
        UserInput.Title = "Select Location and Enter Name for Output File"
        UserInput.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then UserInput.InitialDirectory = System.IO.Path.GetDirectoryName(ColdWaves_Output)

        '---- Show the dialog menu - if successful then set the file location ----
        If UserInput.ShowDialog = Windows.Forms.DialogResult.OK Then
            ColdWaves_Output = UserInput.FileName
            OutputFileLocation.Text = ColdWaves_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        '---- Clear previously set errors ----
        EntryError.SetError(HeaderInfo, "")

        ColdWaves_Header = HeaderInfo.Text
    End Sub

    '********************************************************
    '*                  Run and Cancel Modules              *
    '********************************************************

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        '---- Input Validation: Cannot run unless vital input information provided ----
        If ColdWaves_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If
        ' Only emptiness is checked here. The numbers DoWork uses are the last values the
        ' TextChanged handlers parsed successfully.
        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        End If
        If TempColumnEntry.Text = "" Then
            EntryError.SetError(TempColumnEntry, "Required input data information missing.")
            Exit Sub
        End If
        If ErrorBars.Checked = True Then
            If ErrorColumn.Text = "" Then
                EntryError.SetError(ErrorColumn, "Required input data information missing.")
                Exit Sub
            End If
        End If
        If TempChangeEntry.Text = "" Then
            EntryError.SetError(TempChangeEntry, "Required analysis information missing.")
            Exit Sub
        End If
        If ComputeMonth.Checked = True Then
            If Month.SelectedIndex = 0 Then
                EntryError.SetError(Month, "Required analysis month not selected.")
                Exit Sub
            End If
        End If
        If ComputeRange.Checked = True Then
            If StartMonth.SelectedIndex = 0 Then
                EntryError.SetError(StartMonth, "Required analysis start month not selected.")
                Exit Sub
            End If
            If EndMonth.SelectedIndex = 0 Then
                EntryError.SetError(EndMonth, "Required analysis end month not selected.")
                Exit Sub
            End If
            ' With equal months, EndMonth - StartMonth is 0 and matches neither range case in
            ' DoWork, so no day would ever be inside the range.
            If StartMonth.SelectedIndex = EndMonth.SelectedIndex Then
                EntryError.SetError(EndMonth, "Start and end months cannot be the same.")
                Exit Sub
            End If
        End If
        If ColdWaves_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If
        ' The output is opened for writing before the input is read, so an identical path would
        ' truncate the input first.
        If ColdWaves_Input = ColdWaves_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        For Each NumberBox As Control In New Control() {DataRowStart, TempColumnEntry, ErrorColumn, TempChangeEntry}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        '---- Define Whether Button Action ----
        Run.Enabled = False
        ' The Run button is disabled just above so RunWorkerAsync is not called again while the
        ' worker is busy, which would throw.
        Status_Label.Text = "Status:  Running..."
        ' Reset on every run. Only the catch blocks in DoWork set it to 1, and RunWorkerCompleted
        ' reads it to choose the status text.
        ColdWaves_Exception = 0

        '---- Convert booleans to 1=True and 0=False (Radio Buttons) ----
        If SpecificValue.Checked = True Then
            ' DoWork runs on a worker thread and reads these 1/0 integer fields instead of the
            ' controls.
            ColdWaves_SpecificValue = 1
        Else
            ColdWaves_SpecificValue = 0
        End If
        If Percentile.Checked = True Then
            ColdWaves_Percentile = 1
        Else
            ColdWaves_Percentile = 0
        End If
        If ComputeMonth.Checked = True Then
            ColdWaves_ComputeMonth = 1
        Else
            ColdWaves_ComputeMonth = 0
        End If
        If ComputeRange.Checked = True Then
            ColdWaves_ComputeRange = 1
        Else
            ColdWaves_ComputeRange = 0
        End If
        If ErrorBars.Checked = True Then
            ColdWaves_ErrorBars = 1
        Else
            ColdWaves_ErrorBars = 0
        End If

        '---- Start The Background Worker ----
        BackgroundRun.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Reads the tab-separated input (year, month, day in columns 1 to 3) and writes the report. A
    ''' temperature or error of -99 marks a missing day. A day-to-day drop counts as a cold wave
    ''' only when it is strictly greater than CriticalTemp. In percentile mode the file is read
    ''' twice: once to find CriticalTemp, then again to count.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        '---- Input File Variables ----
        Dim Number_RowsI As Integer                     'Used to record number of total rows of input data
        Dim Number_RowsI_Max As Integer                 'Used to record number of rows of input data read so far
        Dim IRow As String                              'Used to hold input rows as they are read in
        Dim TempVar As Double                           'Used to hold the error value of the current day
        Dim Temp_Array() As String                      'Used to hold current temp array
        Dim YearAnalyze As Integer                      'Used to record current year of analysis
        Dim MonthAnalyze As Integer                     'Used to record current month of analysis
        Dim FirstMonth As Integer                       'Used to flag that we have read the first month
        Dim DayAnalyze As Integer                       'Used to record current day of analysis
        Dim TempAnalyze As Double                       'Used to record current temperature of analysis
        Dim TwentyOneZ As Double                        'Used to record temperature at 21Z
        Dim TwentyOneZError As Double                   'Used to record error value at 21Z
        Dim ErrorLowAnalyze As Double                   'Used to record current temperature plus low error for analysis
        Dim ErrorHighAnalyze As Double                  'Used to record current temperature minus high error for analysis
        Dim TwentyOneZLow As Double
        Dim TwentyOneZHigh As Double
        Dim Progress_Percentage As Integer              'Used to record value for progress percentage
        Dim PercentileArray(0) As Double                'Used to sort annual (or monthly) data in order of value for determining percentile temperature
        Dim MonthTest As Integer                        'Used to do month spot check
        Dim InMonth As Integer                          'Used to record whether record is in month
        Dim Infinite_Test As Double                     'Used to test modulus with temperature increment over which the critical temperature depression occurs
        Dim Test As Double                              'Used to record the temperature drop from one day to the next
        Dim CriticalTemp As Double                      'Used to record the value of the critical temperature depression as reported
        Dim Percentile_Fraction As Double               'Used to hold the percentile as a fraction
        Dim BadLinesCounter As Integer                  'Used to count bad input lines (and days in range) for input quality control purposes
        Dim NormalN As Integer                          'Used to hold normal value of N
        Dim ErrorLowCounter As Integer                  'Used to count low error days in case of input error bars
        Dim ErrorHighCounter As Integer                 'Used to count high error days in case of input error bars
        Dim MonthRecord As Integer                      'Used to flag whether the month is recorded in analysis or not (temporary variable)
        Dim ColdWaveCounterFlag As Integer              'Used to count cold waves (and cold wave days filled into the percentile array)
        Dim MonthComplete As Integer                    'Used to flag completed month counter for looping through the months

        '---- Initialization Section ----
        FirstMonth = 0
        CriticalTemp = 0
        ColdWaveCounterFlag = 0
        BadLinesCounter = 0

        '---- Write the file header ----
        FileOpen(1, ColdWaves_Output, OpenMode.Output)
        ' The header and a blank line are written before any input is read, so even a failed run
        ' leaves them in the output file.
        PrintLine(1, ColdWaves_Header)
        PrintLine(1, "")

        '---- Read Input File To Determine Number Of Rows Of Data ----
        Dim InCWData As IO.StreamReader
        Try
            InCWData = New IO.StreamReader(ColdWaves_Input)
        Catch
            FileClose(1)
            Throw
        End Try
        ' Number_RowsI counts every line in the file, header included, and is the denominator for
        ' progress.
        Number_RowsI_Max = 0
        Number_RowsI = 0
        Do While InCWData.Peek <> -1
            IRow = InCWData.ReadLine
            Number_RowsI += 1
        Loop
        ' The reader buffers ahead, so its buffer must be discarded before seeking, or the next
        ' ReadLine would return stale buffered text.
        InCWData.DiscardBufferedData()
        InCWData.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

        '---- Skip header based on user input ----
        If ColdWaves_RowStart <> 1 Then
            ' Skips RowStart - 1 lines. For example, RowStart 3 skips 2 lines. A RowStart below 2
            ' skips nothing.
            For IParse As Integer = 0 To ColdWaves_RowStart - 2
                IRow = InCWData.ReadLine
            Next

            '---- Reset number of rows for skipped header ----
            Number_RowsI = Number_RowsI - (ColdWaves_RowStart - 1)
        End If

        '---- Read Input File For Date Range ----
        IRow = InCWData.ReadLine
        ' This line is consumed without being parsed, so parsing starts at the line after it.
        Number_RowsI_Max += 1
        Select Case ColdWaves_Percentile
            Case 1
                ' The percentile pass and the counting pass each read the rows once.
                Number_RowsI = Number_RowsI * 2
                Try
                    Do While InCWData.Peek <> -1
                        IRow = InCWData.ReadLine
                        ' Column numbers entered by the user are 1-based, so column N is
                        ' Temp_Array(N - 1).
                        Temp_Array = IRow.Split(vbTab)
                        If FirstMonth = 1 Then
                            ' YearAnalyze stays 0 until a data row parses. The catch block uses
                            ' that to tell a header problem from a data problem.
                            YearAnalyze = CInt(Temp_Array(0))
                            MonthAnalyze = CInt(Temp_Array(1))
                            DayAnalyze = CInt(Temp_Array(2))
                            TempAnalyze = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                            ' A -99 on either day turns the drop into 0, so missing days never
                            ' enter the percentile array.
                            If TwentyOneZ <> -99 And TempAnalyze <> -99 Then
                                Test = TwentyOneZ - TempAnalyze
                            Else
                                Test = 0
                            End If
                            ' In this pass, consecutive rows are compared across month boundaries.
                            ' Only drops above 0 on days in the chosen month(s) are stored.
                            If Test > 0 Then
                                '---- Add temperature recording to the appropriate conditional choice ----
                                If ColdWaves_ComputeMonth = 1 Then
                                    ' Each store fills the last slot and then grows the array by
                                    ' one. That leaves one trailing slot holding 0 after the last
                                    ' drop.
                                    If ColdWaves_Month = MonthAnalyze Then
                                        PercentileArray(ColdWaveCounterFlag) = Test
                                        ColdWaveCounterFlag += 1
                                        ReDim Preserve PercentileArray(ColdWaveCounterFlag)
                                    End If
                                End If
                                If ColdWaves_ComputeRange = 1 Then
                                    ' Range membership here includes the start and the end
                                    ' month. A negative difference means the range wraps the year
                                    ' end.
                                    MonthTest = ColdWaves_EndMonth - ColdWaves_StartMonth
                                    Select Case MonthTest
                                        Case Is > 0
                                            If MonthAnalyze >= ColdWaves_StartMonth And MonthAnalyze <= ColdWaves_EndMonth Then
                                                PercentileArray(ColdWaveCounterFlag) = Test
                                                ColdWaveCounterFlag += 1
                                                ReDim Preserve PercentileArray(ColdWaveCounterFlag)
                                            End If
                                        Case Is < 0
                                            ' Wrapped range, for example start 11 and end 2:
                                            ' November and December are taken here, and January
                                            ' and February by the next test.
                                            If MonthAnalyze >= ColdWaves_StartMonth And MonthAnalyze <= 12 Then
                                                PercentileArray(ColdWaveCounterFlag) = Test
                                                ColdWaveCounterFlag += 1
                                                ReDim Preserve PercentileArray(ColdWaveCounterFlag)
                                            End If
                                            If MonthAnalyze >= 1 And MonthAnalyze <= ColdWaves_EndMonth Then
                                                PercentileArray(ColdWaveCounterFlag) = Test
                                                ColdWaveCounterFlag += 1
                                                ReDim Preserve PercentileArray(ColdWaveCounterFlag)
                                            End If
                                    End Select
                                End If
                            End If

                            '---- Set tomorrow's value as today's ----
                            TwentyOneZ = TempAnalyze
                        End If
                        ' The first data row only sets the baseline temperature. No drop is tested
                        ' for it.
                        If FirstMonth = 0 Then
                            YearAnalyze = CInt(Temp_Array(0))
                            MonthAnalyze = CInt(Temp_Array(1))
                            DayAnalyze = CInt(Temp_Array(2))
                            TwentyOneZ = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                            FirstMonth = 1
                        End If

                        '---- Record the number of rows read ----
                        Number_RowsI_Max += 1

                        '---- Report the current progress to the background worker ----
                        Progress_Percentage = CInt((Number_RowsI_Max / Number_RowsI) * 100)
                        ' ReportProgress marshals the value to ProgressChanged on the UI thread.
                        BackgroundRun.ReportProgress(Progress_Percentage)
                    Loop
                Catch ex As Exception
                    '---- DEBUG Check ----
                    If YearAnalyze <> 0 Then
                        ' Temp_Array(0) is the raw year text of the row that failed, while
                        ' MonthAnalyze and DayAnalyze come from the last row parsed.
                        MsgBox("Error reading the input file at or near the following Year/Month/Day:  " & Temp_Array(0) & "/" & MonthAnalyze & "/" & DayAnalyze & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cold Wave Analysis")
                    Else
                        MsgBox("Error reading the input file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cold Wave Analysis")
                    End If
                    InCWData.Close()

                    '---- Close the output file ----
                    FileClose(1)

                    '---- Define Exception Check ----
                    ColdWaves_Exception = 1

                    '---- Exit The Module ----
                    Exit Sub
                End Try

                '---- Sort the filled part of the array in ascending order ----
                Array.Sort(PercentileArray, 0, ColdWaveCounterFlag)

                '--- Determine the value that makes up the set top percentile of cold waves - taken to nearest hundreth and converted to integer (number of index positions into the array) ----
                Percentile_Fraction = (ColdWaves_TempChange / 100)
                ' Ascending sort of the stored drops only. The trailing 0 slot stays at the end.
                Percentile_Fraction = Math.Round(Percentile_Fraction, 2)
                ' Example with entry 25: the fraction is 0.25 and 1 / 0.25 = 4. For 200 drops, 200
                ' Mod 4 = 0, so NormalN = 50 and index 49 is read. For 205 drops, 205 Mod 4 = 1,
                ' so NormalN = Truncate(51.25) = 51 and index 50 is read. When NormalN is 0, as
                ' for 5 drops at entry 10, index 0 is read.
                Infinite_Test = ColdWaveCounterFlag Mod (1 / Percentile_Fraction)
                If Infinite_Test = 0 Then
                    NormalN = CInt(ColdWaveCounterFlag * Percentile_Fraction)
                    CriticalTemp = PercentileArray(Math.Max(NormalN, 1) - 1)
                Else
                    NormalN = CInt(Math.Truncate(ColdWaveCounterFlag * Percentile_Fraction))
                    CriticalTemp = PercentileArray(Math.Max(NormalN, 1) - 1)
                End If


                ' The percentile threshold is rounded to 0.1 only in the report. The unrounded
                ' value is used for counting.
                PrintLine(1, "Critical Temperature Depression = " & CStr(Math.Round(CriticalTemp, 1)))
                PrintLine(1, "")

                '---- Read Input File For Each Month, Day, Temp To Output ----
                InCWData.DiscardBufferedData()
                ' Rewinds and skips the header again because the percentile pass read the stream
                ' to its end.
                InCWData.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                If ColdWaves_RowStart <> 1 Then
                    For IParse As Integer = 0 To ColdWaves_RowStart - 2
                        IRow = InCWData.ReadLine
                    Next
                End If

                ' Resets the first-row flag and counter so the counting pass starts with a fresh
                ' baseline.
                FirstMonth = 0
                ColdWaveCounterFlag = 0

                '---- Read the heading line again to start through the file ----
                IRow = InCWData.ReadLine
                ' As in the first pass, this line is read and not parsed.
                Number_RowsI_Max += 1
            Case Else
                '---- Write the critical temperature depression since it is already calculated ----
                CriticalTemp = ColdWaves_TempChange
                ' A specific value is written exactly as entered, without rounding.
                PrintLine(1, "Critical Temperature Depression = " & CStr(CriticalTemp))
                PrintLine(1, "")
        End Select

        Try
            '---- Decide which format to print ----
            If ColdWaves_ComputeMonth = 1 Then
                '---- Write the file header if only computing number of cold waves by month ----
                Select Case ColdWaves_ErrorBars
                    ' The Flags column holds the count of -99 days, or twice that count when error
                    ' bars are input.
                    Case 0
                        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "ColdWvs" & vbTab & "Flags")
                    Case 1
                        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "ColdWvs" & vbTab & "LowErr" & vbTab & "HighErr" & vbTab & "Flags")
                End Select

                Do While InCWData.Peek <> -1
                    IRow = InCWData.ReadLine
                    Temp_Array = IRow.Split(vbTab)
                    If FirstMonth = 1 Then
                        ' Any change in the month column closes the current month, even across a
                        ' gap in the data. Only the chosen month is written.
                        If MonthAnalyze <> CDbl(Temp_Array(1)) Then
                            If ColdWaves_Month = MonthAnalyze Then
                                Select Case ColdWaves_ErrorBars
                                    Case 0
                                        PrintLine(1, "" & YearAnalyze & vbTab & MonthAnalyze & vbTab & ColdWaveCounterFlag & vbTab & (BadLinesCounter))
                                    Case 1
                                        PrintLine(1, "" & YearAnalyze & vbTab & MonthAnalyze & vbTab & ColdWaveCounterFlag & vbTab & ErrorLowCounter & vbTab & ErrorHighCounter & vbTab & (BadLinesCounter))
                                End Select
                            End If
                            ' The first row of each month becomes the new baseline. A drop from
                            ' the last day of one month to the first day of the next is never
                            ' tested in this mode.
                            YearAnalyze = CInt(Temp_Array(0))
                            MonthAnalyze = CInt(Temp_Array(1))
                            DayAnalyze = CInt(Temp_Array(2))
                            ColdWaveCounterFlag = 0
                            ErrorLowCounter = 0
                            ErrorHighCounter = 0
                            BadLinesCounter = 0
                            TwentyOneZ = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                            If ColdWaves_ErrorBars = 1 Then
                                TwentyOneZError = CDbl(Temp_Array(ColdWaves_ErrorColumn - 1))
                                TwentyOneZLow = TwentyOneZ - TwentyOneZError
                                TwentyOneZHigh = TwentyOneZ + TwentyOneZError
                            End If
                            ' Assignment rather than increment, because the counters were just
                            ' reset for the new month.
                            If TwentyOneZ = -99 Then
                                Select Case ColdWaves_ErrorBars
                                    Case 0
                                        BadLinesCounter = 1
                                    Case 1
                                        BadLinesCounter = 2
                                End Select
                            End If
                        Else
                            DayAnalyze = CInt(Temp_Array(2))
                            TempAnalyze = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                            If ColdWaves_ErrorBars = 1 Then
                                TempVar = CDbl(Temp_Array(ColdWaves_ErrorColumn - 1))
                                ' Lower bound (temperature - error) and upper bound (temperature +
                                ' error) of today's value.
                                ErrorHighAnalyze = TempAnalyze - TempVar
                                ErrorLowAnalyze = TempAnalyze + TempVar
                            End If
                            If TempAnalyze = -99 Then
                                Select Case ColdWaves_ErrorBars
                                    Case 0
                                        BadLinesCounter += 1
                                    Case 1
                                        BadLinesCounter += 2
                                End Select
                            End If
                            If TwentyOneZ <> -99 And TempAnalyze <> -99 Then
                                Test = TwentyOneZ - TempAnalyze
                            Else
                                Test = 0
                            End If
                            If Test > 0 Then
                                ' A drop equal to CriticalTemp is not counted.
                                If Test > CriticalTemp Then
                                    ColdWaveCounterFlag += 1
                                End If
                            End If
                            If ColdWaves_ErrorBars = 1 Then
                                ' Example: yesterday 10 ± 1 and today 4 ± 2. The main drop is 6.
                                ' LowErr compares the lower bounds: (10 - 1) - (4 - 2) = 7.
                                ' HighErr compares the upper bounds: (10 + 1) - (4 + 2) = 5.
                                If TwentyOneZ <> -99 And TempAnalyze <> -99 And TwentyOneZError <> -99 And TempVar <> -99 Then
                                    Test = TwentyOneZLow - ErrorHighAnalyze
                                Else
                                    Test = 0
                                End If
                                If Test > 0 Then
                                    If Test > CriticalTemp Then
                                        ErrorLowCounter += 1
                                    End If
                                End If
                                If TwentyOneZ <> -99 And TempAnalyze <> -99 And TwentyOneZError <> -99 And TempVar <> -99 Then
                                    Test = TwentyOneZHigh - ErrorLowAnalyze
                                Else
                                    Test = 0
                                End If
                                If Test > 0 Then
                                    If Test > CriticalTemp Then
                                        ErrorHighCounter += 1
                                    End If
                                End If
                            End If

                            '---- Set tomorrow's value as today's ----
                            TwentyOneZ = TempAnalyze
                            ' The bounds carry forward as the next day's baseline, just as
                            ' TwentyOneZ does.
                            If ColdWaves_ErrorBars = 1 Then
                                TwentyOneZLow = ErrorHighAnalyze
                                TwentyOneZHigh = ErrorLowAnalyze
                                TwentyOneZError = TempVar
                            End If
                        End If
                    End If
                    ' Runs only for the first data row of this pass. It sets the month being
                    ' tracked and its baseline.
                    If FirstMonth = 0 Then
                        YearAnalyze = CInt(Temp_Array(0))
                        MonthAnalyze = CInt(Temp_Array(1))
                        DayAnalyze = CInt(Temp_Array(2))
                        TwentyOneZ = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                        If ColdWaves_ErrorBars = 1 Then
                            TwentyOneZError = CDbl(Temp_Array(ColdWaves_ErrorColumn - 1))
                            TwentyOneZLow = TwentyOneZ - TwentyOneZError
                            TwentyOneZHigh = TwentyOneZ + TwentyOneZError
                        End If
                        If TwentyOneZ = -99 Then
                            Select Case ColdWaves_ErrorBars
                                Case 0
                                    BadLinesCounter += 1
                                Case 1
                                    BadLinesCounter += 2
                            End Select
                        End If
                        FirstMonth = 1
                    End If

                    '---- Record the number of rows read ----
                    Number_RowsI_Max += 1

                    '---- Report the current progress to the background worker ----
                    Progress_Percentage = CInt((Number_RowsI_Max / Number_RowsI) * 100)
                    BackgroundRun.ReportProgress(Progress_Percentage)
                Loop

                '---- Get the last Cold Wave ----
                If ColdWaves_Month = MonthAnalyze Then
                    Select Case ColdWaves_ErrorBars
                        Case 0
                            PrintLine(1, "" & YearAnalyze & vbTab & MonthAnalyze & vbTab & ColdWaveCounterFlag & vbTab & (BadLinesCounter))
                        Case 1
                            PrintLine(1, "" & YearAnalyze & vbTab & MonthAnalyze & vbTab & ColdWaveCounterFlag & vbTab & ErrorLowCounter & vbTab & ErrorHighCounter & vbTab & (BadLinesCounter))
                    End Select
                End If

            End If
            ' Range mode writes one row per season, from StartMonth through EndMonth. Within a
            ' season, drops are tested across month boundaries.
            If ColdWaves_ComputeRange = 1 Then
                '---- Write the file header if computing number of cold waves by range ----
                Select Case ColdWaves_ErrorBars
                    Case 0
                        PrintLine(1, "Year" & vbTab & "ColdWvs" & vbTab & "Flags")
                    Case 1
                        PrintLine(1, "Year" & vbTab & "ColdWvs" & vbTab & "LowErr" & vbTab & "HighErr" & vbTab & "Flags")
                End Select
                Do While InCWData.Peek <> -1
                    IRow = InCWData.ReadLine
                    Temp_Array = IRow.Split(vbTab)
                    ' The date is reread from every row, so at output time YearAnalyze is the year
                    ' of the row that ended the season.
                    YearAnalyze = CInt(Temp_Array(0))
                    MonthAnalyze = CInt(Temp_Array(1))
                    DayAnalyze = CInt(Temp_Array(2))
                    ' If the data begin partway through a season, the days of the months between
                    ' StartMonth and the first row's month are added to Flags as days not in the
                    ' file.
                    If FirstMonth = 0 Then
                        InMonth = 0
                        MonthTest = ColdWaves_EndMonth - ColdWaves_StartMonth
                        Select Case MonthTest
                            Case Is > 0
                                If MonthAnalyze > ColdWaves_StartMonth And MonthAnalyze <= ColdWaves_EndMonth Then
                                    MonthComplete = 1
                                End If
                            Case Is < 0
                                If MonthAnalyze > ColdWaves_StartMonth And MonthAnalyze <= 12 Then
                                    MonthComplete = 1
                                End If
                                If MonthAnalyze >= 1 And MonthAnalyze <= ColdWaves_EndMonth Then
                                    MonthComplete = 1
                                    ' A wrapped season is labelled by the year it started, so a
                                    ' first row in January to EndMonth belongs to the season of
                                    ' the previous year.
                                    YearAnalyze = YearAnalyze - 1
                                End If
                        End Select
                        If MonthComplete = 1 Then
                            ' Example: start 11, end 3, first row in February 1990. November 30 +
                            ' December 31 + January 31 = 92 days. February is checked for a leap
                            ' year using the year reached at that point.
                            MonthTest = ColdWaves_StartMonth
                            Do While MonthTest <> MonthAnalyze
                                If MonthTest = 1 Or MonthTest = 3 Or MonthTest = 5 Or MonthTest = 7 Or MonthTest = 8 Or MonthTest = 10 Or MonthTest = 12 Then
                                    BadLinesCounter = BadLinesCounter + 31
                                End If
                                If MonthTest = 4 Or MonthTest = 6 Or MonthTest = 9 Or MonthTest = 11 Then
                                    BadLinesCounter = BadLinesCounter + 30
                                End If
                                If MonthTest = 2 Then
                                    If Date.IsLeapYear(YearAnalyze) = True Then
                                        BadLinesCounter = BadLinesCounter + 29
                                    Else
                                        BadLinesCounter = BadLinesCounter + 28
                                    End If
                                End If
                                If MonthTest = 12 Then
                                    MonthTest = 1
                                    YearAnalyze += 1
                                Else
                                    MonthTest += 1
                                End If
                            Loop
                            ' Every missing day is flagged twice when error bars are input,
                            ' matching the += 2 for -99 days.
                            If ColdWaves_ErrorBars = 1 Then
                                BadLinesCounter = BadLinesCounter * 2
                            End If
                        End If
                        FirstMonth = 1
                    End If

                    '---- Test the next month ----
                    If ColdWaves_EndMonth = 12 Then
                        ' A season ends on the first row in the month after EndMonth, provided the
                        ' previous row was not in StartMonth. MonthRecord supplies that guard when
                        ' the month after EndMonth is StartMonth itself, for example start 3 and
                        ' end 2.
                        MonthTest = 1
                    Else
                        MonthTest = ColdWaves_EndMonth + 1
                    End If

                    '---- Check if the test condition is met ----
                    If MonthAnalyze = MonthTest And MonthComplete = 1 And MonthRecord = 0 Then
                        MonthComplete = 0
                        ' The closing row is in January of the next year, so the label is moved
                        ' back to the year of December. The printed year is always the year
                        ' holding EndMonth.
                        If ColdWaves_EndMonth = 12 Then
                            YearAnalyze = YearAnalyze - 1
                        End If
                        Select Case ColdWaves_ErrorBars
                            Case 0
                                PrintLine(1, "" & YearAnalyze & vbTab & ColdWaveCounterFlag & vbTab & BadLinesCounter)
                            Case 1
                                PrintLine(1, "" & YearAnalyze & vbTab & ColdWaveCounterFlag & vbTab & ErrorLowCounter & vbTab & ErrorHighCounter & vbTab & BadLinesCounter)
                        End Select
                        ' Counters are reset here, and the baseline is set again when the next
                        ' StartMonth row arrives (InMonth is 0).
                        YearAnalyze = CInt(Temp_Array(0))
                        MonthAnalyze = CInt(Temp_Array(1))
                        DayAnalyze = CInt(Temp_Array(2))
                        InMonth = 0
                        ColdWaveCounterFlag = 0
                        ErrorLowCounter = 0
                        ErrorHighCounter = 0
                        BadLinesCounter = 0
                        TwentyOneZ = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                        If ColdWaves_ErrorBars = 1 Then
                            TwentyOneZError = CDbl(Temp_Array(ColdWaves_ErrorColumn - 1))
                            TwentyOneZLow = TwentyOneZ - TwentyOneZError
                            TwentyOneZHigh = TwentyOneZ + TwentyOneZError
                        End If
                        If TwentyOneZ = -99 Then
                            Select Case ColdWaves_ErrorBars
                                Case 0
                                    BadLinesCounter = 1
                                Case 1
                                    BadLinesCounter = 2
                            End Select
                        End If
                    End If
                    ' MonthRecord reflects this row at the season-end test on the next row.
                    If MonthAnalyze = ColdWaves_StartMonth Then
                        MonthComplete = 1
                        MonthRecord = 1
                    Else
                        MonthRecord = 0
                    End If

                    '---- Set tomorrow's value as today's ----
                    If MonthComplete = 1 Then
                        ' The first row of a season only sets the baseline. Every later row in the
                        ' season is tested against the previous day.
                        Select Case InMonth
                            Case 0
                                TwentyOneZ = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                                If ColdWaves_ErrorBars = 1 Then
                                    TwentyOneZError = CDbl(Temp_Array(ColdWaves_ErrorColumn - 1))
                                    TwentyOneZLow = TwentyOneZ - TwentyOneZError
                                    TwentyOneZHigh = TwentyOneZ + TwentyOneZError
                                End If
                                If TwentyOneZ = -99 Then
                                    Select Case ColdWaves_ErrorBars
                                        Case 0
                                            BadLinesCounter = 1
                                        Case 1
                                            BadLinesCounter = 2
                                    End Select
                                End If
                                InMonth = 1
                            Case 1
                                TempAnalyze = CDbl(Temp_Array(ColdWaves_TempColumn - 1))
                                If ColdWaves_ErrorBars = 1 Then
                                    TempVar = CDbl(Temp_Array(ColdWaves_ErrorColumn - 1))
                                    ErrorHighAnalyze = TempAnalyze - TempVar
                                    ErrorLowAnalyze = TempAnalyze + TempVar
                                End If
                                If TempAnalyze = -99 Then
                                    Select Case ColdWaves_ErrorBars
                                        Case 0
                                            BadLinesCounter += 1
                                        Case 1
                                            BadLinesCounter += 2
                                    End Select
                                End If
                                If TwentyOneZ <> -99 And TempAnalyze <> -99 Then
                                    Test = TwentyOneZ - TempAnalyze
                                Else
                                    Test = 0
                                End If
                                If Test > 0 Then
                                    If Test > CriticalTemp Then
                                        ColdWaveCounterFlag += 1
                                    End If
                                End If
                                If ColdWaves_ErrorBars = 1 Then
                                    If TwentyOneZ <> -99 And TempAnalyze <> -99 And TwentyOneZError <> -99 And TempVar <> -99 Then
                                        Test = TwentyOneZLow - ErrorHighAnalyze
                                    Else
                                        Test = 0
                                    End If
                                    If Test > 0 Then
                                        If Test > CriticalTemp Then
                                            ErrorLowCounter += 1
                                        End If
                                    End If
                                    If TwentyOneZ <> -99 And TempAnalyze <> -99 And TwentyOneZError <> -99 And TempVar <> -99 Then
                                        Test = TwentyOneZHigh - ErrorLowAnalyze
                                    Else
                                        Test = 0
                                    End If
                                    If Test > 0 Then
                                        If Test > CriticalTemp Then
                                            ErrorHighCounter += 1
                                        End If
                                    End If
                                End If
                                ' The baseline carries over even when today is -99, so tomorrow's
                                ' drop is also skipped.
                                TwentyOneZ = TempAnalyze
                                If ColdWaves_ErrorBars = 1 Then
                                    TwentyOneZLow = ErrorHighAnalyze
                                    TwentyOneZHigh = ErrorLowAnalyze
                                    TwentyOneZError = TempVar
                                End If
                        End Select
                    End If

                    '---- Record the number of rows read ----
                    Number_RowsI_Max += 1

                    '---- Report the current progress to the background worker ----
                    Progress_Percentage = CInt((Number_RowsI_Max / Number_RowsI) * 100)
                    BackgroundRun.ReportProgress(Progress_Percentage)
                Loop

                ' The data ended inside a season. Whole months after the last row's month through
                ' EndMonth are added to Flags, and the partial season is written.
                If MonthComplete = 1 Then
                    ' Example: end 3 and last row in January 1991. February adds 28 (1991 is not a
                    ' leap year) and March adds 31, so Flags grows by 59. The amounts are doubled
                    ' with error bars.
                    If MonthAnalyze <> ColdWaves_EndMonth Then
                        If MonthAnalyze = 12 Then
                            MonthTest = 1
                        Else
                            MonthTest = MonthAnalyze + 1
                        End If
                        Do
                            ' Passing into January moves to the next year before any February
                            ' leap-year check.
                            If MonthTest = 1 Then
                                YearAnalyze = YearAnalyze + 1
                                If ColdWaves_ErrorBars = 1 Then
                                    BadLinesCounter = BadLinesCounter + 62
                                Else
                                    BadLinesCounter = BadLinesCounter + 31
                                End If
                            End If
                            If MonthTest = 3 Or MonthTest = 5 Or MonthTest = 7 Or MonthTest = 8 Or MonthTest = 10 Or MonthTest = 12 Then
                                If ColdWaves_ErrorBars = 1 Then
                                    BadLinesCounter = BadLinesCounter + 62
                                Else
                                    BadLinesCounter = BadLinesCounter + 31
                                End If
                            End If
                            If MonthTest = 4 Or MonthTest = 6 Or MonthTest = 9 Or MonthTest = 11 Then
                                If ColdWaves_ErrorBars = 1 Then
                                    BadLinesCounter = BadLinesCounter + 60
                                Else
                                    BadLinesCounter = BadLinesCounter + 30
                                End If
                            End If
                            If MonthTest = 2 Then
                                If Date.IsLeapYear(YearAnalyze) = True Then
                                    If ColdWaves_ErrorBars = 1 Then
                                        BadLinesCounter = BadLinesCounter + 58
                                    Else
                                        BadLinesCounter = BadLinesCounter + 29
                                    End If
                                Else
                                    If ColdWaves_ErrorBars = 1 Then
                                        BadLinesCounter = BadLinesCounter + 56
                                    Else
                                        BadLinesCounter = BadLinesCounter + 28
                                    End If
                                End If
                            End If
                            If MonthTest = ColdWaves_EndMonth Then
                                Exit Do
                            End If
                            If MonthTest = 12 Then
                                MonthTest = 1
                            Else
                                MonthTest = MonthTest + 1
                            End If
                        Loop
                    End If
                    Select Case ColdWaves_ErrorBars
                        Case 0
                            PrintLine(1, "" & YearAnalyze & vbTab & ColdWaveCounterFlag & vbTab & BadLinesCounter)
                        Case 1
                            PrintLine(1, "" & YearAnalyze & vbTab & ColdWaveCounterFlag & vbTab & ErrorLowCounter & vbTab & ErrorHighCounter & vbTab & BadLinesCounter)
                    End Select
                End If

            End If
        Catch ex As Exception
            '---- DEBUG Check ----
            MsgBox("Error reading the input file at or near the following Year/Month/Day:  " & YearAnalyze & "/" & MonthAnalyze & "/" & DayAnalyze & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cold Wave Analysis")
            InCWData.Close()

            '---- Close the output file ----
            FileClose(1)

            '---- Define Exception Check ----
            ColdWaves_Exception = 1

            '---- Exit The Module ----
            Exit Sub
        End Try
        ' Both files are closed only on these paths. The catch blocks close them on their own
        ' before exiting.
        InCWData.Close()

        '---- Close the output file ----
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the progress bar can be set here.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        '---- Update the percent progress ----
        ProgressBar.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' ColdWaves_Exception is set by the catch blocks in DoWork, or here when DoWork throws.
        If e.Error IsNot Nothing Then ColdWaves_Exception = 1
        Select Case ColdWaves_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        Run.Enabled = True
        ProgressBar.Value = 0
    End Sub

    Private Sub ColdWaves_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ColdWavesDisp = 0
    End Sub
#End Region
End Class
