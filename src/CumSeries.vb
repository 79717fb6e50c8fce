''' <summary>
''' Form for the cumulated series analysis. Entries are converted into fields as they are typed, and
''' Run_Click validates them and copies the radio-button choices. The work runs on BackgroundRun,
''' which reports progress back to this form while the report is written.
''' </summary>
Public Class CumSeries
    'Program variable that stores input values
    Dim CumSeries_Input As String 'For input dataset to be analyzed
    Dim CumSeries_RowStart As Integer 'For the row that the data begins at in the input dataset
    Dim CumSeries_Station1 As Integer 'For Station 1 column
    Dim CumSeries_Station2 As Integer 'For Station 2 column
    Dim CumSeries_SegmentPoints As Integer 'For Initial Number of Points per Segment
    Dim CumSeries_Tolerance As Double 'For proescribed limit to flag points for threshold breakpoints
    Dim CumSeries_BreakpointYear As Integer 'For year for the suspected breakpoint (analysis of genesis of suspected breakpoint)
    Dim CumSeries_BreakpointMonth As Integer 'For month for the suspected breakpoint (analysis of genesis of suspected breakpoint)
    Dim CumSeries_Exception As Integer 'For exceptions and their types

    ''' <summary>
    ''' The designer leaves HelpNamespace empty; it is set here so F1 opens the topic keyword
    ''' assigned to this form.
    ''' </summary>
    Private Sub CumSeries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Creates Help file link for this form specifying the file and the location within the file
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub Select_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_Button.Click
        'Set Error Message to Null
        EntryError.SetError(FileLocation, "")
        Dim InputFileBrowse As New OpenFileDialog 'Creates a variable that inherits the methods and proporties of an openfiledialog window ("locate and select a file") 

        'Directs user to file location
        InputFileBrowse.Title = "Select Input Data File" 'Text to display at top of window
        InputFileBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*" 'Only files with file types listed will be displayed
        'If a file has been opened previously, set the directory to the location of that file
        If Not FileLocation.Text = "" Then
            ' Starts the dialog in the folder of the last chosen input file. The check on the text
            ' box keeps GetDirectoryName from being called before any file was chosen.
            InputFileBrowse.InitialDirectory = System.IO.Path.GetDirectoryName(CumSeries_Input)
        End If

        'Directs program to file
        If InputFileBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            CumSeries_Input = InputFileBrowse.FileName 'Location of the file that is being selected to open
            FileLocation.Text = CumSeries_Input
            ' Moves the caret to the end so a long path shows its file name rather than its start.
            FileLocation.SelectionStart = FileLocation.Text.Length 'Makes sure the end of the file name that is entered is the part of the text that is displayed
        End If
    End Sub


    Private Sub DataRowStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        'Set Error Message to Null
        EntryError.SetError(DataRowStart, "")

        If Not DataRowStart.Text = "" Then
            'Numerical values are the only characters permitted in the Data Start Row text box
            Try
                ' Assigning text to an Integer field converts it and throws on non-numeric text.
                ' On failure the field keeps the last value that converted, and only the error
                ' icon shows the problem.
                CumSeries_RowStart = DataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub Station1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Station1Entry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(Station1Entry, "")

        If Not Station1Entry.Text = "" Then
            'Numerical values are the only characters permitted in the station 1 text box
            Try
                CumSeries_Station1 = Station1Entry.Text
            Catch ex As Exception
                EntryError.SetError(Station1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub Station2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Station2Entry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(Station2Entry, "")

        If Not Station2Entry.Text = "" Then
            'Numerical values are the only characters permitted in the station 2 text box
            Try
                CumSeries_Station2 = Station2Entry.Text
            Catch ex As Exception
                EntryError.SetError(Station2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub StartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(StartYearEntry, "")

        If Not StartYearEntry.Text = "" Then
            'Numerical values are the only characters permitted in the Start Year text box
            Try
                CumSeries_StartYear = StartYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub StartMonthEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartMonthEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(StartMonthEntry, "")

        If Not StartMonthEntry.Text = "" Then
            'Numerical values are the only characters permitted in the Start Month text box
            Try
                ' A month outside 1 to 12 still converts and is stored; the range check only sets
                ' the error icon.
                CumSeries_StartMonth = StartMonthEntry.Text
                'Create exception for invalid month entry (less than 1 or more than 12)
                If CumSeries_StartMonth > 12 Or CumSeries_StartMonth < 1 Then
                    EntryError.SetError(StartMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub EndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(EndYearEntry, "")

        If Not EndYearEntry.Text = "" Then
            'Numerical values are the only characters permitted in the End Year text box
            Try
                CumSeries_EndYear = EndYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub EndMonthEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndMonthEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(EndMonthEntry, "")

        If Not EndMonthEntry.Text = "" Then
            'Numerical values are the only value permitted in the End Month text box
            Try
                CumSeries_EndMonth = EndMonthEntry.Text
                'Create exceptions for invalid month entry (less than 1 or more than 12)
                If CumSeries_EndMonth > 12 Or CumSeries_EndMonth < 1 Then
                    EntryError.SetError(EndMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub InputFormat1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputFormat1.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking. InputFormat2 is the only other
        ' button in this group, so False here means year-only format. The breakpoint month box is
        ' only touched while AnalyzeBreakpoint is checked; otherwise that button's handler keeps
        ' it disabled.
        Select Case InputFormat1.Checked 'Only one of the input format radio buttons can be checked at any one time
            Case True 'When the input format with year/month is checked
                'Month entries for analysis and breakpoint analysis are enabled
                StartMonthEntry_Label.Enabled = True
                StartMonthEntry.Enabled = True
                EndMonthEntry_Label.Enabled = True
                EndMonthEntry.Enabled = True
                If AnalyzeBreakpoint.Checked Then
                    BreakpointMonthEntry_Label.Enabled = True
                    BreakpointMonthEntry.Enabled = True
                End If

            Case False 'When the input format with year only is checked
                'Month entries for analysis and breakpoint analysis are disabled
                StartMonthEntry_Label.Enabled = False
                StartMonthEntry.Enabled = False
                EndMonthEntry_Label.Enabled = False
                EndMonthEntry.Enabled = False
                If AnalyzeBreakpoint.Checked Then
                    BreakpointMonthEntry_Label.Enabled = False
                    BreakpointMonthEntry.Enabled = False
                End If
        End Select
    End Sub

    Private Sub DetectBreakpoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetectBreakpoint.CheckedChanged
        Select Case DetectBreakpoint.Checked 'Only one of the breakpoint analysis radio buttons can be checked at any one time
            Case True 'When the detect breakpoint analysis is checked
                'Parameters for analysis and segmented breakpoint analysis are enabled
                SegmentPointsEntry_Label.Enabled = True
                SegmentPointsEntry.Enabled = True
                ToleranceLevelEntry_Label.Enabled = True
                ToleranceLevelEntry.Enabled = True

            Case False 'When the detect breakpoint analysis is not checked
                'Parameters for analysis and segmented breakpoint analysis are disabled
                SegmentPointsEntry_Label.Enabled = False
                SegmentPointsEntry.Enabled = False
                ToleranceLevelEntry_Label.Enabled = False
                ToleranceLevelEntry.Enabled = False
        End Select
    End Sub


    Private Sub SegmentPointsEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SegmentPointsEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(SegmentPointsEntry, "")

        If Not SegmentPointsEntry.Text = "" Then
            'Numerical values are the only characters permitted in the Initial Number of Points to Analyze per Segment text box
            Try
                CumSeries_SegmentPoints = SegmentPointsEntry.Text
            Catch ex As Exception
                EntryError.SetError(SegmentPointsEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub ToleranceLevelEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToleranceLevelEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(ToleranceLevelEntry, "")

        If Not ToleranceLevelEntry.Text = "" Then
            'Numerical values are the only characters permitted in the Tolerance Level Entry text box
            Try
                CumSeries_Tolerance = ToleranceLevelEntry.Text
            Catch ex As Exception
                EntryError.SetError(ToleranceLevelEntry, "Numerical values are the only valid characters.")
            End Try

            'Absolute value
            If CumSeries_Tolerance < 0 Then
                ' The tolerance is compared with an absolute distance, so a negative entry is made
                ' positive: -2 becomes 2. This also runs after a failed conversion, on the
                ' previous value.
                CumSeries_Tolerance = CumSeries_Tolerance * -1
            End If
        End If
    End Sub


    Private Sub AnalyzeBreakpoint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnalyzeBreakpoint.CheckedChanged
        Select Case AnalyzeBreakpoint.Checked 'Only one of the breakpoint analysis radio buttons can be checked at any one time
            Case True 'When the analyze breakpoint option is checked
                'Suspected breakpoint date text boxes are enabled
                SuspectedBreakpoint_Label.Enabled = True
                BreakpointYearEntry_Label.Enabled = True
                BreakpointYearEntry.Enabled = True
                ' The breakpoint month is enabled only for year/month input, matching the rule in
                ' InputFormat1_CheckedChanged.
                If InputFormat1.Checked Then
                    BreakpointMonthEntry_Label.Enabled = True
                    BreakpointMonthEntry.Enabled = True
                End If

            Case False 'When the analyze breakpoint option is not checked
                'Suspected breakpoint date text boxes are disabled
                SuspectedBreakpoint_Label.Enabled = False
                BreakpointYearEntry_Label.Enabled = False
                BreakpointYearEntry.Enabled = False
                BreakpointMonthEntry_Label.Enabled = False
                BreakpointMonthEntry.Enabled = False
        End Select
    End Sub


    Private Sub BreakpointYearEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreakpointYearEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(BreakpointYearEntry, "")

        If Not BreakpointYearEntry.Text = "" Then
            'Numerical values are the only characters permitted in the Suspected Breakpoint Year text box
            Try
                CumSeries_BreakpointYear = BreakpointYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(BreakpointYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub BreakpointMonthEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreakpointMonthEntry.TextChanged
        'Set Error Message to Null
        EntryError.SetError(BreakpointMonthEntry, "")

        If Not BreakpointMonthEntry.Text = "" Then
            'Numerical values are the only characters permitted in the Suspected Breakpoint Month text box
            Try
                CumSeries_BreakpointMonth = BreakpointMonthEntry.Text
            Catch ex As Exception
                EntryError.SetError(BreakpointMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub


    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        'Set Error Message to Null
        EntryError.SetError(OutputFileLocation, "")

        Dim OutputFileBrowse As New SaveFileDialog 'Creates a variable to save a file

        OutputFileBrowse.Title = "Select Location and Enter Name for Output File"
        OutputFileBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        'If a file has been opened previously, set the directory to the location of the folder containing that file
        If Not OutputFileLocation.Text = "" Then OutputFileBrowse.InitialDirectory = System.IO.Path.GetDirectoryName(CumSeries_Output)
        If OutputFileBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            CumSeries_Output = OutputFileBrowse.FileName  'Opens the location of the file that is being selected to save
            OutputFileLocation.Text = CumSeries_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub


    ''' <summary>
    ''' This text becomes the first line of the output file.
    ''' </summary>
    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        'Set Error Message to Null
        EntryError.SetError(HeaderInfo, "")

        'Adds header information in the file input by the user
        CumSeries_Header = HeaderInfo.Text
    End Sub


    ''' <summary>
    ''' Checks run in screen order and stop at the first problem, marking that box. Most checks only
    ''' test for empty text; the numbers themselves come from the fields the TextChanged handlers
    ''' last converted.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        'Error checking for all variables
        If CumSeries_Input = "" Then 'Displays error message if the user has not entered any input data
            EntryError.SetError(FileLocation, "Input dataset missing.")
            Exit Sub
        End If
        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input information missing.")
            Exit Sub
        End If
        If StartYearEntry.Text = "" Then
            EntryError.SetError(StartYearEntry, "Required analysis information missing.")
            Exit Sub
        End If
        If InputFormat1.Checked Then
            If StartMonthEntry.Text = "" Then
                EntryError.SetError(StartMonthEntry, "Required analysis information missing.")
                Exit Sub
            End If
        End If
        If EndYearEntry.Text = "" Then
            EntryError.SetError(EndYearEntry, "Required analysis information missing.")
            Exit Sub
        End If
        If InputFormat1.Checked Then
            If EndMonthEntry.Text = "" Then
                EntryError.SetError(EndMonthEntry, "Required analysis information missing.")
                Exit Sub
            End If
        End If
        If DetectBreakpoint.Checked Then
            If SegmentPointsEntry.Text = "" Then
                EntryError.SetError(SegmentPointsEntry, "Required analysis information missing.")
                Exit Sub
            End If
            ' Two points are the fewest that define a regression line.
            If CumSeries_SegmentPoints < 2 Then 'Displays error message if the sample size is less than two 
                EntryError.SetError(SegmentPointsEntry, "At least two points required per segment.")
                Exit Sub
            End If
            If ToleranceLevelEntry.Text = "" Then
                EntryError.SetError(ToleranceLevelEntry, "Required analysis information missing.")
                Exit Sub
            End If
        End If
        If AnalyzeBreakpoint.Checked Then
            If BreakpointYearEntry.Text = "" Then
                EntryError.SetError(BreakpointYearEntry, "Required analysis information missing.")
                Exit Sub
            End If
            If InputFormat1.Checked Then
                If BreakpointMonthEntry.Text = "" Then
                    EntryError.SetError(BreakpointMonthEntry, "Required analysis information missing.")
                    Exit Sub
                End If
            End If
        End If
        If CumSeries_Output = "" Then  'Displays error message if the user has not entered any output data
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If
        ' The two paths are compared as text, exactly as returned by the dialogs.
        If CumSeries_Output = CumSeries_Input Then 'Displays error message if the user has entered the input file as the output file (essentially overwriting the input file
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If HeaderInfo.Text = "" Then 'Displays error message if the user has not entered any header information
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If
        'Stops the run if an enabled number box holds text that did not convert
        For Each NumberBox As Control In New Control() {DataRowStart, Station1Entry, Station2Entry, StartYearEntry, StartMonthEntry, EndYearEntry, EndMonthEntry, SegmentPointsEntry, ToleranceLevelEntry, BreakpointYearEntry, BreakpointMonthEntry}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) = "Numerical values are the only valid characters." Then Exit Sub
        Next

        ' Run stays disabled until RunWorkerCompleted, because calling RunWorkerAsync while the
        ' worker is busy throws.
        Run.Enabled = False 'Disables run button
        Status_Label.Text = "Status:  Running..." 'Displays message in the status window.  Rest of text is at the top of Form. 

        'Resets exceptions
        CumSeries_Exception = 0
        'Resets output variables
        If InputFormat1.Checked Then
            ' The worker thread must not read controls, so the radio-button states are copied into
            ' codes here. Input format: 1 is year/month, 2 is year only. Analysis type: 1 is
            ' double mass, 2 is difference, 3 is proportion. Breakpoint type: 1 is detect, 2 is
            ' analyze a given date.
            CumSeries_InputFormat = 1
        End If
        If InputFormat2.Checked Then
            CumSeries_InputFormat = 2
        End If
        If DoubleMassAnalysis.Checked Then
            CumSeries_AnalysisType = 1
        End If
        If CumDifferenceSeries.Checked Then
            CumSeries_AnalysisType = 2
        End If
        If CumProportionSeries.Checked Then
            CumSeries_AnalysisType = 3
        End If
        If DetectBreakpoint.Checked Then
            CumSeries_BreakpointType = 1
        End If
        If AnalyzeBreakpoint.Checked Then
            CumSeries_BreakpointType = 2
        End If


        'Starts DoWork subroutine in BackgroundRun
        BackgroundRun.RunWorkerAsync()
    End Sub


    ''' <summary>
    ''' Runs on a worker thread and reads only the fields set in Run_Click and the TextChanged
    ''' handlers, never the controls. Each handled failure shows a message box, closes both files
    ''' and sets CumSeries_Exception to 1 for RunWorkerCompleted. Output goes through file number 1,
    ''' so every exit path calls FileClose(1).
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'Variables needed for calculations and program flow
        Dim NumPoints, SegmentPointsCopy, NumBreakpointsFound As Integer 'To find the number of total potential breakpoints
        Dim BreakpointPoint(), SegmentPoints, NumSegmentPoints As Integer 'For basic flow control
        Dim SlopeMaxDiff, SlopeBreakpoint As Double 'For linear regression calculations
        Dim SegmentSlope(), BreakpointSlopeDiff As Double 'For linear regression calculations
        Dim SegmentInterceptBreakpoint As Double 'For linear regression calculations
        Dim SegmentRSS, SigEq, Yest As Double 'For linear regression calculations
        Dim SegmentStdError(), SlopeStdError As Double 'For linear regression calculations
        Dim GotData As Integer
        Dim Xi, Yi As Double 'Raw data points for each segment
        Dim DataCount, j As Integer 'Counters
        Dim Percent As Integer 'For progress of the run
        Dim SPN, SqrtSE As Double 'For regular segment t-test
        Dim Sn, StationNumber1(), StationNumber2(), CumStationNumber1(), CumStationNumber2(), Sx2, Sxy, Sy2, SxyMaxDiff, SxyMinDiff As Double
        Dim OutputLine() As String 'For writing data
        Dim NormalDist As New MathNet.Numerics.Distributions.NormalDistribution  'Declaration for Normal Distribution function
        Dim P As Double 'For probability from normal distribution
        Dim InputRecord, OutNum As Integer 'For basic progam control and flow
        Dim DecDate() As Integer
        Dim InputFile As System.IO.StreamReader 'for input file
        Dim NumStart, NumEnd, IPNum As Integer 'For the year and month of each row, and whether the start date was found
        Dim InputString As String 'for reading a whole line from the input dataset
        Dim Counter, RowNum As Integer 'counters
        Dim TabNum() As Integer
        Dim SDNum As Integer 'Set if the breakpoint is found at the second to last point of the dataset
        Dim BreakpointNum() As Integer 'Counter for determing suspected breakpoint
        Dim BreakpointLoc As Integer 'Location of breakpoint
        Dim ToleranceLimit As Double = CumSeries_Tolerance 'Tolerance as it stands when the run starts
        Dim InitialSegmentPoints As Integer = CumSeries_SegmentPoints 'Initial segment length as it stands when the run starts

        'Initializing variables
        IPNum = 0
        InputRecord = 0
        OutNum = 0
        j = 0
        SDNum = 0

        'Writes header to output file
        FileOpen(1, CumSeries_Output, OpenMode.Output)
        ' File number 1 was opened in output mode just above, which replaces any existing file.
        ' The header is written before the input is checked, so a failed run still leaves a file
        ' holding at least this line.
        PrintLine(1, CumSeries_Header)

        'Gets ready for reading the input file
        ReDim StationNumber1(0)
        ReDim CumStationNumber1(0)
        ReDim StationNumber2(0)
        ReDim CumStationNumber2(0)
        ReDim DecDate(0)
        ReDim TabNum(0)
        ReDim BreakpointNum(0)
        ' The input stays open until one of the exit paths closes it together with file 1.
        Try
        InputFile = New System.IO.StreamReader(CumSeries_Input)

        'Gets to the row that the data starts in the dataset
        If CumSeries_RowStart = 1 Then
        Else
            For RowNum = 0 To CumSeries_RowStart - 2
                InputString = InputFile.ReadLine
            Next
        End If

        'Stores station headers for output file and graphing
        InputString = InputFile.ReadLine
        ' Station column numbers are 1-based over the whole tab-split line, so the year and month
        ' columns count too. In year/month format, stations in the third and fourth columns are
        ' entered as 3 and 4. A column past the end of the header row raises the error handled
        ' below.
        OutputLine = InputString.Split(vbTab)
            CumSeries_StationName1 = OutputLine(CumSeries_Station1 - 1)
            CumSeries_StationName2 = OutputLine(CumSeries_Station2 - 1)
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the row where the data start and the station columns are correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")

            'Close and save files
            If InputFile IsNot Nothing Then InputFile.Close()
            FileClose(1)

            'Set exceptions
            CumSeries_Exception = 1
            Exit Sub
        End Try

        'Finds number of total points possible in input file
        Select Case CumSeries_InputFormat
            Case 1 'When input format with year/month is selected
                ' Counts months from the start month to the end month inclusive. Start 2000/3 and
                ' end 2002/5: (2002 - 2000 - 1) * 12 = 12, plus 12 - 3 + 1 = 10, plus 5, gives 27.
                ' Within one year it reduces to end month - start month + 1. NumPoints only scales
                ' the progress bar.
                NumPoints = CumSeries_EndYear - CumSeries_StartYear - 1
                NumPoints = NumPoints * 12
                NumPoints = NumPoints + (12 - CumSeries_StartMonth + 1)
                NumPoints = NumPoints + CumSeries_EndMonth

            Case 2 'When input format with year only is selected
                NumPoints = CumSeries_EndYear - CumSeries_StartYear + 1

        End Select

        ' Adds one step for the final progress report after the output is written, so that step
        ' reaches 100 when the row count matches the estimate.
        NumPoints = NumPoints + 1

        'Reads the input file
        Try
            Do While InputFile.Peek <> -1
                InputString = InputFile.ReadLine

                'Splits the date (Year, Month, Julian Date) and data points for each station
                OutputLine = InputString.Split(vbTab)
                ' Every row after the header is converted, including rows outside the date window.
                ' Any row whose first column, or in year/month format second column, is not
                ' numeric therefore stops the run through the handler below.
                NumStart = OutputLine(0)
                If CumSeries_InputFormat = 1 Then
                    NumEnd = OutputLine(1)
                End If

                'This is where the analysis starts/ends
                If NumStart = CumSeries_StartYear Then 'Checks for year for start of analysis
                    If CumSeries_InputFormat = 1 Then 'If the input format includes year/month, this executes
                        If NumEnd = CumSeries_StartMonth Then 'Checks for month for start of analysis
                            'Records that the start date has been encountered
                            GotData = 1
                            IPNum = 1
                        End If

                    Else 'If the input format includes year only, this executes
                        'Records that the start date has been encountered
                        GotData = 1
                        IPNum = 1
                    End If
                End If

                'Sets up scheme for continued time series
                If GotData = 1 Then
                    'Creates variables for x and y data from the dataset for each monitoring station
                    Xi = OutputLine(CumSeries_Station1 - 1)
                    ' A value of -99 in either station marks a missing value. Such rows are
                    ' skipped below but still advance the progress count.
                    Yi = OutputLine(CumSeries_Station2 - 1)

                    'Checks to see if data were collected for both monitoring stations
                    If Not Xi = -99 And Not Yi = -99 Then
                        'Adds new number of input records, and stores the current record of data
                        ReDim Preserve DecDate(InputRecord)
                        ReDim Preserve TabNum(InputRecord)
                        ReDim Preserve StationNumber1(InputRecord)
                        ReDim Preserve StationNumber2(InputRecord)
                        ReDim Preserve CumStationNumber1(InputRecord)
                        ReDim Preserve CumStationNumber2(InputRecord)
                        ' DecDate keeps the year and TabNum the month; TabNum stays 0 in year-only
                        ' format.
                        DecDate(InputRecord) = NumStart
                        If CumSeries_InputFormat = 1 Then
                            TabNum(InputRecord) = NumEnd
                        End If
                        StationNumber1(InputRecord) = Xi
                        StationNumber2(InputRecord) = Yi

                        'Cumulates the data to be analyzed
                        Select Case CumSeries_AnalysisType
                            ' Double mass: x and y are the running totals of the two stations.
                            ' Station 1 values of 10 and then 12 give x = 10, then 22.
                            Case 1 'When the analysis type is a double mass analysis, this case is used
                                If InputRecord = 0 Then
                                    CumStationNumber1(InputRecord) = Xi
                                    CumStationNumber2(InputRecord) = Yi
                                    ' In all three cases Sx2 and Sxy collect the plain totals of
                                    ' the raw station values. The detection branch uses them as
                                    ' sums for the means of the correlation coefficient before
                                    ' reusing them as segment sums.
                                    Sx2 = Xi
                                    Sxy = Yi
                                Else
                                    CumStationNumber1(InputRecord) = CumStationNumber1(InputRecord - 1) + Xi
                                    CumStationNumber2(InputRecord) = CumStationNumber2(InputRecord - 1) + Yi
                                    Sx2 = Sx2 + Xi
                                    Sxy = Sxy + Yi
                                End If

                            ' Difference series: x is the record number 1, 2, 3... and y is the
                            ' running total of X - Y. Pairs (10, 8) and (12, 13) give y = 2, then
                            ' 1.
                            Case 2 'When the analysis type is a difference series, this case is used
                                CumStationNumber1(InputRecord) = InputRecord + 1
                                If InputRecord = 0 Then
                                    CumStationNumber2(InputRecord) = Xi - Yi
                                    Sx2 = Xi
                                    Sxy = Yi
                                Else
                                    CumStationNumber2(InputRecord) = CumStationNumber2(InputRecord - 1) + (Xi - Yi)
                                    Sx2 = Sx2 + Xi
                                    Sxy = Sxy + Yi
                                End If

                            ' Proportion series: x is the record number and y is the running total
                            ' of X / Y. Pairs (10, 8) and (12, 12) give y = 1.25, then 2.25.
                            Case 3 'When the analysis type is a percentage/proportion series, this case is used
                                CumStationNumber1(InputRecord) = InputRecord + 1
                                If InputRecord = 0 Then
                                    ' This division is in Double, so a Y of zero yields Infinity
                                    ' or NaN rather than an exception.
                                    CumStationNumber2(InputRecord) = Xi / Yi
                                    Sx2 = Xi
                                    Sxy = Yi
                                Else
                                    CumStationNumber2(InputRecord) = CumStationNumber2(InputRecord - 1) + (Xi / Yi)
                                    Sx2 = Sx2 + Xi
                                    Sxy = Sxy + Yi
                                End If

                        End Select
                        InputRecord = InputRecord + 1
                    End If
                    'Status bar progress
                    DataCount = DataCount + 1
                    ' Every row inside the date window counts against the estimate in NumPoints,
                    ' including rows skipped for -99. The Double result is rounded on assignment
                    ' to the Integer.
                    Percent = Math.Min(Math.Max((DataCount / NumPoints) * 100, 0), 100)
                    BackgroundRun.ReportProgress(Percent)
                End If

                'This is where the analysis ends
                If NumStart = CumSeries_EndYear Then 'Checks for year for the end of the analysis
                    ' The end check comes after the row is collected, so the end date itself is
                    ' included. Later rows are still read and converted but not collected. A later
                    ' row equal to the start date turns collection back on.
                    If CumSeries_InputFormat = 1 Then  'If the input format includes year/month, this executes
                        If NumEnd = CumSeries_EndMonth Then 'Checks for month for the end of the analysis
                            GotData = 0  'Stops collecting data once the end date is reached
                        End If

                    Else 'If the input format includes year only, this executes
                        GotData = 0 'Stops collecting data once the end date is reached
                    End If
                End If
            Loop

        Catch ex As Exception
            'Provides error message for the user
            If NumStart = Nothing Then  'Checks to see if the user entered the row where the data starts correctly
                ' NumStart is still 0 only if no data row's first column has converted, so the
                ' failure is reported as a wrong start row. Otherwise the date shown is the last
                ' one converted, which is either the failing row or the row before it.
                MsgBox("Error reading the input data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")
            Else
                If CumSeries_InputFormat = 1 Then 'If the data include year and month, this message is displayed
                    MsgBox("Error reading the input data near the following Year/Month:  " & NumStart & "/" & NumEnd & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")
                Else 'If the data include only year, this message is displayed
                    MsgBox("Error reading the input data near the following Year:  " & NumStart & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")
                End If
            End If

            'Close and save files
            InputFile.Close()
            FileClose(1)

            'Set exceptions
            CumSeries_Exception = 1
            Exit Sub
        End Try

        'Provides error message for the user if the start date was never obtained
        If IPNum = 0 Then
            ' IPNum is set only when a row matches the start date, so this runs when the date
            ' window never opened and nothing was collected.
            If CumSeries_InputFormat = 1 Then 'If the start date includes year and month, this message is displayed
                MsgBox("Unable to find start year/month.  Recheck the start year/month.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")
            Else 'If the start date includes year only, this message is displayed
                MsgBox("Unable to find start year.  Recheck the start year.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")
            End If

            'Close and save files
            InputFile.Close()
            FileClose(1)

            'Set exceptions
            CumSeries_Exception = 1
            Exit Sub
        End If

        If CumSeries_BreakpointType = 1 Then 'For a screen for all possible breakpoints for the data
            'Finds the correlation coefficient for the whole dataset
            For OutNum = 0 To InputRecord - 1
                ' Pearson correlation of the raw station values, using Sx2 / InputRecord and Sxy /
                ' InputRecord as the means. It is written to the report as r rounded to three
                ' places.
                SxyMaxDiff = SxyMaxDiff + (StationNumber1(OutNum) - Sx2 / InputRecord) * (StationNumber2(OutNum) - Sxy / InputRecord)
                SxyMinDiff = SxyMinDiff + (StationNumber1(OutNum) - Sx2 / InputRecord) ^ 2
                SlopeMaxDiff = SlopeMaxDiff + (StationNumber2(OutNum) - Sxy / InputRecord) ^ 2
            Next
            SigEq = SxyMaxDiff / ((SxyMinDiff ^ 0.5) * (SlopeMaxDiff ^ 0.5))
            SigEq = Math.Round(SigEq, 3)

            'Possible Breakpoint Results File - Initial Setup and Headers 
            PrintLine(1, "")
            PrintLine(1, "r = " & SigEq)
            Select Case CumSeries_InputFormat
                Case 1 'For data input format with year/month
                    PrintLine(1, "Year" & vbTab & "Month" & vbTab & "X" & vbTab & "Y" & vbTab & "Flag")

                Case 2 'For data input format with year only
                    PrintLine(1, "Year" & vbTab & "X" & vbTab & "Y" & vbTab & "Flag")
            End Select

            'Algorithm to find breakpoints
            SegmentPointsCopy = 0
            ' SegmentPoints is a zero-based index. An initial length of 9 makes the first segment
            ' indices 0 to 8, so at least 9 collected records are needed.
            SegmentPoints = InitialSegmentPoints - 1

            'Determines if the user has selected an initial number of points per segment that data set is long enough for.
            If InputRecord - 1 < SegmentPoints Then
                MsgBox("There are not enough points available in the dataset to analyze a segment that is " & CumSeries_SegmentPoints & " points in length.  Please reduce the initial number of points to analyze per segment.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")

                'Close and save files
                InputFile.Close()
                FileClose(1)

                'Set exceptions
                CumSeries_Exception = 1
                Exit Sub
            End If

            'Continues checking until the Regular T-test is successful, or until the end of the dataset is reached
            Do
                'Resets all variables for SSPS calculations
                Sx2 = 0
                Sxy = 0
                Sy2 = 0
                SqrtSE = 0
                Sn = 0
                SxyMaxDiff = 0
                SxyMinDiff = 0
                ' Each pass fits a least-squares line to the cumulated points from index
                ' SegmentPointsCopy to SegmentPoints and tests the next point against it. A point
                ' farther than the tolerance from the line closes the segment at a breakpoint, and
                ' a new segment of the initial length starts right after it. Otherwise the segment
                ' grows by one point. NumSegmentPoints counts both ends, so indices 0 to 8 give 9.
                NumSegmentPoints = SegmentPoints - SegmentPointsCopy + 1

                'Calculates initial sums for calculations
                For OutNum = SegmentPointsCopy To SegmentPoints
                    ' In this loop Sx2 sums x, Sxy sums y, Sy2 sums x times y, SqrtSE sums x
                    ' squared and Sn sums y squared, with x and y taken from the cumulated arrays.
                    ' The lines after the loop turn these into slope, intercept, residual sum of
                    ' squares and the slope's standard error.
                    Sx2 = Sx2 + CumStationNumber1(OutNum)
                    Sxy = Sxy + CumStationNumber2(OutNum)
                    Sy2 = Sy2 + CumStationNumber1(OutNum) * CumStationNumber2(OutNum)
                    SqrtSE = SqrtSE + CumStationNumber1(OutNum) ^ 2
                    Sn = Sn + CumStationNumber2(OutNum) ^ 2
                Next

                'Calculates a constant used to determine slope and intercept
                SxyMaxDiff = Sy2 - Sx2 * Sxy / NumSegmentPoints

                'Calculates a constant used to determine slope
                SxyMinDiff = SqrtSE - Sx2 ^ 2 / NumSegmentPoints

                'Calculates slope for the regression line
                SlopeBreakpoint = SxyMaxDiff / SxyMinDiff

                'Calculates intercept for the regression line
                SegmentInterceptBreakpoint = (Sxy - SlopeBreakpoint * Sx2) / NumSegmentPoints

                'Calculates the residual sum of squares
                SegmentRSS = Sn - SegmentInterceptBreakpoint * Sxy - SlopeBreakpoint * Sy2

                'Calculates standard error
                SlopeStdError = (SegmentRSS / (NumSegmentPoints - 2)) ^ 0.5 / SxyMinDiff ^ 0.5

                'Determines if data collection is complete (no more breakpoints are possible
                If InputRecord - 1 < SegmentPoints + 1 Then
                    ' The scan stops once SegmentPoints is the last index, because no later point
                    ' is left to test. At this exit SegmentPoints always equals InputRecord - 1,
                    ' and SlopeBreakpoint and SlopeStdError hold the fit of the final segment.
                    Exit Do
                End If

                'Checks to see if the regular t-test is successful
                Yest = SegmentInterceptBreakpoint + SlopeBreakpoint * CumStationNumber1(SegmentPoints + 1)
                BreakpointSlopeDiff = Yest - CumStationNumber2(SegmentPoints + 1)

                'Finds the absolute value, because the breakpoint slope difference can be negative
                If BreakpointSlopeDiff < 0 Then
                    BreakpointSlopeDiff = BreakpointSlopeDiff * -1
                End If

                ' Only a gap strictly larger than the tolerance records a breakpoint; a gap equal
                ' to it does not.
                If BreakpointSlopeDiff > ToleranceLimit Then 'This occurs if a maximum slope difference is found
                    'Loads data into arrays that indicate the last point of the segment that meets the SSPS calculations
                    ReDim Preserve BreakpointPoint(NumBreakpointsFound)
                    ' BreakpointPoint holds the index of the last point of the segment, which is
                    ' the row later written with the flag. SegmentSlope and SegmentStdError at the
                    ' same position hold that segment's fit, rounded to four places.
                    BreakpointPoint(NumBreakpointsFound) = SegmentPoints
                    ReDim Preserve SegmentSlope(NumBreakpointsFound)
                    SegmentSlope(NumBreakpointsFound) = Math.Round(SlopeBreakpoint, 4)
                    ReDim Preserve SegmentStdError(NumBreakpointsFound)
                    SegmentStdError(NumBreakpointsFound) = Math.Round(SlopeStdError, 4)
                    NumBreakpointsFound = NumBreakpointsFound + 1

                    ' A breakpoint at the second-to-last point leaves only one point after it.
                    ' Instead of starting a new segment, the current segment is extended to the
                    ' last point. The final stored slope then covers the old segment plus that
                    ' point, and SDNum makes the report mark this breakpoint with # instead of *.
                    If InputRecord - 1 = SegmentPoints + 1 Then 'Occurs if the breakpoint is located at the second to last point in the dataset
                        SegmentPoints = SegmentPoints + 1
                        SDNum = 1
                    Else 'For all other points in the dataset
                        'Resets variables
                        SegmentPointsCopy = SegmentPoints + 1
                        ' The next segment starts right after the breakpoint with the initial
                        ' length, clipped to the data. With an initial length of 9, a break at
                        ' index 8 and 13 records: SegmentPointsCopy = 9, SegmentPoints = 17,
                        ' clipped to 12.
                        SegmentPoints = SegmentPointsCopy + InitialSegmentPoints - 1
                        If InputRecord - 1 < SegmentPoints Then
                            SegmentPoints = InputRecord - 1
                        End If
                    End If

                Else 'Continues with iteration if a t-test is not successful
                    ' No breakpoint here, so the next point joins the segment and the fit is
                    ' redone from the same start.
                    SegmentPoints = SegmentPoints + 1
                End If

            Loop

            'Loads data into arrays that denote the last point for the regular segment 
            ReDim Preserve BreakpointPoint(NumBreakpointsFound)
            ' The final segment's fit is appended after the breakpoints. SegmentSlope therefore
            ' always has NumBreakpointsFound + 1 entries, and breakpoint Counter can be compared
            ' with entry Counter + 1.
            BreakpointPoint(NumBreakpointsFound) = SegmentPoints
            ReDim Preserve SegmentSlope(NumBreakpointsFound)
            SegmentSlope(NumBreakpointsFound) = Math.Round(SlopeBreakpoint, 4)
            ReDim Preserve SegmentStdError(NumBreakpointsFound)
            SegmentStdError(NumBreakpointsFound) = Math.Round(SlopeStdError, 4)

            'Detects if a breakpoint is found
            Select Case NumBreakpointsFound
                ' With no breakpoint, SegmentPointsCopy is still 0 and SegmentPoints is the last
                ' index, so every collected row is written unflagged.
                Case 0 'If no breakpoint is found, then the data are written at full concentration to the output file with the 'none' flag.
                    For OutNum = SegmentPointsCopy To SegmentPoints
                        Select Case CumSeries_InputFormat
                            Case 1 'For data input format with year/month
                                PrintLine(1, DecDate(OutNum) & vbTab & TabNum(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")

                            Case 2 'For data input format with year only
                                PrintLine(1, DecDate(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")
                        End Select
                    Next

                ' For each breakpoint, the rows after the previous flagged row and up to just
                ' before the breakpoint are written with a blank flag. The breakpoint row itself
                ' follows, with p and the slopes of the segment ending there and of the next one.
                Case Is > 0 'For analysis that includes one or more breakpoints
                    'Variable initialization
                    SegmentPointsCopy = 0
                    'Screen breakpoints from the segment, and output results
                    For Counter = 0 To NumBreakpointsFound - 1
                        'Resets the last point of the segment to a new value
                        SegmentPoints = BreakpointPoint(Counter)

                        'Writes data until a breakpoint is found
                        For OutNum = SegmentPointsCopy To SegmentPoints - 1
                            Select Case CumSeries_InputFormat
                                Case 1 'For data input format with year/month
                                    PrintLine(1, DecDate(OutNum) & vbTab & TabNum(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")

                                Case 2 'For data input format with year only
                                    PrintLine(1, DecDate(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")
                            End Select
                        Next

                        'Writes the data for segments with different results from the t-test
                        SPN = (SegmentSlope(Counter) - SegmentSlope(Counter + 1)) / ((SegmentStdError(Counter) ^ 2 + SegmentStdError(Counter + 1) ^ 2) ^ 0.5)

                        'Tries to get a P-value for the t-test.  If the t-test yields a NaN, the program continues and assumes a p-value of 0.
                        Try
                            ' SPN is a z statistic for the difference of two slopes: (slope 1 -
                            ' slope 2) / sqrt(se1^2 + se2^2). The normal CDF gives a one-sided
                            ' tail, which is flipped for positive z and then doubled into a
                            ' two-sided p. For z = 1.96 the CDF is 0.975, the tail 0.025 and p
                            ' 0.05.
                            P = NormalDist.CumulativeDistribution(SPN)
                        Catch ex As Exception
                            P = 0
                        End Try

                        If SPN > 0 Then
                            P = 1 - P
                        End If

                        P = P * 2
                        ' After rounding to four places, any p below 0.00005 becomes 0, and that
                        ' case is written as "p < 0.0001".
                        P = Math.Round(P, 4)


                        ' SDNum is 1 only when the scan extended the last segment to the final
                        ' point. In that case only the last breakpoint gets the # flag, and all
                        ' others keep *.
                        Select Case SDNum
                            'Initially, the segments should display "no breakpoint," so the Case 0 conditions are used until the break point is found and the loop finishes
                            Case 0
                                If P = 0 Then
                                    Select Case CumSeries_InputFormat
                                        Case 1 'For data input format with year/month
                                            PrintLine(1, DecDate(SegmentPoints) & vbTab & TabNum(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                                        Case 2 'For data input format with year only
                                            PrintLine(1, DecDate(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                                    End Select
                                Else
                                    Select Case CumSeries_InputFormat
                                        Case 1 'For data input format with year/month
                                            PrintLine(1, DecDate(SegmentPoints) & vbTab & TabNum(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                                        Case 2 'For data input format with year only
                                            PrintLine(1, DecDate(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                                    End Select
                                End If

                            'When the breakpoint is found at the second to last point, SDNum is Case 1. 
                            Case 1
                                If Counter = NumBreakpointsFound - 1 Then 'For last line of the data
                                    If P = 0 Then
                                        Select Case CumSeries_InputFormat
                                            Case 1 'For data input format with year/month
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & TabNum(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "# p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                                            Case 2 'For data input format with year only
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "# p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                                        End Select
                                    Else
                                        Select Case CumSeries_InputFormat
                                            Case 1 'For data input format with year/month
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & TabNum(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "# p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                                            Case 2 'For data input format with year only
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "# p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                                        End Select
                                    End If
                                Else 'For any positive results of the t-test for the segment that is not the last line of the data
                                    If P = 0 Then
                                        Select Case CumSeries_InputFormat
                                            Case 1 'For data input format with year/month
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & TabNum(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                                            Case 2 'For data input format with year only
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                                        End Select
                                    Else
                                        Select Case CumSeries_InputFormat
                                            Case 1 'For data input format with year/month
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & TabNum(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                                            Case 2 'For data input format with year only
                                                PrintLine(1, DecDate(SegmentPoints) & vbTab & Math.Round(CumStationNumber1(SegmentPoints), 2) & vbTab & Math.Round(CumStationNumber2(SegmentPoints), 2) & vbTab & "* p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                                        End Select
                                    End If
                                End If
                        End Select

                        'Resets array counter for the new regular segment
                        SegmentPointsCopy = SegmentPoints + 1

                    Next

                    'Writes tabular data for segment of the data without a breakpoint
                    For OutNum = SegmentPointsCopy To InputRecord - 1
                        ' Rows after the last breakpoint are written unflagged; SegmentPointsCopy
                        ' was moved past the last flagged row inside the loop above.
                        Select Case CumSeries_InputFormat
                            Case 1 'For data input format with year/month
                                PrintLine(1, DecDate(OutNum) & vbTab & TabNum(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")

                            Case 2 'For data input format with year only
                                PrintLine(1, DecDate(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")
                        End Select
                    Next
            End Select
        End If


        ' The records are split at the suspected date into two segments, each segment is fitted,
        ' and their slopes are compared once.
        If CumSeries_BreakpointType = 2 Then    'For analysis of an individual, suspected breakpoint
            'Finds array locations where the suspected breakpoint occurs
            ReDim BreakpointNum(InputRecord - 1)
            Counter = 0
            For OutNum = 0 To InputRecord - 1
                ' Each entry is set before the date is checked, so BreakpointNum gets 0 up to and
                ' including the matching row and 1 after it.
                BreakpointNum(OutNum) = Counter        'Initialize
                Select Case CumSeries_InputFormat
                    Case 1 'For data input format with year/month
                        If CumSeries_BreakpointYear = DecDate(OutNum) Then
                            If CumSeries_BreakpointMonth = TabNum(OutNum) Then
                                ' If the date appears more than once, the last match wins. If it
                                ' never appears, the run stops after this loop.
                                BreakpointLoc = OutNum 'Locates the array value associated with the breakpoint year and month
                                Counter = 1
                            End If
                        End If

                    Case 2 'For data input format with year only
                        If CumSeries_BreakpointYear = DecDate(OutNum) Then
                            BreakpointLoc = OutNum 'This is where the arrays for x and y are split (up to and including the breakpoint, and after the breakpoint.
                            Counter = 1
                        End If
                End Select
            Next

            'Provides error message for the user if the suspected breakpoint date is not among the records
            If Counter = 0 Then
                MsgBox("Unable to find the suspected breakpoint date among the analyzed data.  Recheck the suspected breakpoint date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")

                'Close and save files
                InputFile.Close()
                FileClose(1)

                'Set exceptions
                CumSeries_Exception = 1
                Exit Sub
            End If


            'Finds the correlation coefficient for the whole dataset
            For OutNum = 0 To InputRecord - 1
                ' The means here are Sx2 / InputRecord and Sxy / InputRecord, the means of the raw
                ' station values.
                SxyMaxDiff = SxyMaxDiff + (StationNumber1(OutNum) - Sx2 / InputRecord) * (StationNumber2(OutNum) - Sxy / InputRecord)
                SxyMinDiff = SxyMinDiff + (StationNumber1(OutNum) - Sx2 / InputRecord) ^ 2
                SlopeMaxDiff = SlopeMaxDiff + (StationNumber2(OutNum) - Sxy / InputRecord) ^ 2
            Next
            SigEq = SxyMaxDiff / ((SxyMinDiff ^ 0.5) * (SlopeMaxDiff ^ 0.5))
            SigEq = Math.Round(SigEq, 3)

            'Possible Breakpoint Results File - Initial Setup and Headers 
            PrintLine(1, "")
            PrintLine(1, "r = " & SigEq)
            Select Case CumSeries_InputFormat
                Case 1 'For data input format with year/month
                    PrintLine(1, "Year" & vbTab & "Month" & vbTab & "X" & vbTab & "Y" & vbTab & "Flag")

                Case 2 'For data input format with year only
                    PrintLine(1, "Year" & vbTab & "X" & vbTab & "Y" & vbTab & "Flag")
            End Select


            'Setup statistical comparison of suspected breakpoint preconditions and postconditions
            SegmentPointsCopy = 0
            ' The first pass fits records 0 to BreakpointLoc, including the breakpoint. The reset
            ' at the end of the pass makes the second pass fit BreakpointLoc + 1 to the last
            ' record.
            SegmentPoints = BreakpointLoc
            ReDim SegmentSlope(1)
            ReDim SegmentStdError(1)
            For OutNum = 0 To 1
                Sx2 = 0
                Sxy = 0
                Sy2 = 0
                SqrtSE = 0
                Sn = 0
                SxyMaxDiff = 0
                SxyMinDiff = 0
                NumSegmentPoints = SegmentPoints - SegmentPointsCopy + 1

                'Calculates initial sums for calculations
                For j = SegmentPointsCopy To SegmentPoints
                    ' Same least-squares fit as in the detection scan. For points (1,2), (2,4),
                    ' (3,6) the sums of x, y, xy and x squared are 6, 12, 28 and 14. That gives
                    ' SxyMaxDiff = 28 - 24 = 4, SxyMinDiff = 14 - 12 = 2, slope 2, intercept 0 and
                    ' residual sum of squares 56 - 0 - 56 = 0.
                    Sx2 = Sx2 + CumStationNumber1(j)
                    Sxy = Sxy + CumStationNumber2(j)
                    Sy2 = Sy2 + CumStationNumber1(j) * CumStationNumber2(j)
                    SqrtSE = SqrtSE + CumStationNumber1(j) ^ 2
                    Sn = Sn + CumStationNumber2(j) ^ 2
                Next

                'Calculates a constant used to determine slope and intercept
                SxyMaxDiff = Sy2 - Sx2 * Sxy / NumSegmentPoints

                'Calculates a constant used to determine slope
                SxyMinDiff = SqrtSE - Sx2 ^ 2 / NumSegmentPoints

                'Calculates slope for the regression line
                SlopeBreakpoint = SxyMaxDiff / SxyMinDiff

                'Calculates intercept for the regression line
                SegmentInterceptBreakpoint = (Sxy - SlopeBreakpoint * Sx2) / NumSegmentPoints

                'Calculates the residual sum of squares
                SegmentRSS = Sn - SegmentInterceptBreakpoint * Sxy - SlopeBreakpoint * Sy2

                'Calculates standard error
                SlopeStdError = (SegmentRSS / (NumSegmentPoints - 2)) ^ 0.5 / SxyMinDiff ^ 0.5

                'Stores data in variables to compare pre and post breakpoint data
                SegmentSlope(OutNum) = Math.Round(SlopeBreakpoint, 4)
                SegmentStdError(OutNum) = Math.Round(SlopeStdError, 4)

                SegmentPointsCopy = BreakpointLoc + 1  'Resets SegmentPointsCopy
                SegmentPoints = InputRecord - 1  'Resets SegmentPoints
            Next

            ' Same two-slope z statistic and two-sided p as in detection mode, computed once for
            ' the two segments.
            SPN = (SegmentSlope(0) - SegmentSlope(1)) / ((SegmentStdError(0) ^ 2 + SegmentStdError(1) ^ 2) ^ 0.5)

            'Tries to get a P-value for the t-test.  If the t-test yields a NaN, the program continues and assumes a p-value of 0.
            Try
                P = NormalDist.CumulativeDistribution(SPN)
            Catch ex As Exception
                P = 0
            End Try

            If SPN > 0 Then
                P = 1 - P
            End If

            P = P * 2
            P = Math.Round(P, 4)

            ' Counter is 0 when the breakpoint row is written, so its flag shows SegmentSlope(0)
            ' as Slope 1 and SegmentSlope(1) as Slope 2.
            Counter = 0
            For OutNum = 0 To InputRecord - 1
                'Writes datapoints with and without a breakpoint
                If OutNum = BreakpointLoc Then 'For output line with suspected breakpoint
                    'Writes to the output file that indicates a suspected breakpoint
                    If P = 0 Then
                        Select Case CumSeries_InputFormat
                            Case 1 'For data input format with year/month
                                PrintLine(1, DecDate(OutNum) & vbTab & TabNum(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                            Case 2 'For data input format with year only
                                PrintLine(1, DecDate(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                        End Select
                    Else
                        Select Case CumSeries_InputFormat
                            Case 1 'For data input format with year/month
                                PrintLine(1, DecDate(OutNum) & vbTab & TabNum(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & "* p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))

                            Case 2 'For data input format with year only
                                PrintLine(1, DecDate(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & "* p = " & P & ", Slope 1 = " & SegmentSlope(Counter) & ", Slope 2 = " & SegmentSlope(Counter + 1))
                        End Select
                    End If

                    Counter = 1
                Else

                    Select Case CumSeries_InputFormat
                        Case 1 'For data input format with year/month
                            PrintLine(1, DecDate(OutNum) & vbTab & TabNum(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")

                        Case 2 'For data input format with year only
                            PrintLine(1, DecDate(OutNum) & vbTab & Math.Round(CumStationNumber1(OutNum), 2) & vbTab & Math.Round(CumStationNumber2(OutNum), 2) & vbTab & " ")
                    End Select
                End If
            Next
        End If

        ' This last tick uses the extra step added to NumPoints.
        DataCount = DataCount + 1
        Percent = Math.Min(Math.Max((DataCount / NumPoints) * 100, 0), 100)
        BackgroundRun.ReportProgress(Percent)

        'Closes input and output files
        InputFile.Close()
        FileClose(1)
    End Sub

    ''' <summary>
    ''' ProgressChanged is raised on the UI thread, so the progress bar can be set here.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        'Updates progress bar in the background run
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Also raised on the UI thread. The outcome is taken from CumSeries_Exception, which DoWork
    ''' sets to 1 on each failure it handles.
    ''' </summary>
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        'Detects if any execeptions occured
        If e.Error IsNot Nothing Then CumSeries_Exception = 1
        Select Case CumSeries_Exception
            Case 0 'No exceptions occur
                Status_Label.Text = "Status:  Run Completed Successfully"
                ' CumSeriesFigDisp allows only one chart window at a time and is set before the
                ' chart is shown.
                If CumSeriesFigDisp = 0 Then
                    CumSeriesFigDisp = 1
                    Dim tseries As New CumSeriesFig
                    tseries.MdiParent = MainParent
                    tseries.Show()
                Else
                    MsgBox("Only one time series can be displayed at a time.  Please close the displayed time series, and run the Double Mass Analysis Tool again.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Cumulated Series Analysis")
                End If
            Case 1 'An exception occurs
                Status_Label.Text = "Status:  Run Failed"
        End Select

        'Resets and re-enables the Run and Progress Bar
        Run.Enabled = True
        ' Clears the bar for the next run.
        ProgressBar.Value = 0
    End Sub

    Private Sub CumSeries_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        CumSeriesDisp = 0
    End Sub
End Class
