Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO
Imports MathNet.Numerics
Imports MathNet.Numerics.Distributions

''' <summary>
''' The fields below hold the last values parsed from the text boxes. BackgroundRun_DoWork reads
''' these fields and not the controls, since it runs on a worker thread.
''' </summary>
Public Class DoubleMass

    Dim DoubleMass_Input As String
    Dim DoubleMass_RowStart As Integer
    Dim DoubleMass_Station1 As Integer
    Dim DoubleMass_Station2 As Integer
    Dim DoubleMass_StationName1 As String
    Dim DoubleMass_StationName2 As String
    Dim DoubleMass_SegmentPoints As Integer
    Dim DoubleMass_TolerancePrediction As Integer
    Dim DoubleMass_Tolerance As Double
    Dim DoubleMass_BreakpointYear As Integer
    Dim DoubleMass_BreakpointMonth As Integer
    Dim DoubleMass_Header As String
    Dim DoubleMass_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The group boxes and labels use a transparent back colour so that this gradient shows
        ' through them.
        Dim GradientBrush As New LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(GradientBrush, Me.ClientRectangle)
        GradientBrush.Dispose()
    End Sub

    ''' <summary>
    ''' This sets prediction-interval mode to match the designer default, where Prediction Interval
    ''' is checked.
    ''' </summary>
    Private Sub DoubleMass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Turns on Double Mass Analysis Section of the Help Guide
        Me.SyriZaHelp.HelpNamespace = SyriZaUG

        'Default settngs for drop-down boxes
        DoubleMass_TolerancePrediction = 1

    End Sub

    Private Sub Select_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_Button.Click

        'Resets error messages
        Me.EntryError.SetError(Me.FileLocation, "")

        'Defines "Browse" box as a file dialog
        Dim InputBrowse As New OpenFileDialog
        InputBrowse.Title = "Select Input Data File"
        InputBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        'Point to the last selected folder
        If Me.FileLocation.Text <> "" Then
            InputBrowse.InitialDirectory = Path.GetDirectoryName(DoubleMass_Input)
        End If

        'Defines the input dataset
        If InputBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DoubleMass_Input = InputBrowse.FileName
            Me.FileLocation.Text = DoubleMass_Input
            Me.FileLocation.SelectionStart = Me.FileLocation.Text.Length
        End If

    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.DataRowStart, "")

        'Defines the row where the data start in the input dataset
        If Me.DataRowStart.Text <> "" Then
            ' On unparsable or empty text the field keeps its previous value and only the error
            ' icon is set. Run checks only whether the box is empty.
            Try
                DoubleMass_RowStart = CInt(Me.DataRowStart.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Station1Entry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Station1Entry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.Station1Entry, "")

        'Defines the column of first station in the input dataset
        If Me.Station1Entry.Text <> "" Then
            Try
                DoubleMass_Station1 = CInt(Me.Station1Entry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.Station1Entry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub Station2Entry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Station2Entry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.Station2Entry, "")

        'Defines the column of second station in the input dataset
        If Me.Station2Entry.Text <> "" Then
            Try
                DoubleMass_Station2 = CInt(Me.Station2Entry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.Station2Entry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub StartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.StartYearEntry, "")

        'Defines the first year of analysis and that the start year is an integer
        If Me.StartYearEntry.Text <> "" Then
            Try
                DoubleMass_StartYear = CInt(Me.StartYearEntry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub StartMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonthEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.StartMonthEntry, "")

        'Defines the first month of analysis and that the start month is an integer less than 13
        If Me.StartMonthEntry.Text <> "" Then
            Try
                DoubleMass_StartMonth = CInt(Me.StartMonthEntry.Text)
                ' An out-of-range month is still stored; only the error icon flags it.
                If DoubleMass_StartMonth > 12 Or DoubleMass_StartMonth < 1 Then
                    Me.EntryError.SetError(Me.StartMonthEntry, "Month does not exist.")
                End If
            Catch exp As Exception
                Me.EntryError.SetError(Me.StartMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub EndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.EndYearEntry, "")

        'Defines the last year of analysis and that the end year is an integer
        If Me.EndYearEntry.Text <> "" Then
            Try
                DoubleMass_EndYear = CInt(Me.EndYearEntry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub EndMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonthEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.EndMonthEntry, "")

        'Defines the last month of analysis and that the end month is an integer less than 13
        If Me.EndMonthEntry.Text <> "" Then
            Try
                DoubleMass_EndMonth = CInt(Me.EndMonthEntry.Text)
                If DoubleMass_EndMonth > 12 Or DoubleMass_EndMonth < 1 Then
                    Me.EntryError.SetError(Me.EndMonthEntry, "Month does not exist.")
                End If
            Catch exp As Exception
                Me.EntryError.SetError(Me.EndMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub InputFormat1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFormat1.CheckedChanged

        'If the input data format is Year-Month-Data, then the month option for the beginning/ending
        'of the analysis period must be available
        Const InputFormatYesMonth As Boolean = True
        Select Case InputFormat1.Checked
            Case Is = InputFormatYesMonth
                Me.StartMonthEntry_Label.Enabled = True
                Me.StartMonthEntry.Enabled = True
                Me.EndMonthEntry_Label.Enabled = True
                Me.EndMonthEntry.Enabled = True
                ' The breakpoint month is enabled only when the monthly format and
                ' suspected-breakpoint mode are both selected. AnalyzeBreakpoint_CheckedChanged
                ' applies the same rule from the other side.
                If Me.AnalyzeBreakpoint.Checked = True Then
                    Me.BreakpointMonthEntry_Label.Enabled = True
                    Me.BreakpointMonthEntry.Enabled = True
                End If
            Case Else
                Me.StartMonthEntry_Label.Enabled = False
                Me.StartMonthEntry.Enabled = False
                Me.EndMonthEntry_Label.Enabled = False
                Me.EndMonthEntry.Enabled = False
                If Me.AnalyzeBreakpoint.Checked = True Then
                    Me.BreakpointMonthEntry_Label.Enabled = False
                    Me.BreakpointMonthEntry.Enabled = False
                End If
        End Select

    End Sub

    Private Sub DetectBreakpoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetectBreakpoint.CheckedChanged

        'These option are available if identifying possible breakpoints
        Const BreakpointOption1 As Boolean = True
        Select Case DetectBreakpoint.Checked
            Case Is = BreakpointOption1
                Me.SegmentPointsEntry_Label.Enabled = True
                Me.SegmentPointsEntry.Enabled = True
                Me.ToleranceLevelEntry_Label.Enabled = True
                Me.TolerancePredictionInterval.Enabled = True
                Me.ToleranceSpecificValue.Enabled = True
                ' The value box is enabled only for Specific Value. In prediction mode DoWork
                ' computes the tolerance itself.
                If Me.ToleranceSpecificValue.Checked = True Then
                    Me.ToleranceLevelEntry.Enabled = True
                End If
            Case Else
                Me.SegmentPointsEntry_Label.Enabled = False
                Me.SegmentPointsEntry.Enabled = False
                Me.ToleranceLevelEntry_Label.Enabled = False
                Me.TolerancePredictionInterval.Enabled = False
                Me.ToleranceSpecificValue.Enabled = False
                Me.ToleranceLevelEntry.Enabled = False
        End Select

    End Sub

    Private Sub SegmentPointsEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SegmentPointsEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.SegmentPointsEntry, "")

        'Defines the initial number of points to analyze for any possible breakpoints in the dataset
        If Me.SegmentPointsEntry.Text <> "" Then
            Try
                DoubleMass_SegmentPoints = CInt(Me.SegmentPointsEntry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.SegmentPointsEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub TolerancePredictionInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TolerancePredictionInterval.CheckedChanged

        'Create "switch" to identify which option is selected and change the code accordingly
        Const TolerancePrediction As Boolean = True
        Select Case TolerancePredictionInterval.Checked
            Case Is = TolerancePrediction
                ' 1 makes DoWork use the prediction-interval tolerance; 0 makes it use the value
                ' typed in ToleranceLevelEntry.
                DoubleMass_TolerancePrediction = 1
                Me.ToleranceLevelEntry.Enabled = False
            Case Else
                DoubleMass_TolerancePrediction = 0
                Me.ToleranceLevelEntry.Enabled = True
        End Select

    End Sub

    Private Sub ToleranceLevelEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToleranceLevelEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.ToleranceLevelEntry, "")

        'Defines the tolerance level for the prediction interval
        'P = N(0,1) = .5 + .5*ERF(t/(2^.5)) = 1 - .5*ERFC(t/(2^.5))
        'For 95% confidence, level = .5 + .5*ERF((1.96)/(2^.5)) = 0.95 = 1 - .5*ERFC((1.96)/(2^.5))
        'for 90% confidence, level = .5 + .5*ERF((1.645)/(2^.5)) = 0.90 = 1 - .5*ERFC((1.645)/(2^.5))

        If Me.ToleranceLevelEntry.Text <> "" Then
            Try
                DoubleMass_Tolerance = CDbl(Me.ToleranceLevelEntry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.ToleranceLevelEntry, "Numerical values are the only valid characters.")
            End Try
            ' The tolerance is stored as an absolute value because DoWork compares it with an
            ' absolute gap. If parsing failed, the sign flip applies to the previous value.
            If DoubleMass_Tolerance < 0 Then
                DoubleMass_Tolerance = DoubleMass_Tolerance * -1
            End If
        End If

    End Sub

    Private Sub AnalyzeBreakpoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyzeBreakpoint.CheckedChanged

        'These options are selected if the analysis will evaluate the user-provided breakpoint
        Const BreakpointOption2 As Boolean = True
        Select Case AnalyzeBreakpoint.Checked
            Case Is = BreakpointOption2
                Me.SuspectedBreakpoint_Label.Enabled = True
                Me.BreakpointYearEntry_Label.Enabled = True
                Me.BreakpointYearEntry.Enabled = True
                If Me.InputFormat1.Checked = True Then
                    Me.BreakpointMonthEntry_Label.Enabled = True
                    Me.BreakpointMonthEntry.Enabled = True
                End If
            Case Else
                Me.SuspectedBreakpoint_Label.Enabled = False
                Me.BreakpointYearEntry_Label.Enabled = False
                Me.BreakpointYearEntry.Enabled = False
                Me.BreakpointMonthEntry_Label.Enabled = False
                Me.BreakpointMonthEntry.Enabled = False
        End Select

    End Sub

    Private Sub BreakpointYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreakpointYearEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.BreakpointYearEntry, "")

        'Defines the year of the breakpoint provided by the user and makes sure the value is an integer
        If Me.BreakpointYearEntry.Text <> "" Then
            Try
                DoubleMass_BreakpointYear = CInt(Me.BreakpointYearEntry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.BreakpointYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub BreakpointMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreakpointMonthEntry.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.BreakpointMonthEntry, "")

        'Defines the month of the breakpoint provided by the user and makes sure the value is an integer
        If Me.BreakpointMonthEntry.Text <> "" Then
            Try
                DoubleMass_BreakpointMonth = CInt(Me.BreakpointMonthEntry.Text)
            Catch exp As Exception
                Me.EntryError.SetError(Me.BreakpointMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        'Resets error messages
        Me.EntryError.SetError(Me.OutputFileLocation, "")

        'Defines "Browse" box as a file dialog
        Dim OutputBrowse As New SaveFileDialog
        OutputBrowse.Title = "Select Location and Enter Name for Output File"
        OutputBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        'Point to the last selected folder
        If Me.OutputFileLocation.Text <> "" Then
            OutputBrowse.InitialDirectory = System.IO.Path.GetDirectoryName(DoubleMass_Output)
        End If

        'Define the output dataset
        If OutputBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DoubleMass_Output = OutputBrowse.FileName
            Me.OutputFileLocation.Text = DoubleMass_Output
            Me.OutputFileLocation.SelectionStart = Me.OutputFileLocation.Text.Length
        End If

    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        'Resets error messages
        Me.EntryError.SetError(Me.HeaderInfo, "")

        'Defines the header text for the output file
        DoubleMass_Header = Me.HeaderInfo.Text

    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        'These error statements assure that the necessary input data to run the tool are defined

        'Input data
        If DoubleMass_Input = "" Then
            Me.EntryError.SetError(Me.FileLocation, "Input dataset missing.")
            Exit Sub
        End If

        'Input file variables
        If Me.DataRowStart.Text = "" Then
            Me.EntryError.SetError(Me.DataRowStart, "Required input information missing.")
            Exit Sub
        End If

        'Analysis time period
        If Me.StartYearEntry.Text = "" Then
            Me.EntryError.SetError(Me.StartYearEntry, "Required analysis information missing.")
            Exit Sub
        End If

        ' Month entries are required only for the Year/Month/Data format, the only format in which
        ' they are enabled.
        If Me.InputFormat1.Checked = True Then
            If Me.StartMonthEntry.Text = "" Then
                Me.EntryError.SetError(Me.StartMonthEntry, "Required analysis information missing.")
                Exit Sub
            End If
        End If

        If Me.EndYearEntry.Text = "" Then
            Me.EntryError.SetError(Me.EndYearEntry, "Required analysis information missing.")
            Exit Sub
        End If

        If Me.InputFormat1.Checked = True Then
            If Me.EndMonthEntry.Text = "" Then
                Me.EntryError.SetError(Me.EndMonthEntry, "Required analysis information missing.")
                Exit Sub
            End If
        End If

        'Defaul analysis parameters
        If Me.DetectBreakpoint.Checked = True Then
            If Me.SegmentPointsEntry.Text = "" Then
                Me.EntryError.SetError(Me.SegmentPointsEntry, "Required analysis information missing.")
                Exit Sub
            ElseIf DoubleMass_SegmentPoints < 3 Then
                Me.EntryError.SetError(Me.SegmentPointsEntry, "At least three points required per segment.")
                Exit Sub
            End If
            If Me.ToleranceSpecificValue.Checked = True And Me.ToleranceLevelEntry.Text = "" Then
                Me.EntryError.SetError(Me.ToleranceLevelEntry, "Required analysis information missing.")
                Exit Sub
            End If
            If Me.ToleranceSpecificValue.Checked = True And Me.EntryError.GetError(Me.ToleranceLevelEntry) <> "" Then
                Exit Sub
            End If
        End If

        'User-input breakpoint
        If Me.AnalyzeBreakpoint.Checked = True Then
            If Me.BreakpointYearEntry.Text = "" Then
                Me.EntryError.SetError(Me.BreakpointYearEntry, "Required analysis information missing.")
                Exit Sub
            End If
            If Me.InputFormat1.Checked = True Then
                If Me.BreakpointMonthEntry.Text = "" Then
                    Me.EntryError.SetError(Me.BreakpointMonthEntry, "Required analysis information missing.")
                    Exit Sub
                End If
            End If
        End If

        'Checks for issues with the output file
        If DoubleMass_Output = "" Then
            Me.EntryError.SetError(Me.OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If

        ' This is a plain string comparison of the two paths.
        If DoubleMass_Output = DoubleMass_Input Then
            Me.EntryError.SetError(Me.OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        'The header information is not essential for the output dataset but it is helpful in 
        'organizing the output.
        If Me.HeaderInfo.Text = "" Then
            Me.EntryError.SetError(Me.HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        'Most variables used in the code are classified as Integers or Doubles (i.e. numbers).
        'The following code translates the information from the various drop menus and tags into 
        'the necessary number for the routine.  This information will be used in the "DoWork" 
        'loop to compute the results.

        For Each NumberBox As TextBox In New TextBox() {Me.DataRowStart, Me.Station1Entry, Me.Station2Entry, Me.StartYearEntry, Me.StartMonthEntry, Me.EndYearEntry, Me.EndMonthEntry, Me.SegmentPointsEntry, Me.BreakpointYearEntry, Me.BreakpointMonthEntry}
            If NumberBox.Enabled And Me.EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        Me.Run.Enabled = False
        ' The Run button was disabled on the line above and is re-enabled only in
        ' RunWorkerCompleted. Calling RunWorkerAsync again while the worker is busy would throw.
        Me.Status_Label.Text = "Status:  Running..."

        ' The flag is cleared before each run. DoWork sets it to 1 on any failure, and
        ' RunWorkerCompleted reads it to choose the status text.
        DoubleMass_Exception = 0

        ' The worker reads these fields instead of the radio buttons, so they must be set before
        ' RunWorkerAsync.
        If Me.InputFormat1.Checked = True Then
            DoubleMass_InputFormat = 1
        End If
        If Me.InputFormat2.Checked = True Then
            DoubleMass_InputFormat = 2
        End If

        If Me.DetectBreakpoint.Checked = True Then
            DoubleMass_BreakpointType = 1
        End If
        If Me.AnalyzeBreakpoint.Checked = True Then
            DoubleMass_BreakpointType = 2
        End If

        'Once all the error checking is finished, then the developer needs to call the following
        'to start the analysis.  The code within the "DoWork" loop will be executed.
        Me.BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Reads the rows from the start date to the end date and keeps cumulative sums for both
    ''' stations. It then either searches for breaks (type 1) or tests the given date (type 2), and
    ''' writes r and a flagged tab-delimited table to the output file.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'This is the action loop.  Think of the previous parts as the means to provide the necessary
        'information and variables to operate this portion of the analysis.  After all necessary 
        'variables have been defined, then this section will be used to perform the analysis.

        'Variables used for "Do Until" loops, "If-Then" statements, or "For" loops need to be
        'defined as an Integer.
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        Dim q As Integer
        Dim r As Integer

        ' this is just a check to identify the month
        Dim m As Integer
        'this flags whether the start of the analysis period was found
        Dim d As Integer
        d = 0
        n = 0
        q = 0
        r = 0
        i = 0

        'Opens the output dataset.
        FileOpen(1, DoubleMass_Output, OpenMode.Output)
        ' File number 1 stays open for the whole run. Every exit path below closes both it and the
        ' StreamReader and sets DoubleMass_Exception before leaving.
        PrintLine(1, DoubleMass_Header)

        'Variables that can potentially have more than one value should be defined as a matrix.  This
        'allows the code to be written so the matrix changes to accomodate the number of values
        Dim Year(0) As Integer
        Dim Month(0) As Integer
        Dim StationX(0) As Double
        Dim StationY(0) As Double
        Dim StationX_CumSum(0) As Double
        Dim StationY_CumSum(0) As Double
        Dim ValueCheck(0) As Integer
        Dim DateCheck As Integer

        'This is a function for a normal distribution
        Dim NormalDist As New NormalDistribution
        Dim t As Double

        'Counter used to skip the rows before the data start
        Dim HeaderRowCheck As Integer
        Dim StationCheck() As String

        'Defines the input filename that should be opened and read
        Dim sr As StreamReader
        Try
            sr = New StreamReader(DoubleMass_Input)
        Catch
            FileClose(1)
            Throw
        End Try
        Dim s As String
        Dim Diff As Double
        Dim StepTolerance As Double
        Dim k As Integer
        Dim BreakpointCount As Integer
        Dim BreakpointTotal As Integer
        Dim yr As Integer
        Dim p As Integer
        Dim count As Integer
        Dim ER As Double
        Dim DoubleMass_Start As Integer
        Dim StationXtemp As Double
        Dim StationYtemp As Double
        Dim StationX_SumTotal As Double
        Dim StationY_SumTotal As Double
        Dim SS_xy As Double
        Dim SS_X As Double
        Dim SS_Y As Double
        Dim SST_xy As Double
        Dim SST_x As Double
        Dim SST_y As Double
        Dim DP As Integer
        Dim variance As Double
        Dim Slope As Double
        Dim bmean As Double
        Dim SDDoubleMass_Sum As Double
        Dim SD_xy As Double
        Dim SlopeTraceR As Double
        Dim t_stat As Double
        Dim BreakProb As Double
        Dim SegmentIdentifier As Integer
        Dim YearCheck() As Integer
        Dim SlopeTraceL() As Double
        Dim SD_Break() As Double

        'Comprises a series of statements that will attempt to read the data file and will
        'terminate and leave a warning message if there are issues with the format (e.g. 7 columns
        'instead of the required 8).
        Try
        If DoubleMass_RowStart <> 1 Then
            ' This skips DataRowStart - 1 lines, so the line read next is row DataRowStart. Its
            ' tab-separated cells give the station names, and the data rows follow it. Station
            ' columns are counted from 1.
            For HeaderRowCheck = 0 To DoubleMass_RowStart - 2 'this line does the reading of files from the starting row
                s = sr.ReadLine
            Next HeaderRowCheck
        End If
        s = sr.ReadLine
        StationCheck = s.Split(vbTab)
            ' An out-of-range column number throws here and ends the run with the header message.
            DoubleMass_StationName1 = StationCheck(DoubleMass_Station1 - 1)
            DoubleMass_StationName2 = StationCheck(DoubleMass_Station2 - 1)
        Catch exp As Exception
            MsgBox("Error reading the input data near the header.  Make sure the row where the data start and the station columns are correct.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
            sr.Close()
            FileClose(1)
            DoubleMass_Exception = 1
            Exit Sub
        End Try

        'This code assumes the input data are monthly data.  If no monthly data is available, then 
        'the results will not be accurate.  If no monthly data is available for any month in a 
        'year, then it is often better to use annual values.

        'Identifies the total number of observations for the analysis
        Dim TotalData As Integer
        Select Case DoubleMass_InputFormat
            Case Is = 1
                ' These are the full years strictly between the start and end years, multiplied by
                ' 12 on the next line; the partial start and end years are added after that. The
                ' yearly format counts years inclusive, so 2000 to 2002 gives 3.
                TotalData = DoubleMass_EndYear - DoubleMass_StartYear - 1
                TotalData = TotalData * 12
                TotalData = TotalData + (12 - DoubleMass_StartMonth + 1)
                TotalData = TotalData + DoubleMass_EndMonth
            Case Is = 2
                TotalData = DoubleMass_EndYear - DoubleMass_StartYear + 1
        End Select
        ' One extra step is counted beyond the rows in range, because p is advanced once more
        ' after the output is written; that way the bar ends at 100. Example: start 2000/3 and end
        ' 2002/5 give (2002 - 2000 - 1) * 12 = 12 months, plus 10 months of 2000 and 5 of 2002, so
        ' 27 rows, and 28 after this line.
        TotalData = TotalData + 1

        'Begins the reading and analysis of the input file
        Try

            Do Until sr.Peek() = -1

                'Reads a row of data and assigns each value to its appropriate spot.
                s = sr.ReadLine
                StationCheck = s.Split(vbTab)
                ' The year is always column 1, and in the Year/Month/Data format the month is
                ' column 2. Otherwise m is never read and stays 0.
                yr = CInt(StationCheck(0))
                If DoubleMass_InputFormat = 1 Then
                    m = CInt(StationCheck(1))
                End If

                'Begins analysis once the start year and month have been identified.
                If yr = DoubleMass_StartYear Then
                    If DoubleMass_InputFormat = 1 Then
                        If m = DoubleMass_StartMonth Then
                            'Once the starting year/month has been identified, set the variable 
                            'DoubleMass_Start to 1.  With the variable as 1, the program can take
                            'the appropriate action.
                            DoubleMass_Start = 1
                            d = 1
                        End If
                    Else
                        DoubleMass_Start = 1
                        d = 1
                    End If
                End If

                'If the current month is between the start/end month, then the values will be 
                'recorded.
                If DoubleMass_Start = 1 Then

                    'During reading of input data file, StationX or StationY may have flags for
                    'missing values.  If so, then the data associated with that date will not be
                    'used for the analysis.
                    StationXtemp = CDbl(StationCheck(DoubleMass_Station1 - 1))
                    StationYtemp = CDbl(StationCheck(DoubleMass_Station2 - 1))
                    ' A value of -99 in either station marks a missing value. The row is dropped
                    ' from both series and from the sums, but p still advances so that progress
                    ' stays in step with TotalData. A blank or non-numeric cell is not treated as
                    ' missing: CDbl throws and the run ends through the Catch below.
                    If StationXtemp <> -99 And StationYtemp <> -99 Then
                        ReDim Preserve Year(n)
                        ReDim Preserve Month(n)
                        ReDim Preserve StationX(n)
                        ReDim Preserve StationY(n)
                        ReDim Preserve StationX_CumSum(n)
                        ReDim Preserve StationY_CumSum(n)
                        Year(n) = yr
                        If DoubleMass_InputFormat = 1 Then
                            Month(n) = m
                        End If
                        StationX(n) = StationXtemp
                        StationY(n) = StationYtemp
                        If n = 0 Then
                            StationX_CumSum(n) = StationXtemp
                            StationY_CumSum(n) = StationYtemp
                            StationX_SumTotal = StationXtemp
                            StationY_SumTotal = StationYtemp
                        Else
                            StationX_CumSum(n) = StationX_CumSum(n - 1) + StationXtemp
                            StationY_CumSum(n) = StationY_CumSum(n - 1) + StationYtemp
                            StationX_SumTotal = StationX_SumTotal + StationXtemp
                            StationY_SumTotal = StationY_SumTotal + StationYtemp
                        End If
                        n = n + 1
                    End If
                    ' and then increment the observations by one.
                    p = p + 1

                    ' p / TotalData is scaled to a percentage for the progress bar, whose range is
                    ' 0 to 100.
                    count = CInt(Math.Min(p / Math.Max(TotalData, 1), 1) * 100) ' calculate percentage
                    BackgroundRun.ReportProgress(count)
                End If

                'The following code stops recording values once the last value was recorded.
                'The data beyond the ending year and/or month is not needed and will not be
                'stored for analysis.
                If yr = DoubleMass_EndYear Then
                    If DoubleMass_InputFormat = 1 Then
                        If m = DoubleMass_EndMonth Then
                            DoubleMass_Start = 0
                        End If
                    Else
                        DoubleMass_Start = 0
                    End If
                End If
            Loop

        Catch exp As Exception
            ' yr is 0 only if no data row's year was parsed, so the message then points at the
            ' header rather than at a date.
            If yr <> 0 Then
                If DoubleMass_InputFormat = 1 Then
                    MsgBox("Error reading the input data near the following Year/Month:  " & yr & "/" & m & ".", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
                Else
                    MsgBox("Error reading the input data near the following Year:  " & yr & ".", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
                End If
            Else
                MsgBox("Error reading the input data near the header.  Make sure the row where the data start is correct.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
            End If
            sr.Close()
            FileClose(1)
            DoubleMass_Exception = 1
            Exit Sub
        End Try

        'Checks to make sure the start year and month was in the dataset and exist within the 
        'dataset's beginning year and month.

        If d = 0 Then
            If DoubleMass_InputFormat = 1 Then
                MsgBox("Unable to find start year/month.  Recheck the start year/month.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
            Else
                MsgBox("Unable to find start year.  Recheck the start year.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
            End If
            sr.Close()
            FileClose(1)
            DoubleMass_Exception = 1
        Else

            'The programming has two modes that can be expressed.  One is to check for a breakpoint
            'within the inputted dataset.  The other mode is to see if the suspected value provided
            'by the user is a breakpoint.

            If DoubleMass_BreakpointType = 1 Then

                ' This is the code for the calculation of the correlation coefficient (r).
                For q = 0 To n - 1
                    ' The correlation uses the raw values, not the cumulative sums, with the
                    ' whole-series means StationX_SumTotal / n and StationY_SumTotal / n.
                    SS_xy = SS_xy + (StationX(q) - StationX_SumTotal / n) * (StationY(q) - StationY_SumTotal / n)
                    SS_X = SS_X + (StationX(q) - StationX_SumTotal / n) ^ 2
                    SS_Y = SS_Y + (StationY(q) - StationY_SumTotal / n) ^ 2
                Next q

                ' r is rounded to three decimals only for printing.
                ER = SS_xy / ((SS_X ^ 0.5) * (SS_Y ^ 0.5))
                ER = Math.Round(ER, 3)
                PrintLine(1, "")
                PrintLine(1, "r = " & ER)
                PrintLine(1, "")

                'Information for each data point within the current "segment" is stored in the 
                'format of vectors and matrices.  This informaiton includes the dates, cumulative
                'sums for each element, etc. used to compute the regression coefficient.

                Select Case DoubleMass_InputFormat
                    Case Is = 1
                        PrintLine(1, "Year" & vbTab & "Month" & vbTab & DoubleMass_StationName1 & vbTab & DoubleMass_StationName2 & vbTab & "Flag")
                    Case Is = 2
                        PrintLine(1, "Year" & vbTab & DoubleMass_StationName1 & vbTab & DoubleMass_StationName2 & vbTab & "Flag")
                End Select

                SegmentIdentifier = 0

                'Before performing any analysis, setting an upper limit for the number of points to
                'analyze is necessary.
                j = DoubleMass_SegmentPoints - 1
                ' The first segment covers indices 0 to SegmentPoints - 1, so at least
                ' SegmentPoints rows must have been recorded after missing values were dropped.
                If (n - 1) < j Then
                    MsgBox("There are not enough points available in the dataset to analyze a segment that is " & DoubleMass_SegmentPoints & " points in length.  Please reduce the initial number of points to analyze per segment.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
                    sr.Close()
                    FileClose(1)
                    DoubleMass_Exception = 1
                    Exit Sub
                End If

                'This loop identifies the breakpoints and calculates the slopes for the segments.
                Do

                    ' The segment sums are reset on every pass. Until this point StationX_SumTotal
                    ' and StationY_SumTotal held the whole-series totals, so the correlation above
                    ' must stay before this loop.
                    StationX_SumTotal = 0
                    StationY_SumTotal = 0
                    SST_xy = 0
                    SST_x = 0
                    SST_y = 0
                    SS_xy = 0
                    SS_X = 0

                    'This code computes both the slope and intercept for an initial segment.  This
                    'computation holds until a breakpoint is encountered.  When one is encountered, 
                    'the code will then compute the slope and intercept for the next segment.  The
                    'process starts over when a new break is encountered and ends when a breakpoint
                    'is not encountered when the end of the dataset is encountered.

                    DP = j - SegmentIdentifier + 1
                    ' The line is fitted to the cumulative sums, not the raw values, over indices
                    ' SegmentIdentifier to j inclusive. DP is that count; for example 0 to 8 gives
                    ' 9.
                    For q = SegmentIdentifier To j
                        StationX_SumTotal = StationX_SumTotal + StationX_CumSum(q) ' sum of x
                        StationY_SumTotal = StationY_SumTotal + StationY_CumSum(q) ' sum of y
                        SST_xy = SST_xy + (StationX_CumSum(q) * StationY_CumSum(q)) ' sum of x*y
                        SST_x = SST_x + (StationX_CumSum(q) ^ 2) ' sum of x squared
                        SST_y = SST_y + (StationY_CumSum(q) ^ 2) ' sum of y squared
                    Next q

                    SS_xy = SST_xy - StationX_SumTotal * StationY_SumTotal / DP
                    SS_X = SST_x - (StationX_SumTotal ^ 2) / DP
                    ' After the square root on the next lines, variance holds the standard
                    ' deviation of the cumulative Station 1 sums in the segment, computed with
                    ' DP - 1 in the divisor.
                    ' variance  of the current/limited dataset'
                    variance = SS_X / (DP - 1)
                    variance = Math.Sqrt(variance)
                    Slope = SS_xy / SS_X
                    bmean = (StationY_SumTotal - Slope * StationX_SumTotal) / DP
                    ' This is the residual sum of squares of the fit: sum y^2 - intercept * sum y
                    ' - slope * sum xy. It holds only when all three sums come from this same
                    ' segment.
                    SDDoubleMass_Sum = SST_y - bmean * StationY_SumTotal - (Slope * SST_xy)
                    ' This is the standard error of the slope: sqrt(residual SS / (DP - 2)) /
                    ' sqrt(SS_X). DP - 2 must be positive for a finite result, so a segment needs
                    ' at least three points at this step.
                    SD_xy = ((SDDoubleMass_Sum / (DP - 2)) ^ 0.5) / SS_X ^ 0.5

                    'Predicts the next point and compares it with the observed value
                    If (n - 1) >= (j + 1) Then
                        SlopeTraceR = bmean + Slope * StationX_CumSum(j + 1)
                        ' In prediction-interval mode the tolerance is recomputed at every step
                        ' from the current segment as t * sd * sqrt(1 + 1/DP). Otherwise the
                        ' value typed in the Specific Value box is used. t comes from
                        ' GetTValue, called with DP - 1.
                        If DoubleMass_TolerancePrediction = 1 Then
                            ' loads the t-distribution value for prediction
                            t = GetTValue(DP - 1)
                            ' calculates the tolerance level for prediction
                            StepTolerance = t * variance * Math.Sqrt(1 + 1 / DP)
                        Else
                            StepTolerance = DoubleMass_Tolerance
                        End If
                        ' This is the gap between the next observed cumulative Station 2 sum and
                        ' the value the current segment's line predicts for it. The sign is
                        ' dropped below so that the tolerance applies in both directions.
                        Diff = SlopeTraceR - StationY_CumSum(j + 1)
                        If Diff < 0 Then
                            Diff = Diff * -1
                        End If
                        ' A gap above the tolerance ends the segment at index j. Its last index,
                        ' its rounded slope and its slope standard error are stored at position
                        ' BreakpointCount, and the next point begins a new segment.
                        If Diff > StepTolerance Then
                            ReDim Preserve YearCheck(BreakpointCount)
                            YearCheck(BreakpointCount) = j
                            ReDim Preserve SlopeTraceL(BreakpointCount)
                            SlopeTraceL(BreakpointCount) = Math.Round(Slope, 4)
                            ReDim Preserve SD_Break(BreakpointCount)
                            SD_Break(BreakpointCount) = Math.Round(SD_xy, 4)
                            BreakpointCount = BreakpointCount + 1
                            ' When only one or two points would remain after this break, they are
                            ' folded into the current segment instead of starting a segment too
                            ' short to fit.
                            ' Setting i = 1 makes the final break print with "#" instead of "*".
                            ' The next pass then finds no further point and stores this extended
                            ' segment as the last entry.
                            If n - 1 <= j + 2 Then
                                j = n - 1
                                i = 1
                            Else
                                SegmentIdentifier = j + 1
                                ' The new segment again takes SegmentPoints points, clipped to the
                                ' last recorded index when fewer remain.
                                j = SegmentIdentifier + DoubleMass_SegmentPoints - 1
                                If (n - 1) < j Then
                                    j = n - 1
                                End If
                            End If
                        Else
                            ' With no break, the segment grows by one point and is refitted from
                            ' its start on the next pass.
                            j = j + 1
                        End If
                    Else
                        ' This branch is reached only when j is the last recorded index. The final
                        ' segment's slope and error are stored at BreakpointCount without
                        ' incrementing it. So SlopeTraceL and SD_Break always hold one more entry
                        ' than the break count, which is what makes the k + 1 reads in the output
                        ' loop valid.
                        ReDim Preserve YearCheck(BreakpointCount)
                        YearCheck(BreakpointCount) = j
                        ReDim Preserve SlopeTraceL(BreakpointCount)
                        SlopeTraceL(BreakpointCount) = Math.Round(Slope, 4)
                        ReDim Preserve SD_Break(BreakpointCount)
                        SD_Break(BreakpointCount) = Math.Round(SD_xy, 4)
                        Exit Do
                    End If
                Loop

                'BreakpointCount holds the number of breakpoints found

                BreakpointTotal = BreakpointCount

                If BreakpointTotal = 0 Then
                    'Output for all breakpoint detection mode if none are detected
                    For q = SegmentIdentifier To j
                        Select Case DoubleMass_InputFormat
                            Case Is = 1
                                PrintLine(1, Year(q) & vbTab & Month(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                            Case Is = 2
                                PrintLine(1, Year(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                        End Select
                    Next q
                ElseIf BreakpointTotal > 0 Then
                    SegmentIdentifier = 0
                    For k = 0 To (BreakpointCount - 1)
                        ' j is the last index of the k-th segment. Rows before it print plain, row
                        ' j prints with the break flag, and the next segment's rows start at j +
                        ' 1.
                        j = YearCheck(k)
                        For q = SegmentIdentifier To (j - 1)
                            Select Case DoubleMass_InputFormat
                                Case Is = 1
                                    PrintLine(1, Year(q) & vbTab & Month(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                                Case Is = 2
                                    PrintLine(1, Year(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                            End Select
                        Next q

                        'The t-statistic is used to identify probability that the two slopes 
                        'represent significantly different slopes.
                        t_stat = ((SlopeTraceL(k) - SlopeTraceL(k + 1)) / ((SD_Break(k) ^ 2 + SD_Break(k + 1) ^ 2) ^ 0.5))
                        ' The slopes and errors used in t_stat were already rounded to four
                        ' decimals when stored. If the CDF call throws, p is set to 0 and is then
                        ' printed as p < 0.0001.
                        Try
                            ' returns the value at any x-value 
                            BreakProb = NormalDist.CumulativeDistribution(t_stat)
                        Catch exp As Exception
                            BreakProb = 0
                        End Try
                        ' This gives a two-sided p-value by taking the tail beyond |t| and
                        ' doubling it. Example: t = 1.96 gives a CDF of 0.975, a tail of 0.025 and
                        ' p = 0.05; t = -1.96 gives a CDF of 0.025 directly and the same p.
                        If t_stat > 0 Then
                            BreakProb = 1 - BreakProb
                        End If
                        BreakProb = BreakProb * 2
                        BreakProb = Math.Round(BreakProb, 4)

                        ' i is 1 only when the last point was folded into the final segment. In
                        ' that case only the last break is marked "#" and all the others "*".
                        Select Case i
                            Case Is = 0
                                ' A p that rounds to 0 at four decimals is written as "p < 0.0001"
                                ' rather than "p = 0".
                                If BreakProb = 0 Then
                                    Select Case DoubleMass_InputFormat
                                        Case Is = 1
                                            PrintLine(1, Year(j) & vbTab & Month(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                        Case Is = 2
                                            PrintLine(1, Year(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                    End Select
                                Else
                                    Select Case DoubleMass_InputFormat
                                        Case Is = 1
                                            PrintLine(1, Year(j) & vbTab & Month(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                        Case Is = 2
                                            PrintLine(1, Year(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                    End Select
                                End If
                            Case Is = 1
                                If k = BreakpointCount - 1 Then
                                    If BreakProb = 0 Then
                                        Select Case DoubleMass_InputFormat
                                            Case Is = 1
                                                PrintLine(1, Year(j) & vbTab & Month(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "# p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                            Case Is = 2
                                                PrintLine(1, Year(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "# p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                        End Select
                                    Else
                                        Select Case DoubleMass_InputFormat
                                            Case Is = 1
                                                PrintLine(1, Year(j) & vbTab & Month(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "# p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                            Case Is = 2
                                                PrintLine(1, Year(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "# p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                        End Select
                                    End If
                                Else
                                    If BreakProb = 0 Then
                                        Select Case DoubleMass_InputFormat
                                            Case Is = 1
                                                PrintLine(1, Year(j) & vbTab & Month(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                            Case Is = 2
                                                PrintLine(1, Year(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                        End Select
                                    Else
                                        Select Case DoubleMass_InputFormat
                                            Case Is = 1
                                                PrintLine(1, Year(j) & vbTab & Month(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                            Case Is = 2
                                                PrintLine(1, Year(j) & vbTab & Math.Round(StationX_CumSum(j), 2) & vbTab & Math.Round(StationY_CumSum(j), 2) & vbTab & "* p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                        End Select
                                    End If
                                End If
                        End Select
                        SegmentIdentifier = j + 1

                    Next k

                    ' Output rest of data for detection type 1

                    For q = SegmentIdentifier To (n - 1)
                        Select Case DoubleMass_InputFormat
                            Case Is = 1
                                PrintLine(1, Year(q) & vbTab & Month(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                            Case Is = 2
                                PrintLine(1, Year(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                        End Select
                    Next q
                End If
            End If

            If DoubleMass_BreakpointType = 2 Then

                ' Identifies where the rows are broken

                ReDim ValueCheck(n - 1)
                k = 0
                ' This finds the index of the suspected breakpoint among the recorded rows. Rows
                ' dropped as -99 cannot match. If the date matches more than one row the last one
                ' wins, and if none matches DateCheck stays 0.
                For q = 0 To n - 1
                    ValueCheck(q) = k
                    Select Case DoubleMass_InputFormat
                        Case Is = 1
                            If DoubleMass_BreakpointYear = Year(q) Then
                                If DoubleMass_BreakpointMonth = Month(q) Then
                                    DateCheck = q
                                    k = 1
                                End If
                            End If
                        Case Is = 2
                            If DoubleMass_BreakpointYear = Year(q) Then
                                DateCheck = q
                                k = 1
                            End If
                    End Select
                Next q

                If k = 0 Or DateCheck < 2 Or DateCheck > n - 4 Then
                    MsgBox("Unable to analyze the suspected breakpoint.  Make sure its date is within the analysis period, is not a missing value, and leaves at least three points on each side.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
                    sr.Close()
                    FileClose(1)
                    DoubleMass_Exception = 1
                    Exit Sub
                End If

                ' Calculates the correlation coefficient (r)
                For q = 0 To n - 1
                    ' StationX_CumSum(n - 1) is the total of all recorded values, so dividing it
                    ' by n gives the same mean used in detection mode.
                    SS_xy = SS_xy + (StationX(q) - StationX_CumSum(n - 1) / n) * (StationY(q) - StationY_CumSum(n - 1) / n)
                    SS_X = SS_X + (StationX(q) - StationX_CumSum(n - 1) / n) ^ 2
                    SS_Y = SS_Y + (StationY(q) - StationY_CumSum(n - 1) / n) ^ 2
                Next q

                ER = SS_xy / ((SS_X ^ 0.5) * (SS_Y ^ 0.5))
                ER = Math.Round(ER, 3)
                ' Printing the header information

                PrintLine(1, "")
                PrintLine(1, "r = " & ER)
                PrintLine(1, "")
                Select Case DoubleMass_InputFormat
                    Case Is = 1
                        PrintLine(1, "Year" & vbTab & "Month" & vbTab & DoubleMass_StationName1 & vbTab & DoubleMass_StationName2 & vbTab & "Flag")
                    Case Is = 2
                        PrintLine(1, "Year" & vbTab & DoubleMass_StationName1 & vbTab & DoubleMass_StationName2 & vbTab & "Flag")
                End Select

                'Analyzes data before and after the suspected date

                SegmentIdentifier = 0
                ' The first pass fits indices 0 to DateCheck, so the breakpoint row belongs to the
                ' earlier segment. The second pass, set up at the end of the loop body, fits
                ' DateCheck + 1 to n - 1.
                j = DateCheck

                ReDim SlopeTraceL(1)
                ReDim SD_Break(1)
                For q = 0 To 1
                    StationX_SumTotal = 0
                    StationY_SumTotal = 0
                    SST_xy = 0
                    SST_x = 0
                    SST_y = 0
                    SS_xy = 0
                    SS_X = 0

                    DP = j - SegmentIdentifier + 1
                    For r = SegmentIdentifier To j
                        StationX_SumTotal = StationX_SumTotal + StationX_CumSum(r)
                        StationY_SumTotal = StationY_SumTotal + StationY_CumSum(r)
                        SST_xy = SST_xy + (StationX_CumSum(r) * StationY_CumSum(r))
                        SST_x = SST_x + (StationX_CumSum(r) ^ 2)
                        SST_y = SST_y + (StationY_CumSum(r) ^ 2)
                    Next r

                    SS_xy = SST_xy - StationX_SumTotal * StationY_SumTotal / DP
                    SS_X = SST_x - (StationX_SumTotal ^ 2) / DP

                    Slope = SS_xy / SS_X
                    bmean = (StationY_SumTotal - Slope * StationX_SumTotal) / DP
                    SDDoubleMass_Sum = SST_y - bmean * StationY_SumTotal - (Slope * SST_xy)
                    SD_xy = ((SDDoubleMass_Sum / (DP - 2)) ^ 0.5) / SS_X ^ 0.5
                    SlopeTraceL(q) = Math.Round(Slope, 4)
                    SD_Break(q) = Math.Round(SD_xy, 4)
                    ' These two assignments set up the second pass and have no effect after it.
                    SegmentIdentifier = DateCheck + 1
                    j = n - 1
                Next q
                ' This is the same two-sided test as in detection mode, applied to the single pair
                ' of segments.
                t_stat = (SlopeTraceL(0) - SlopeTraceL(1)) / ((SD_Break(0) ^ 2 + SD_Break(1) ^ 2) ^ 0.5)
                Try
                    BreakProb = NormalDist.CumulativeDistribution(t_stat)
                Catch exp As Exception
                    BreakProb = 0
                End Try

                If t_stat > 0 Then
                    BreakProb = 1 - BreakProb
                End If
                BreakProb = BreakProb * 2
                BreakProb = Math.Round(BreakProb, 4)

                k = 0

                For q = 0 To n - 1
                    ' Only the suspected row carries the flag. k is still 0 there, so Slope 1 is
                    ' the segment before the row and Slope 2 the segment after it.
                    If q = DateCheck Then
                        If BreakProb = 0 Then
                            Select Case DoubleMass_InputFormat
                                Case Is = 1
                                    PrintLine(1, Year(q) & vbTab & Month(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                Case Is = 2
                                    PrintLine(1, Year(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & "* p < 0.0001, Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                            End Select
                        Else
                            Select Case DoubleMass_InputFormat
                                Case Is = 1
                                    PrintLine(1, Year(q) & vbTab & Month(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & "* p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                                Case Is = 2
                                    PrintLine(1, Year(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & "* p = " & BreakProb & ", Slope 1 = " & SlopeTraceL(k) & ", Slope 2 = " & SlopeTraceL(k + 1))
                            End Select
                        End If
                        k = 1
                    Else
                        Select Case DoubleMass_InputFormat
                            Case Is = 1
                                PrintLine(1, Year(q) & vbTab & Month(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                            Case Is = 2
                                PrintLine(1, Year(q) & vbTab & Math.Round(StationX_CumSum(q), 2) & vbTab & Math.Round(StationY_CumSum(q), 2) & vbTab & " ")
                        End Select
                    End If
                Next q
            End If

            ' This is the extra step that TotalData allows for, reported after the output has been
            ' written.
            p = p + 1
            count = CInt(Math.Min(p / Math.Max(TotalData, 1), 1) * 100) ' calculate percentage
            BackgroundRun.ReportProgress(count)
            sr.Close()
            FileClose(1)
        End If


    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' e.ProgressPercentage must lie between 0 and 100, the bar's range.
        Me.ProgressBar.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        'Determines if the operation was completed successfully or not
        If e.Error IsNot Nothing Then
            DoubleMass_Exception = 1
        End If
        Select Case DoubleMass_Exception
            Case Is = 0
                ' Only a successful run opens a chart. DoubleMassFigDisp is set to 1 when the
                ' chart form is created, so a run while it is 1 gets a message instead of a second
                ' chart.
                Me.Status_Label.Text = "Status:  Run Completed Successfully"
                ' checks if form is already open
                If DoubleMassFigDisp = 0 Then

                    'Figure window is classified as an Integer (either 0 [= hidden] or 1 [= displayed])
                    'and is changed appropriately.
                    DoubleMassFigDisp = 1

                    'The main form displays results injn MDI children windows
                    Dim DoubleMassGraph As New DoubleMassFig
                    DoubleMassGraph.MdiParent = MainParent
                    DoubleMassGraph.Show()
                Else
                    'This assures that at most there is one instance of the form and graph
                    MsgBox("Only one time series can be displayed at a time.  Please close the displayed time series, and run the Double Mass Analysis tool again.", vbOKOnly + vbCritical, "ZALVEBEX Tools - Double Mass Analysis")
                End If
            Case Is = 1
                Me.Status_Label.Text = "Status:  Run Failed"
        End Select
        ' This runs after either outcome, so the form is ready for another run.
        Me.Run.Enabled = True
        Me.ProgressBar.Value = 0

    End Sub

    Private Sub DoubleMass_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        DoubleMassDisp = 0
    End Sub

End Class
