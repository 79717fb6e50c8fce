' Totals precipitation from a tab-separated text file whose records carry year, month and, for
' daily data, day columns, and writes tab-separated totals to an output file. The input handlers
' parse text boxes into form fields and flag bad entries through the EntryError provider.
' Run_Click validates all entries, copies the control states into integer flags and starts the
' BackgroundRun worker. BackgroundRun_DoWork reads only those fields. It produces either per-month
' totals for chosen months or totals over a start-to-end month range that may wrap past December,
' reporting progress as it goes. RunWorkerCompleted then shows the outcome from
' PrecipTotals_Exception and re-enables the form.
Imports System.IO

Public Class PrecipTotals

    ''' <summary>
    ''' Both paths are set only through the file dialogs; Run_Click requires both and refuses the
    ''' same path string for input and output.
    ''' </summary>
    Dim PrecipTotals_Input As String
    Dim PrecipTotals_Output As String
    ''' <summary>
    ''' One-based row number typed by the user; DoWork skips the rows before it before reading
    ''' records.
    ''' </summary>
    Dim PrecipTotals_RowStart As Integer
    ''' <summary>
    ''' One-based column of the precipitation value; DoWork indexes each split record with this
    ''' value minus 1, so column 4 reads split(3).
    ''' </summary>
    Dim PrecipTotals_PrecipColumn As Integer
    Dim PrecipTotals_ModRowStart As Integer
    ''' <summary>
    ''' Integer flags (1 or 0) copied from the controls in Run_Click just before the worker starts,
    ''' so DoWork, which runs on a worker thread, reads plain fields instead of controls.
    ''' </summary>
    Dim PrecipTotals_DailyPrecipButton As Integer
    Dim PrecipTotals_MonthlyPrecipButton As Integer
    Dim PrecipTotals_ErrorBars As Integer
    ''' <summary>
    ''' One-based column of the error value, used like PrecipTotals_PrecipColumn and read only when
    ''' error bars are on.
    ''' </summary>
    Dim PrecipTotals_ErrorColumn As Integer
    Dim PrecipTotals_ComputeMonth As Integer
    Dim PrecipTotals_ComputeRange As Integer
    ''' <summary>
    ''' Twelve entries, index 0 for January through 11 for December; 1 means that month is written
    ''' in per-month mode, where DoWork looks up a record's month number r at index r - 1.
    ''' </summary>
    Dim PrecipTotals_Month(11) As Integer
    ''' <summary>
    ''' Combo box indexes; index 0 is the empty choice Run_Click rejects, so valid values 1 to 12
    ''' equal month numbers.
    ''' </summary>
    Dim PrecipTotals_StartMonth As Integer
    Dim PrecipTotals_EndMonth As Integer
    ''' <summary>
    ''' Threshold: only values strictly greater than it are added to totals and counted as days.
    ''' </summary>
    Dim PrecipTotals_PrecipCount As Double
    ''' <summary>
    ''' When 1, a value of exactly -1 counts as a day without adding to the total.
    ''' </summary>
    Dim PrecipTotals_Minus1Check As Integer
    Dim PrecipTotals_Header As String
    ''' <summary>
    ''' 0 after a successful run, 1 when DoWork hit a read error or threw; RunWorkerCompleted picks
    ''' the status text from it.
    ''' </summary>
    Dim PrecipTotals_Exception As Integer

    Private Sub PrecipAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Index 0 on both month combos is the unselected state that Run_Click checks for.
        StartMonth.SelectedIndex = 0
        EndMonth.SelectedIndex = 0
        ' Default threshold of 0, so any positive amount counts until the user types another
        ' value.
        PrecipTotals_PrecipCount = 0.0

        ' Points the form's help provider at SyriZaUG.
        SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

    ''' <summary>
    ''' Paints a diagonal white-to-slate-gray gradient over the client area after the base painting;
    ''' the brush is disposed each time because OnPaint runs on every repaint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        Dim linGBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
            Color.White, Color.LightSlateGray)

        e.Graphics.FillRectangle(linGBrush, Me.ClientRectangle)
        linGBrush.Dispose()

    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click

        'Clear any existing error message
        Me.EntryError.SetError(InputFileLocation, "")
        ' The output error is cleared too, because the same-path error is placed on
        ' OutputFileLocation and picking a new input can resolve it.
        Me.EntryError.SetError(OutputFileLocation, "")

        Dim ofd As New OpenFileDialog

        ofd.Title = "Select Precipitation Input File"
        ofd.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If InputFileLocation.Text <> "" Then
            ' Reopens in the folder of the previous choice; the text box is only filled from
            ' PrecipTotals_Input, so a non-empty box means the field holds a path.
            ofd.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipTotals_Input)
        End If

        ' A cancelled dialog leaves the previous path and text unchanged.
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            PrecipTotals_Input = ofd.FileName
            InputFileLocation.Text = PrecipTotals_Input
            ' Moves the caret to the end so the file name, not the start of a long path, is
            ' visible.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length

        End If

    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged

        'Clear any existing error message
        Me.EntryError.SetError(DataRowStart, "")

        If DataRowStart.Text <> "" Then
            Try
                ' The implicit String-to-Integer conversion throws on text such as "3a", leaving
                ' the previous value in the field; the error text set here makes Run_Click stop,
                ' since it checks GetError. Clearing the box also keeps the old value, but
                ' Run_Click checks for empty text.
                PrecipTotals_RowStart = DataRowStart.Text 'Assign text box value to a variable
            Catch ex As Exception
                Me.EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub PrecipColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrecipColumn.TextChanged

        'Clear any existing error message
        Me.EntryError.SetError(PrecipColumn, "")

        If PrecipColumn.Text <> "" Then
            Try
                ' Same parse-and-flag pattern as the start row.
                PrecipTotals_PrecipColumn = PrecipColumn.Text 'Assign text box value to a variable
            Catch ex As Exception
                Me.EntryError.SetError(PrecipColumn, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub DailyPrecipButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyPrecipButton.CheckedChanged

        'Don't clear the error message because it makes the screen flash when some one clicks around
        If DailyPrecipButton.Checked = True Then
            ' Daily data re-enables the -1 option and the per-month computation that the monthly
            ' handler disables.
            Minus1Check.Enabled = True
            ComputeMonth.Enabled = True
        End If


    End Sub

    Private Sub MonthlyPrecipButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyPrecipButton.CheckedChanged

        'Don't clear the error message because it makes the screen flash when some one clicks around
        If Minus1Check.Checked = True Then
            Minus1Check.Checked = False
        End If

        If MonthlyPrecipButton.Checked = True Then

            Minus1Check.Enabled = False
            ' Monthly data supports only range totals. Unchecking ComputeMonth raises its own
            ' handler, which disables the month boxes as well. Their Checked states and
            ' PrecipTotals_Month entries stay as they are but are read only in per-month mode.
            ComputeMonth.Checked = False

            CheckJan.Enabled = False
            CheckFeb.Enabled = False
            CheckMar.Enabled = False
            CheckApr.Enabled = False
            CheckMay.Enabled = False
            CheckJun.Enabled = False
            CheckJul.Enabled = False
            CheckAug.Enabled = False
            CheckSep.Enabled = False
            CheckOct.Enabled = False
            CheckNov.Enabled = False
            CheckDec.Enabled = False

            ComputeMonth.Enabled = False

        End If

    End Sub

    Private Sub ErrorBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorBars.CheckedChanged

        'Don't clear the error message because it makes the screen flash when some one clicks around

        Select Case ErrorBars.Checked
            Case False
                ErrorColumn_Label.Enabled = False
                ErrorColumn.Enabled = False
                DailyPrecipButton.Enabled = True
            Case True
                ErrorColumn_Label.Enabled = True
                ErrorColumn.Enabled = True
                MonthlyPrecipButton.Checked = True
                DailyPrecipButton.Enabled = False
            Case Else
        End Select

    End Sub

    Private Sub ErrorColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorColumn.TextChanged

        'Clear any existing error message
        Me.EntryError.SetError(ErrorColumn, "")

        If ErrorColumn.Text <> "" Then
            Try
                ' Same parse-and-flag pattern, for the error column.
                PrecipTotals_ErrorColumn = ErrorColumn.Text 'Assign text box value to a variable
            Catch ex As Exception
                Me.EntryError.SetError(ErrorColumn, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub ComputeMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeMonth.CheckedChanged

        'Don't clear the error message because it makes the screen flash when some one clicks around

        Select Case ComputeMonth.Checked
            Case False
                CheckJan.Enabled = False
                CheckFeb.Enabled = False
                CheckMar.Enabled = False
                CheckApr.Enabled = False
                CheckMay.Enabled = False
                CheckJun.Enabled = False
                CheckJul.Enabled = False
                CheckAug.Enabled = False
                CheckSep.Enabled = False
                CheckOct.Enabled = False
                CheckNov.Enabled = False
                CheckDec.Enabled = False
            Case True
                CheckJan.Enabled = True
                CheckFeb.Enabled = True
                CheckMar.Enabled = True
                CheckApr.Enabled = True
                CheckMay.Enabled = True
                CheckJun.Enabled = True
                CheckJul.Enabled = True
                CheckAug.Enabled = True
                CheckSep.Enabled = True
                CheckOct.Enabled = True
                CheckNov.Enabled = True
                CheckDec.Enabled = True
            Case Else
        End Select

    End Sub

    Private Sub CheckJan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJan.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckJan.Checked Then
            PrecipTotals_Month(0) = 1
        Else
            PrecipTotals_Month(0) = 0
        End If

    End Sub

    Private Sub CheckFeb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFeb.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckFeb.Checked Then
            PrecipTotals_Month(1) = 1
        Else
            PrecipTotals_Month(1) = 0
        End If

    End Sub

    Private Sub CheckMar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMar.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckMar.Checked Then
            PrecipTotals_Month(2) = 1
        Else
            PrecipTotals_Month(2) = 0
        End If

    End Sub

    Private Sub CheckApr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckApr.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckApr.Checked Then
            PrecipTotals_Month(3) = 1
        Else
            PrecipTotals_Month(3) = 0
        End If

    End Sub

    Private Sub CheckMay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMay.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckMay.Checked Then
            PrecipTotals_Month(4) = 1
        Else
            PrecipTotals_Month(4) = 0
        End If

    End Sub

    Private Sub CheckJun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJun.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckJun.Checked Then
            PrecipTotals_Month(5) = 1
        Else
            PrecipTotals_Month(5) = 0
        End If

    End Sub

    Private Sub CheckJul_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJul.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckJul.Checked Then
            PrecipTotals_Month(6) = 1
        Else
            PrecipTotals_Month(6) = 0
        End If

    End Sub

    Private Sub CheckAug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAug.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckAug.Checked Then
            PrecipTotals_Month(7) = 1
        Else
            PrecipTotals_Month(7) = 0
        End If

    End Sub

    Private Sub CheckSep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSep.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckSep.Checked Then
            PrecipTotals_Month(8) = 1
        Else
            PrecipTotals_Month(8) = 0
        End If

    End Sub

    Private Sub CheckOct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOct.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckOct.Checked Then
            PrecipTotals_Month(9) = 1
        Else
            PrecipTotals_Month(9) = 0
        End If

    End Sub

    Private Sub CheckNov_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNov.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckNov.Checked Then
            PrecipTotals_Month(10) = 1
        Else
            PrecipTotals_Month(10) = 0
        End If

    End Sub

    Private Sub CheckDec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDec.CheckedChanged

        'Clear any existing error message
        Me.EntryError.SetError(CheckJun, "")

        If CheckDec.Checked Then
            PrecipTotals_Month(11) = 1
        Else
            PrecipTotals_Month(11) = 0
        End If

    End Sub

    Private Sub ComputeRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeRange.CheckedChanged

        'Don't clear the error message because it makes the screen flash when some one clicks around

        Select Case ComputeRange.Checked
            Case False
                StartMonth.Enabled = False
                EndMonth.Enabled = False
            Case True
                StartMonth.Enabled = True
                EndMonth.Enabled = True
            Case Else
        End Select

    End Sub

    Private Sub StartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonth.SelectedIndexChanged

        'Clear any existing error message
        Me.EntryError.SetError(StartMonth, "")
        ' Both errors are cleared because the same-month error sits on EndMonth and either combo
        ' can resolve it.
        Me.EntryError.SetError(EndMonth, "")

        ' Stored directly as a month number because index 0 is the empty entry: choosing March at
        ' index 3 stores 3.
        PrecipTotals_StartMonth = StartMonth.SelectedIndex

    End Sub

    Private Sub EndMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonth.SelectedIndexChanged

        'Clear any existing error message
        Me.EntryError.SetError(StartMonth, "")
        Me.EntryError.SetError(EndMonth, "")

        PrecipTotals_EndMonth = EndMonth.SelectedIndex

    End Sub

    Private Sub PrecipCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrecipCount.TextChanged

        'Clear any existing error message
        Me.EntryError.SetError(PrecipCount, "")

        If PrecipCount.Text <> "" Then
            Try
                ' Converted to Double, so decimal thresholds such as 0.01 are accepted; text that
                ' fails to convert is flagged like the integer fields.
                PrecipTotals_PrecipCount = PrecipCount.Text
            Catch ex As Exception
                Me.EntryError.SetError(PrecipCount, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        'Clear any existing error message
        Me.EntryError.SetError(OutputFileLocation, "")

        Dim sfd As New SaveFileDialog

        sfd.Title = "Select Location and Enter Name for Output File"
        sfd.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If OutputFileLocation.Text <> "" Then
            ' Same reopening behaviour as the input dialog; a cancelled dialog keeps the previous
            ' output path.
            sfd.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipTotals_Output)
        End If

        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then

            PrecipTotals_Output = sfd.FileName
            OutputFileLocation.Text = PrecipTotals_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length

        End If

    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        'Clear any existing error message
        Me.EntryError.SetError(HeaderInfo, "")
        ' Written as the first line of the output; Run_Click requires it to be non-empty.
        PrecipTotals_Header = HeaderInfo.Text 'Assign text box value to a variable

    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        ' Checks run in a fixed order and stop at the first problem, each placing its message on
        ' the offending control.
        If PrecipTotals_Input = "" Then
            Me.EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If

        If DataRowStart.Text = "" Then
            Me.EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        End If
        ' The GetError checks catch parse failures left by the TextChanged handlers, since the
        ' fields then hold stale values.
        If Me.EntryError.GetError(DataRowStart) <> "" Then Exit Sub

        If PrecipColumn.Text = "" Then
            Me.EntryError.SetError(PrecipColumn, "Required input data information missing.")
            Exit Sub
        End If
        If Me.EntryError.GetError(PrecipColumn) <> "" Then Exit Sub

        If ErrorBars.Checked = True Then
            If ErrorColumn.Text = "" Then
                Me.EntryError.SetError(ErrorColumn, "Required input data information missing.")
                Exit Sub
            End If
            If Me.EntryError.GetError(ErrorColumn) <> "" Then Exit Sub
        End If

        If ComputeMonth.Checked = False And ComputeRange.Checked = False Then
            Me.EntryError.SetError(ComputeRange, "Required computation type not selected.")
            Exit Sub
        End If
        ' Once a computation type is chosen, any earlier message about it is removed.
        Me.EntryError.SetError(ComputeRange, "")

        If ComputeMonth.Checked = True Then

            If CheckJan.Checked = False And _
            CheckFeb.Checked = False And _
            CheckMar.Checked = False And _
            CheckApr.Checked = False And _
            CheckMay.Checked = False And _
            CheckJun.Checked = False And _
            CheckJul.Checked = False And _
            CheckAug.Checked = False And _
            CheckSep.Checked = False And _
            CheckOct.Checked = False And _
            CheckNov.Checked = False And _
            CheckDec.Checked = False Then
                Me.EntryError.SetError(CheckJun, "Required month(s) not selected.")
                Exit Sub
            End If

        End If

        If ComputeRange.Checked = True Then

            ' Index 0 is the empty entry.
            If StartMonth.SelectedIndex = 0 Then
                Me.EntryError.SetError(StartMonth, "Required start month not selected.")
                Exit Sub
            End If

            If EndMonth.SelectedIndex = 0 Then
                Me.EntryError.SetError(EndMonth, "Required end month not selected.")
                Exit Sub
            End If

            ' Only identical months are rejected; a range such as start 5, end 4, which wraps
            ' through all twelve months, is allowed.
            If StartMonth.SelectedIndex = EndMonth.SelectedIndex Then
                Me.EntryError.SetError(EndMonth, "Start and end months cannot be the same.")
                Exit Sub
            End If

        End If

        If PrecipCount.Text = "" Then
            Me.EntryError.SetError(PrecipCount, "Required precipitation amount data missing.")
            Exit Sub
        End If
        If Me.EntryError.GetError(PrecipCount) <> "" Then Exit Sub

        If PrecipTotals_Output = "" Then
            Me.EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If

        If PrecipTotals_Input = PrecipTotals_Output Then
            Me.EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            Me.EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        ' The form stays disabled while the worker runs and is re-enabled in RunWorkerCompleted,
        ' so the fields the worker reads cannot change mid-run.
        Run.Enabled = False
        Me.Enabled = False
        Status_Label.Text = "Status:  Running..."

        ' Reset so a failure from an earlier run does not mark this one.
        PrecipTotals_Exception = 0

        If DailyPrecipButton.Checked = True Then
            PrecipTotals_DailyPrecipButton = 1
        Else
            PrecipTotals_DailyPrecipButton = 0
        End If

        If MonthlyPrecipButton.Checked = True Then
            PrecipTotals_MonthlyPrecipButton = 1
        Else
            PrecipTotals_MonthlyPrecipButton = 0
        End If

        If ErrorBars.Checked = True Then
            PrecipTotals_ErrorBars = 1
        Else
            PrecipTotals_ErrorBars = 0
        End If

        If ComputeMonth.Checked = True Then
            PrecipTotals_ComputeMonth = 1
        Else
            PrecipTotals_ComputeMonth = 0
        End If

        If ComputeRange.Checked = True Then
            PrecipTotals_ComputeRange = 1
        Else
            PrecipTotals_ComputeRange = 0
        End If

        If Minus1Check.Checked = True Then
            PrecipTotals_Minus1Check = 1
        Else
            PrecipTotals_Minus1Check = 0
        End If

        'Run program in the background
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Opens the output as file number 1, writes the header and a blank
    ''' line, counts the input lines for progress, rewinds and skips to the data, then runs the
    ''' per-month and/or range section according to the flags. Each record is split on tabs: column
    ''' 1 year, column 2 month, column 3 day.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Sub to actually do the run
        Dim i, j, k, m, n, r As Integer
        Dim p As Integer
        ' 0 until the first record has been handled, then 1.
        Dim LoopLayer As Integer = 0
        Dim str As String
        Dim sr As StreamReader
        Dim count As Integer
        Dim split() As String
        Dim PrecipMonthly, PrecipMonthlyError As Double
        ' ErrorCount becomes the Flags column: records with -99 plus, in range mode, estimated
        ' records absent before the first or after the last record.
        Dim ErrorCount As Integer = 0
        Dim DayCount As Integer
        Dim FinalDay As Integer
        ' MonthCheck is 1 while records fall inside the range; MonthStarted is 1 when the previous
        ' record was in the start month.
        Dim MonthCheck As Integer
        Dim MonthStarted As Integer
        ' Number of valid error-column values in the current range; 0 makes the output show -99
        ' for the error.
        Dim YearI As Integer

        ' Opened before the Try, so if the output cannot be opened the exception leaves DoWork
        ' directly and reaches RunWorkerCompleted through e.Error.
        FileOpen(1, PrecipTotals_Output, OpenMode.Output)
        Try

        PrintLine(1, PrecipTotals_Header)
        PrintLine(1, "")

        'read entire file get number of lines
        sr = New StreamReader(PrecipTotals_Input)

        count = 0
        i = 0
        ' i ends as the total line count, the progress denominator.
        Do While sr.Peek <> -1 'create the count variable by going through the entire file
            str = sr.ReadLine
            i = i + 1
        Loop

        ' StreamReader reads ahead into a buffer, so the buffer must be discarded along with
        ' seeking the stream back to the start; otherwise ReadLine would return leftover buffered
        ' text.
        sr.DiscardBufferedData()
        sr.BaseStream.Seek(0, SeekOrigin.Begin)

        ' Skips RowStart - 1 lines and shrinks i by the same amount so progress covers only the
        ' remaining lines.
        If PrecipTotals_RowStart <> 1 Then 'find the row number to start reading the dataset
            For k = 0 To PrecipTotals_RowStart - 2
                str = sr.ReadLine
            Next k
            i = i - (PrecipTotals_RowStart - 1)
        End If
        str = sr.ReadLine
        count = count + 1

        ' Per-month mode: consecutive records with the same month number form one group, and a
        ' group produces a line only when its month is set in PrecipTotals_Month.
        If PrecipTotals_ComputeMonth = 1 Then

            PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Amounts" & vbTab & "Days" & vbTab & "Flags")

            PrecipMonthly = 0.0
            DayCount = 0
            Try

                Do While sr.Peek <> -1
                    str = sr.ReadLine
                    split = str.Split(vbTab)

                    If LoopLayer = 1 Then

                        ' A record whose month differs from r closes the previous group, which is
                        ' written only if that month is selected; totals then reset and this
                        ' record starts the new group.
                        If r <> CDbl(split(1)) Then

                            If PrecipTotals_Month(r - 1) = 1 Then
                                PrecipMonthly = Math.Round(PrecipMonthly, 2)
                                PrintLine(1, m & vbTab & r & vbTab & PrecipMonthly & vbTab & DayCount & vbTab & ErrorCount)
                            End If

                            m = split(0) 'Flag to keep track of the right values in the loop
                            r = split(1)
                            n = split(2)
                            PrecipMonthly = 0.0
                            DayCount = 0
                            ErrorCount = 0

                            ' Example with threshold 0: 0.25 is added and counted as a day, 0 is
                            ' not.
                            If CDbl(split(PrecipTotals_PrecipColumn - 1)) > PrecipTotals_PrecipCount Then
                                PrecipMonthly = PrecipMonthly + CDbl(split(PrecipTotals_PrecipColumn - 1))
                                DayCount = DayCount + 1
                            End If

                            ' -1 is counted as a day but not added to the amount.
                            If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -1 And PrecipTotals_Minus1Check = 1 Then
                                DayCount = DayCount + 1
                            End If

                            ' -99 marks a missing value; this record is the first of its group, so
                            ' the count is set rather than incremented.
                            If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -99 Then
                                ErrorCount = 1
                            End If

                        Else

                            ' Same month: only the day is updated, for the error message.
                            n = split(2)

                            If CDbl(split(PrecipTotals_PrecipColumn - 1)) > PrecipTotals_PrecipCount Then
                                PrecipMonthly = PrecipMonthly + CDbl(split(PrecipTotals_PrecipColumn - 1))
                                DayCount = DayCount + 1
                            End If

                            If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -1 And PrecipTotals_Minus1Check = 1 Then
                                DayCount = DayCount + 1
                            End If

                            If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -99 Then
                                ErrorCount = ErrorCount + 1
                            End If

                        End If

                    End If

                    ' Starts the first group without writing anything. This test comes after the
                    ' LoopLayer = 1 branch, so the first record is not processed twice.
                    If LoopLayer = 0 Then

                        m = split(0) 'Flag to keep track of the right values in the loop
                        r = split(1)
                        n = split(2)
                        LoopLayer = 1

                        If CDbl(split(PrecipTotals_PrecipColumn - 1)) > PrecipTotals_PrecipCount Then
                            PrecipMonthly = PrecipMonthly + CDbl(split(PrecipTotals_PrecipColumn - 1))
                            DayCount = DayCount + 1
                        End If

                        If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -1 And PrecipTotals_Minus1Check = 1 Then
                            DayCount = DayCount + 1
                        End If

                        If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -99 Then
                            ErrorCount = 1
                        End If

                    End If

                    count = count + 1
                    ' count / i is floating division rounded into the integer j: count 50 with i
                    ' 200 reports 25 percent.
                    j = (count / i) * 100
                    BackgroundRun.ReportProgress(j)

                Loop

            Catch ex As Exception

                ' m still 0 means no record was parsed yet, which points to a wrong start row.
                ' Files are closed and the failure flag set here, and Exit Sub skips the closing
                ' after the outer Try.
                If m <> 0 Then 'Make sure that there isn't a problem in the header information
                    MsgBox("Error reading the precipitation data at or near the following Year/Month/Day:  " & m & "/" & r & "/" & n & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Totals")
                Else
                    MsgBox("Error reading the precipitation data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Totals")
                End If
                FileClose(1)
                sr.Close()
                PrecipTotals_Exception = 1
                Exit Sub
            End Try

            ' The last group has no following record to close it, so it is written here; r > 0
            ' guards against an empty data section, where r is 0. Print writes no line end.
            If r > 0 AndAlso PrecipTotals_Month(r - 1) = 1 Then
                PrecipMonthly = Math.Round(PrecipMonthly, 2)
                Print(1, m & vbTab & r & vbTab & PrecipMonthly & vbTab & DayCount & vbTab & ErrorCount)
            End If

        End If

        ' Range mode: one output line per pass through the range, labelled with a year; the
        ' columns depend on data type and error bars.
        If PrecipTotals_ComputeRange = 1 Then

            'Headers
            If PrecipTotals_DailyPrecipButton = 1 Then
                PrintLine(1, "Year" & vbTab & "Amounts" & vbTab & "Days" & vbTab & "Flags")
            End If

            If PrecipTotals_MonthlyPrecipButton = 1 Then

                If PrecipTotals_ErrorBars = 1 Then
                    PrintLine(1, "Year" & vbTab & "Amounts" & vbTab & "Error" & vbTab & "Flags")
                Else
                    PrintLine(1, "Year" & vbTab & "Amounts" & vbTab & "Flags")
                End If

            End If

            PrecipMonthlyError = 0.0
            DayCount = 0
            PrecipMonthly = 0.0
            YearI = 0
            Try

                Do While sr.Peek <> -1
                    str = sr.ReadLine
                    split = str.Split(vbTab)

                    ' Year and month are read from every record; the day only for daily data.
                    m = split(0)
                    r = split(1)
                    If PrecipTotals_DailyPrecipButton = 1 Then
                        n = split(2)
                    End If

                    ' First record only: if the data begin inside the range but after its start
                    ' month, the records missing from the start month up to that month are added
                    ' to ErrorCount so the first total is flagged.
                    If LoopLayer = 0 Then

                        LoopLayer = 1
                        ' A positive difference is a range within one year; the start month itself
                        ' is excluded because a start-month record opens the range normally below.
                        ' A negative difference wraps past December, and for months 1 to EndMonth
                        ' the range began a year earlier, so m is lowered for the leap-year test.
                        Select Case PrecipTotals_EndMonth - PrecipTotals_StartMonth
                            Case Is > 0

                                If r > PrecipTotals_StartMonth And r <= PrecipTotals_EndMonth Then
                                    MonthCheck = 1
                                End If

                            Case Is < 0

                                If r > PrecipTotals_StartMonth And r <= 12 Then
                                    MonthCheck = 1
                                End If

                                If r >= 1 And r <= PrecipTotals_EndMonth Then
                                    MonthCheck = 1
                                    m = m - 1
                                End If

                        End Select

                        If MonthCheck = 1 Then

                            ' Walks p from the start month to the first record's month, adding
                            ' each month's days and advancing m at December. Example: start 11,
                            ' first record March 2000: m becomes 1999, then Nov 30 + Dec 31 + Jan
                            ' 31 (m 2000) + Feb 29 (2000 is leap) = 121.
                            p = PrecipTotals_StartMonth

                            If PrecipTotals_DailyPrecipButton = 1 Then

                                Do
                                    If p = r Then
                                        Exit Do
                                    Else

                                        If p = 1 Or p = 3 Or p = 5 Or p = 7 Or p = 8 Or p = 10 Or p = 12 Then
                                            ErrorCount = ErrorCount + 31
                                        End If

                                        If p = 4 Or p = 6 Or p = 9 Or p = 11 Then
                                            ErrorCount = ErrorCount + 30
                                        End If

                                        If p = 2 Then
                                            If DateTime.IsLeapYear(m) Then
                                                ErrorCount = ErrorCount + 29
                                            Else
                                                ErrorCount = ErrorCount + 28
                                            End If
                                        End If

                                        If p = 12 Then
                                            p = 1
                                            m = m + 1
                                        Else
                                            p = p + 1
                                        End If

                                    End If

                                Loop

                                If PrecipTotals_ErrorBars = 1 Then
                                    ' Each missing record counts twice, once for the precipitation
                                    ' column and once for the error column.
                                    ErrorCount = ErrorCount * 2
                                End If

                            End If

                            ' One per missing month: start 3 with the first record in month 6 adds
                            ' 3, or 6 with error bars.
                            If PrecipTotals_MonthlyPrecipButton = 1 Then

                                Do
                                    If p = r Then
                                        Exit Do
                                    Else
                                        ErrorCount = ErrorCount + 1
                                        If p = 12 Then
                                            p = 1
                                            m = m + 1
                                        Else
                                            p = p + 1
                                        End If
                                    End If
                                Loop

                                If PrecipTotals_ErrorBars = 1 Then
                                    ErrorCount = ErrorCount * 2
                                End If

                            End If

                        End If

                    End If

                    ' FinalDay is the month after the range end, wrapping 12 to 1; the first
                    ' record in that month closes the range.
                    If PrecipTotals_EndMonth = 12 Then
                        FinalDay = 1
                    Else : FinalDay = PrecipTotals_EndMonth + 1
                    End If

                    ' MonthStarted = 0 matters when FinalDay equals the start month: with start 5
                    ' and end 4, the first May record closes the range and reopens it below, and
                    ' MonthStarted stays 1 through May so later May records do not close it again.
                    If r = FinalDay And MonthCheck = 1 And MonthStarted = 0 Then

                        MonthCheck = 0

                        If PrecipTotals_EndMonth = 12 Then
                            ' When the range ends in December, the closing record is a January of
                            ' the next year, so the line is labelled with the previous year.
                            m = m - 1
                        End If

                        PrecipMonthly = Math.Round(PrecipMonthly, 2)

                        If PrecipTotals_DailyPrecipButton = 1 Then
                            PrintLine(1, m & vbTab & PrecipMonthly & vbTab & DayCount & vbTab & ErrorCount)
                        End If

                        If PrecipTotals_MonthlyPrecipButton = 1 Then

                            If PrecipTotals_ErrorBars = 1 Then

                                ' No valid error value in the range gives -99 as the error.
                                If YearI <> 0 Then
                                    PrecipMonthlyError = Math.Round(PrecipMonthlyError, 2)
                                Else
                                    PrecipMonthlyError = -99.0
                                End If

                                PrintLine(1, m & vbTab & PrecipMonthly & vbTab & PrecipMonthlyError & vbTab & ErrorCount)
                            Else
                                PrintLine(1, m & vbTab & PrecipMonthly & vbTab & ErrorCount)
                            End If

                        End If

                        ' Accumulators reset for the next range; the error sums matter only with
                        ' error bars.
                        PrecipMonthly = 0.0
                        DayCount = 0
                        If PrecipTotals_ErrorBars = 1 Then
                            PrecipMonthlyError = 0.0
                            YearI = 0
                        End If
                        ErrorCount = 0
                    End If

                    ' Placed after the closing test, so a start-month record that also closes a
                    ' range opens the new one and is counted in it.
                    If r = PrecipTotals_StartMonth Then
                        MonthCheck = 1
                        MonthStarted = 1
                    Else
                        MonthStarted = 0
                    End If

                    ' Accumulates only for records inside an open range.
                    If MonthCheck = 1 Then

                        If CDbl(split(PrecipTotals_PrecipColumn - 1)) > PrecipTotals_PrecipCount Then
                            PrecipMonthly = PrecipMonthly + CDbl(split(PrecipTotals_PrecipColumn - 1))
                            If PrecipTotals_DailyPrecipButton = 1 Then
                                DayCount = DayCount + 1
                            End If
                        End If

                        If PrecipTotals_ErrorBars = 1 Then

                            ' An error value of -99 is flagged and kept out of the sum and YearI;
                            ' any other value is summed.
                            If CDbl(split(PrecipTotals_ErrorColumn - 1)) <> -99 Then
                                PrecipMonthlyError = PrecipMonthlyError + (CDbl(split(PrecipTotals_ErrorColumn - 1)))
                                YearI = YearI + 1
                            Else
                                ErrorCount = ErrorCount + 1
                            End If

                        End If

                        ' The -1 rule applies only to daily data.
                        If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -1 And PrecipTotals_Minus1Check = 1 And PrecipTotals_DailyPrecipButton = 1 Then
                            DayCount = DayCount + 1
                        End If

                        If CDbl(split(PrecipTotals_PrecipColumn - 1)) = -99 Then
                            ErrorCount = ErrorCount + 1
                        End If

                    End If

                    count = count + 1
                    j = (count / i) * 100
                    BackgroundRun.ReportProgress(j)

                Loop

            Catch ex As Exception

                ' The message names Year/Month/Day for daily data and Year/Month for monthly data.
                If m <> 0 Then 'Make sure that there isn't a problem in the header information

                    If PrecipTotals_DailyPrecipButton = 1 Then
                        MsgBox("Error reading the precipitation data at or near the following Year/Month/Day:  " & m & "/" & r & "/" & n & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Totals")
                    End If

                    If PrecipTotals_MonthlyPrecipButton = 1 Then
                        MsgBox("Error reading the precipitation data at or near the following Year/Month:  " & m & "/" & r & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Totals")
                    End If

                Else
                    MsgBox("Error reading the precipitation data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Compute Precipitation Totals")
                End If

                FileClose(1)
                sr.Close()
                PrecipTotals_Exception = 1
                Exit Sub
            End Try

            ' Data ended inside an open range. If the last month is not the end month, the months
            ' after it through EndMonth are counted as missing before the range is written.
            If MonthCheck = 1 Then

                If r <> PrecipTotals_EndMonth Then

                    If r = 12 Then
                        p = 1
                    Else
                        p = r + 1
                    End If

                    ' Example, daily, end month 3, last record in November 2000: Dec 31 + Jan 31
                    ' (m becomes 2001) + Feb 28 (2001 not leap) + Mar 31 = 121, and the line is
                    ' labelled 2001.
                    If PrecipTotals_DailyPrecipButton = 1 Then
                        Do
                            If p = 1 Then
                                m = m + 1

                                ' January carries the year step and its 31 days, or 62 with error
                                ' bars.
                                If PrecipTotals_ErrorBars = 1 Then
                                    ErrorCount = ErrorCount + 62
                                Else
                                    ErrorCount = ErrorCount + 31
                                End If

                            End If

                            If p = 3 Or p = 5 Or p = 7 Or p = 8 Or p = 10 Or p = 12 Then
                                If PrecipTotals_ErrorBars = 1 Then
                                    ErrorCount = ErrorCount + 62
                                Else
                                    ErrorCount = ErrorCount + 31
                                End If

                            End If

                            If p = 4 Or p = 6 Or p = 9 Or p = 11 Then
                                If PrecipTotals_ErrorBars = 1 Then
                                    ErrorCount = ErrorCount + 60
                                Else
                                    ErrorCount = ErrorCount + 30
                                End If

                            End If

                            If p = 2 Then
                                If DateTime.IsLeapYear(m) Then
                                    If PrecipTotals_ErrorBars = 1 Then
                                        ErrorCount = ErrorCount + 58
                                    Else
                                        ErrorCount = ErrorCount + 29
                                    End If
                                Else
                                    If PrecipTotals_ErrorBars = 1 Then
                                        ErrorCount = ErrorCount + 56
                                    Else
                                        ErrorCount = ErrorCount + 28
                                    End If

                                End If
                            End If

                            If p = PrecipTotals_EndMonth Then
                                Exit Do
                            Else

                                If p = 12 Then
                                    p = 1
                                Else
                                    p = p + 1
                                End If
                            End If

                        Loop

                    End If

                    ' Monthly data adds one per remaining month, or two with error bars.
                    If PrecipTotals_MonthlyPrecipButton = 1 Then
                        Do
                            ' As in daily mode, m steps into the next year at January.
                            If p = 1 Then
                                m = m + 1
                            End If

                            If PrecipTotals_ErrorBars = 1 Then
                                ErrorCount = ErrorCount + 2
                            Else
                                ErrorCount = ErrorCount + 1
                            End If

                            If p = PrecipTotals_EndMonth Then
                                Exit Do
                            Else

                                If p = 12 Then
                                    p = 1
                                Else
                                    p = p + 1
                                End If
                            End If

                        Loop

                    End If

                End If

                ' Written with the same columns as a range that closes on a FinalDay record.
                PrecipMonthly = Math.Round(PrecipMonthly, 2)

                If PrecipTotals_DailyPrecipButton = 1 Then
                    PrintLine(1, m & vbTab & PrecipMonthly & vbTab & DayCount & vbTab & ErrorCount)
                End If

                If PrecipTotals_MonthlyPrecipButton = 1 Then

                    If PrecipTotals_ErrorBars = 1 Then

                        If YearI <> 0 Then
                            PrecipMonthlyError = Math.Round(PrecipMonthlyError, 2)
                        Else
                            PrecipMonthlyError = -99.0
                        End If

                        PrintLine(1, m & vbTab & PrecipMonthly & vbTab & PrecipMonthlyError & vbTab & ErrorCount)
                    Else
                        PrintLine(1, m & vbTab & PrecipMonthly & vbTab & ErrorCount)
                    End If

                End If

            End If

        End If
        Catch
            ' Any exception not handled by the inner Catch blocks closes both files and is
            ' rethrown so RunWorkerCompleted sees it in e.Error; sr is Nothing if opening the
            ' input failed.
            FileClose(1)
            If sr IsNot Nothing Then sr.Close()
            Throw
        End Try
        ' Normal completion closes both files.
        FileClose(1)
        sr.Close()

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' BackgroundWorker raises ProgressChanged on the thread that started it, so the bar can be
        ' set here.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' An exception thrown out of DoWork also counts as failure, alongside the flag set by the
        ' inner Catch blocks; the form is re-enabled and the bar reset either way.
        If e.Error IsNot Nothing Then PrecipTotals_Exception = 1
        Select Case PrecipTotals_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        Run.Enabled = True
        Me.Enabled = True
        ProgressBar.Value = 0
    End Sub

    Private Sub PrecipTotals_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Sets SyriZa.PrecipTotalsDisp back to 0 when this form closes.
        SyriZa.PrecipTotalsDisp = 0
    End Sub
End Class
