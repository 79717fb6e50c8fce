' Counts, for each year or each occurrence of a chosen month, how many values in a tab-separated
' input file lie above or below a critical threshold, and writes the counts to a tab-separated
' output file. Control event handlers parse user entries into the private ThresholdAnalysis_
' fields and mark bad entries through EntryError. Run_Click validates them, copies the option
' controls into 0/1 fields and starts BackgroundRun. BackgroundRun_DoWork reads only those fields,
' turns a percentile into a threshold value if asked, then makes one counting pass in month mode
' or month-range mode. The worker's events update the progress bar and status and then re-apply
' edits that were held back during the run.
Option Explicit On
Option Strict On

Public Class ThresholdAnalysis

    ''' <summary>
    ''' Full paths set by the two file dialogs. Run_Click refuses to start when the two strings are
    ''' equal, and each path's folder becomes the starting folder of its next dialog.
    ''' </summary>
    Dim ThresholdAnalysis_Input, ThresholdAnalysis_Output As String 'Input and output datasets

    Dim ThresholdAnalysis_RowStart As Integer 'Data starts at this row
    ''' <summary>
    ''' 1-based column number: DoWork reads Split_Line(ThresholdAnalysis_DataColumn - 1). The first
    ''' three tab-separated columns are always read as year, month and day, whatever column is
    ''' chosen here.
    ''' </summary>
    Dim ThresholdAnalysis_DataColumn As Integer 'Column of data of interest
    ''' <summary>
    ''' This field and the other Integer option fields below hold 0 or 1. Run_Click copies them from
    ''' the control states just before the worker starts, so DoWork can read them without touching
    ''' any control from its own thread.
    ''' </summary>
    Dim ThresholdAnalysis_ErrorBars As Integer 'Input errors on data
    ''' <summary>
    ''' 1-based like ThresholdAnalysis_DataColumn. The error value on each line is subtracted from
    ''' and added to the data value, and the two resulting bounds are compared with the threshold.
    ''' </summary>
    Dim ThresholdAnalysis_ErrorColumn As Integer 'Data of interest error column
    Dim ThresholdAnalysis_Daily As Integer 'Input dataset is daily
    Dim ThresholdAnalysis_Monthly As Integer 'Input dataset is monthly
    ''' <summary>
    ''' Holds the parsed entry. When ThresholdAnalysis_Percentile is 1, DoWork divides it by 100 in
    ''' place and rounds it to two places, so afterwards it holds a fraction such as 0.9 instead of
    ''' 90.
    ''' </summary>
    Dim ThresholdAnalysis_Threshold As Double 'Critical threshold value
    ''' <summary>
    ''' ThresholdAboveBelow index 0 sets Above and index 1 sets Below. DoWork uses a
    ''' strictly-greater test for Above and a strictly-less test for Below. A value equal to the
    ''' threshold therefore never counts.
    ''' </summary>
    Dim ThresholdAnalysis_ThresholdAbove As Integer 'Threshold is above value
    Dim ThresholdAnalysis_ThresholdBelow As Integer 'Threshold is below value
    ''' <summary>
    ''' When 1, the entered threshold is read as a percent, and DoWork replaces it with the value at
    ''' that rank in the sorted valid data of the selected month or range.
    ''' </summary>
    Dim ThresholdAnalysis_Percentile As Integer 'Threshold is a percentile value
    Dim ThresholdAnalysis_ComputeMonth As Integer 'Compute monthly threshold
    Dim ThresholdAnalysis_ComputeRange As Integer 'Compute threshold in range
    ''' <summary>
    ''' Holds Month.SelectedIndex, which DoWork compares directly with the month column. Index n
    ''' therefore selects month n, and Run_Click refuses index 0 in month mode.
    ''' </summary>
    Dim ThresholdAnalysis_Month As Integer 'Compute monthly threshold for this month
    ''' <summary>
    ''' StartMonth and EndMonth indexes are compared with month numbers in the same way. A range
    ''' whose end is below its start, such as 11 to 2, wraps through December into the next year.
    ''' </summary>
    Dim ThresholdAnalysis_StartMonth As Integer 'Start of monthly range
    Dim ThresholdAnalysis_EndMonth As Integer 'End of monthly range
    ''' <summary>
    ''' When 1, output adds, for each period, the total number of days in runs of at least
    ''' ThresholdAnalysis_PersistentSpells consecutive beyond-threshold lines, and the length of the
    ''' longest such run.
    ''' </summary>
    Dim ThresholdAnalysis_ThresholdPersistence As Integer 'Include persistent daily spells
    ''' <summary>
    ''' Set to 6 on load and replaced whenever the PersistentSpells box parses while the worker is
    ''' idle. A run must reach this length to be counted.
    ''' </summary>
    Dim ThresholdAnalysis_PersistentSpells As Integer 'Minimum length of persistent daily spell
    ''' <summary>
    ''' When 1, range output reports the day-of-year start, the end and the length of the longest
    ''' spell in each range instead of counts.
    ''' </summary>
    Dim ThresholdAnalysis_FirstLastOccurrence As Integer 'Count days between first and last occurrence
    ''' <summary>
    ''' Written as the first line of the output file, followed by a blank line.
    ''' </summary>
    Dim ThresholdAnalysis_Header As String 'Output dataset header
    ''' <summary>
    ''' Set to 0 by Run and to 1 when the worker fails, or by RunWorkerCompleted when the worker
    ''' throws; read by RunWorkerCompleted.
    ''' </summary>
    Dim ThresholdAnalysis_Exception As Integer 'Error reading input data

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Paints the background over whatever the base class drew: a diagonal gradient from white
        ' at the top-left corner to slate gray at the bottom-right of the client area.
        Dim gfx As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(gfx, Me.ClientRectangle)
        ' A new brush is built on every paint, so each one is disposed straight after its single
        ' fill.
        gfx.Dispose()
    End Sub

    'Default form parameters
    Private Sub ThresholdAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 of ThresholdAboveBelow means above. For the three month lists, index 0 is the
        ' entry Run_Click refuses in month or range mode, so a month must be picked before such a
        ' run.
        ThresholdAboveBelow.SelectedIndex = 0
        Month.SelectedIndex = 0
        StartMonth.SelectedIndex = 0
        EndMonth.SelectedIndex = 0
        ' Field default only. It is used until the PersistentSpells text parses, and it is not
        ' copied into the text box.
        ThresholdAnalysis_PersistentSpells = 6
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    'Select input dataset
    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' Clears messages on both path boxes as soon as the button is pressed, even if the dialog
        ' is then cancelled. This removes an earlier "missing" or "cannot be the same" message.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Select Input File"
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The box is tested, but the folder comes from ThresholdAnalysis_Input, which this handler
        ' always sets together with the box text.
        If InputFileLocation.Text <> "" Then
            OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ThresholdAnalysis_Input)
        End If
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ThresholdAnalysis_Input = OpenFileDialog1.FileName
            InputFileLocation.Text = ThresholdAnalysis_Input
            ' Puts the caret at the end, so a long path shows its file name in the box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    'Start row of data
    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        ' Each edit first removes the previous message. An empty box keeps the last parsed value
        ' in the field and is reported by Run_Click instead.
        EntryError.SetError(DataRowStart, "")
        If DataRowStart.Text <> "" Then
            Try
                ' A failed conversion leaves the field at its previous value and shows the
                ' message. Run_Click will not start while an enabled numeric box still shows a
                ' message.
                ThresholdAnalysis_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Column of data of interest
    Private Sub DataColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumn.TextChanged
        ' Same pattern as DataRowStart: clear, then parse only non-empty text.
        EntryError.SetError(DataColumn, "")
        If DataColumn.Text <> "" Then
            Try
                Dim Column As Integer = CInt(DataColumn.Text)
                ' Held back while the worker runs, so DoWork keeps one column for the whole pass.
                ' RunWorkerCompleted calls this handler again, so an edit made in the meantime is
                ' applied afterwards.
                If Not BackgroundRun.IsBusy Then ThresholdAnalysis_DataColumn = Column
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Enable or disable options based on daily or monthly button
    Private Sub DailyButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyButton.CheckedChanged
        ' Unchecking daily switches the form to range mode. Month mode, persistence and first/last
        ' spell reporting are cleared and disabled, so monthly input can only be run as a range.
        Select Case DailyButton.Checked
            Case False
                ComputeMonth.Checked = False
                ComputeMonth.Enabled = False
                ComputeRange.Checked = True
                ThresholdPersistence.Checked = False
                ThresholdPersistence.Enabled = False
                PersistentSpells_Label.Enabled = False
                PersistentSpells.Enabled = False
                FirstLastOccurrence.Checked = False
                FirstLastOccurrence.Enabled = False
            ' Re-enabling restores availability but not the earlier check marks. The
            ' PersistentSpells box stays disabled until ThresholdPersistence is checked again, and
            ' first/last is offered only while range mode is selected.
            Case True
                ComputeMonth.Enabled = True
                ThresholdPersistence.Enabled = True
                PersistentSpells_Label.Enabled = True
                If ComputeRange.Checked Then
                    FirstLastOccurrence.Enabled = True
                End If
        End Select
    End Sub

    'Error column
    Private Sub ErrorBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorBars.CheckedChanged
        ' The error column box is usable only with error bars. Run_Click demands its text only in
        ' that case, and skips disabled boxes when looking for parse errors.
        Select Case ErrorBars.Checked
            Case False
                ErrorColumn_Label.Enabled = False
                ErrorColumn.Enabled = False
            Case True
                ErrorColumn_Label.Enabled = True
                ErrorColumn.Enabled = True
        End Select
    End Sub

    'Column of error
    Private Sub ErrorColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorColumn.TextChanged
        EntryError.SetError(ErrorColumn, "")
        If ErrorColumn.Text <> "" Then
            Try
                Dim Column As Integer = CInt(ErrorColumn.Text)
                ' Deferred while busy and replayed by RunWorkerCompleted, like
                ' DataColumn_TextChanged.
                If Not BackgroundRun.IsBusy Then ThresholdAnalysis_ErrorColumn = Column
            Catch ex As Exception
                EntryError.SetError(ErrorColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Value of critical threshold
    Private Sub ThresholdEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThresholdEntry.TextChanged
        ' Shows a message while the user types. Run_Click parses this box again before every run
        ' and refuses to start if that parse fails.
        EntryError.SetError(ThresholdEntry, "")
        If ThresholdEntry.Text <> "" Then
            Try
                ThresholdAnalysis_Threshold = CDbl(ThresholdEntry.Text)
            Catch ex As Exception
                EntryError.SetError(ThresholdEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Monthly threshold counting type
    Private Sub ComputeMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeMonth.CheckedChanged
        ' The month list is usable only in month mode, and Run_Click checks its index only in that
        ' mode.
        Select Case ComputeMonth.Checked
            Case False
                Month.Enabled = False
            Case True
                Month.Enabled = True
        End Select
    End Sub

    'Month selected
    Private Sub Month_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Month.SelectedIndexChanged
        EntryError.SetError(Month, "")
        ' Deferred while busy and replayed after the run. The SelectedIndex stored here is
        ' compared directly with the data's month column.
        If Not BackgroundRun.IsBusy Then ThresholdAnalysis_Month = Month.SelectedIndex
    End Sub

    'Range threshold counting type
    Private Sub ComputeRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeRange.CheckedChanged
        ' Turning range mode off also disables first/last spell reporting, because DoWork produces
        ' that output only for ranges.
        Select Case ComputeRange.Checked
            Case False
                StartMonth.Enabled = False
                EndMonth.Enabled = False
                FirstLastOccurrence.Enabled = False
            Case True
                StartMonth.Enabled = True
                EndMonth.Enabled = True
                FirstLastOccurrence.Enabled = True
        End Select
    End Sub

    'Count days between first and last occurrence
    Private Sub LastFirstOccurrence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstLastOccurrence.CheckedChanged
        ' First/last spell reporting and persistence exclude each other. The first/last row
        ' formats have no persistence columns, so checking it clears and disables the persistence
        ' options.
        If FirstLastOccurrence.Checked Then
            ThresholdPersistence.Checked = False
            ThresholdPersistence.Enabled = False
            PersistentSpells.Enabled = False
        Else
            ' Persistence is offered again only for daily input, in line with
            ' DailyButton_CheckedChanged, which disables it for monthly input.
            If MonthlyButton.Checked = False Then
                ThresholdPersistence.Enabled = True
            End If
        End If
    End Sub

    'Start month selected
    Private Sub StartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonth.SelectedIndexChanged
        ' Both messages are cleared because Run_Click puts the "cannot be the same" message on
        ' EndMonth, and changing either month can resolve it.
        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")
        If Not BackgroundRun.IsBusy Then ThresholdAnalysis_StartMonth = StartMonth.SelectedIndex
    End Sub

    'End month selected
    Private Sub EndMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonth.SelectedIndexChanged
        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")
        If Not BackgroundRun.IsBusy Then ThresholdAnalysis_EndMonth = EndMonth.SelectedIndex
    End Sub

    'Include persistent daily spells
    Private Sub ThresholdPersistence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThresholdPersistence.CheckedChanged
        ' The spell length box is enabled only while persistence is selected. Its parse error can
        ' therefore block a run only then, since Run_Click ignores disabled boxes.
        If ThresholdPersistence.Checked = True Then
            PersistentSpells.Enabled = True
        End If
        If ThresholdPersistence.Checked = False Then
            PersistentSpells.Enabled = False
        End If
    End Sub

    'Length of persistent daily spells
    Private Sub PersistentSpells_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersistentSpells.TextChanged
        EntryError.SetError(PersistentSpells, "")
        If PersistentSpells.Text <> "" Then
            Try
                Dim Spells As Integer = CInt(PersistentSpells.Text)
                ' Deferred while busy and replayed after the run. With a value of 6, a run of five
                ' beyond-threshold days adds nothing, while a run of seven adds 7 to Cont_Total.
                If Not BackgroundRun.IsBusy Then ThresholdAnalysis_PersistentSpells = Spells
            Catch ex As Exception
                EntryError.SetError(PersistentSpells, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    'Select name and location of output dataset
    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        ' Only the output box is cleared, so any message on the input box stays.
        EntryError.SetError(OutputFileLocation, "")
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Select Location and Enter Name for Output File"
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then
            ' The starting folder comes from the stored output path, which this handler sets
            ' together with the box text.
            SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ThresholdAnalysis_Output)
        End If
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ThresholdAnalysis_Output = SaveFileDialog1.FileName
            OutputFileLocation.Text = ThresholdAnalysis_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    'Output header
    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        ' Stored as typed. DoWork prints the header before anything else, so a change during a run
        ' does not affect that run's file.
        ThresholdAnalysis_Header = HeaderInfo.Text
    End Sub

    'Run analysis
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' Validates in a fixed order and stops at the first problem, marking only that control, so
        ' each click reports one issue. Only when every check passes are the option flags copied
        ' into fields and the worker started.
        If ThresholdAnalysis_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
        ElseIf DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
        ElseIf DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
        Else
            ' An error column is required only with error bars. The Exit Sub leaves before the
            ' threshold check runs.
            If ErrorBars.Checked = True Then
                If ErrorColumn.Text = "" Then
                    EntryError.SetError(ErrorColumn, "Required input data information missing.")
                    Exit Sub
                End If
            End If
            If ThresholdEntry.Text = "" Then
                EntryError.SetError(ThresholdEntry, "Required threshold information missing.")
            Else
                If ComputeMonth.Checked = True Then
                    ' Index 0 is the placeholder entry, because month n sits at index n.
                    If Month.SelectedIndex = 0 Then
                        EntryError.SetError(Month, "Required month not selected.")
                        Exit Sub
                    End If
                End If
                If ComputeRange.Checked = True Then
                    If StartMonth.SelectedIndex = 0 Then
                        EntryError.SetError(StartMonth, "Required start month not selected.")
                        Exit Sub
                    End If
                    If EndMonth.SelectedIndex = 0 Then
                        EntryError.SetError(EndMonth, "Required end month not selected.")
                        Exit Sub
                    End If
                    ' A single-month range is refused here; one month is chosen through month mode
                    ' instead.
                    If StartMonth.SelectedIndex = EndMonth.SelectedIndex Then
                        EntryError.SetError(EndMonth, "Start and end months cannot be the same.")
                        Exit Sub
                    End If
                End If
                If ThresholdPersistence.Checked = True Then
                    If PersistentSpells.Text = "" Then
                        EntryError.SetError(PersistentSpells, "Required persistent daily spell information missing.")
                        Exit Sub
                    End If
                End If
                ' Runs before the empty-output test. The input is already known to be non-empty,
                ' so equal strings here mean the same file name was picked for both.
                If ThresholdAnalysis_Input = ThresholdAnalysis_Output Then
                    EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
                ElseIf ThresholdAnalysis_Output = "" Then
                    EntryError.SetError(OutputFileLocation, "Output dataset missing.")
                Else
                    If HeaderInfo.Text = "" Then
                        EntryError.SetError(HeaderInfo, "Required output header information missing.")
                    Else
                        'Perform threshold analysis
                        ' Parsed again on every run because the percentile step divides this field
                        ' by 100 in place. Without this, a second percentile run would start from
                        ' 0.9 instead of 90. RowStart, DataColumn, ErrorColumn and
                        ' PersistentSpells are not parsed again here; they keep the last text that
                        ' parsed in their TextChanged handlers.
                        Try
                            ThresholdAnalysis_Threshold = CDbl(ThresholdEntry.Text)
                        Catch ex As Exception
                            EntryError.SetError(ThresholdEntry, "Numerical values are the only valid characters.")
                            Exit Sub
                        End Try
                        ' Stops without a new message if any enabled numeric box still shows a
                        ' parse error. In that case the field holds the last value that parsed,
                        ' not what the box shows. Disabled boxes, such as ErrorColumn without
                        ' error bars, do not block the run.
                        For Each NumberBox As Control In New Control() {DataRowStart, DataColumn, ErrorColumn, PersistentSpells}
                            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
                        Next
                        ' Stays disabled until RunWorkerCompleted, so RunWorkerAsync is not called
                        ' again while the worker is busy; BackgroundWorker rejects that with an
                        ' exception.
                        Run.Enabled = False
                        Status_Label.Text = "Status:  Running..."
                        ' Reset so a failed earlier run does not carry over. DoWork sets it to 1
                        ' on each failure it handles.
                        ThresholdAnalysis_Exception = 0
                        ' Each If/Else pair below gives its flag a value on every run, because
                        ' DoWork runs on a worker thread and reads only fields, never controls.
                        If DailyButton.Checked = True Then
                            ThresholdAnalysis_Daily = 1
                        Else
                            ThresholdAnalysis_Daily = 0
                        End If
                        If MonthlyButton.Checked = True Then
                            ThresholdAnalysis_Monthly = 1
                        Else
                            ThresholdAnalysis_Monthly = 0
                        End If
                        If ErrorBars.Checked = True Then
                            ThresholdAnalysis_ErrorBars = 1
                        Else
                            ThresholdAnalysis_ErrorBars = 0
                        End If
                        ' Index 0 gives above and index 1 gives below. Any other index would leave
                        ' both flags 0, and then no line would count as beyond the threshold.
                        If ThresholdAboveBelow.SelectedIndex = 0 Then
                            ThresholdAnalysis_ThresholdAbove = 1
                        Else
                            ThresholdAnalysis_ThresholdAbove = 0
                        End If
                        If ThresholdAboveBelow.SelectedIndex = 1 Then
                            ThresholdAnalysis_ThresholdBelow = 1
                        Else
                            ThresholdAnalysis_ThresholdBelow = 0
                        End If
                        If Percentile.Checked = True Then
                            ThresholdAnalysis_Percentile = 1
                        Else
                            ThresholdAnalysis_Percentile = 0
                        End If
                        If ComputeMonth.Checked = True Then
                            ThresholdAnalysis_ComputeMonth = 1
                        Else
                            ThresholdAnalysis_ComputeMonth = 0
                        End If
                        If ComputeRange.Checked = True Then
                            ThresholdAnalysis_ComputeRange = 1
                        Else
                            ThresholdAnalysis_ComputeRange = 0
                        End If
                        If ThresholdPersistence.Checked = True Then
                            ThresholdAnalysis_ThresholdPersistence = 1
                        Else
                            ThresholdAnalysis_ThresholdPersistence = 0
                        End If
                        If FirstLastOccurrence.Checked = True Then
                            ThresholdAnalysis_FirstLastOccurrence = 1
                        Else
                            ThresholdAnalysis_FirstLastOccurrence = 0
                        End If
                        ' Returns at once. The analysis runs in BackgroundRun_DoWork, and progress
                        ' and completion come back through the worker's events.
                        BackgroundRun.RunWorkerAsync()
                    End If
                End If
            End If
        End If
    End Sub

    'Perform threshold analysis in background
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        ' Reads the input through one StreamReader, rewinding between passes: one pass counts
        ' lines for progress, an optional pass collects percentile data, and a last pass does the
        ' counting. Output goes to Visual Basic file number 1. A handled read error shows a
        ' message, sets ThresholdAnalysis_Exception to 1 and exits, and the Finally block closes
        ' both files on every exit path.
        Dim Split_Line() As String 'Lines of data split at tabs
        ' Grows by one slot after each stored value, so its last element is always an unused 0.
        ' Array.Sort later sorts only the first Threshold_Total elements, which leaves that slot
        ' out.
        Dim ThresholdAnalysis_Percentile_Data(0) As Double 'Data used to compute the percentile
        Dim Threshold_Flag As Integer 'Flag for a value above or below the threshold
        ' For above: Low_Error = value - error must exceed the threshold for this stricter flag,
        ' and High_Error = value + error for the looser one. Example: threshold 30, value 31,
        ' error 2 gives 29 and 33, so only HighErr_Flag is set; value 32.5 sets both flags.
        Dim LowErr_Flag As Integer 'Flag for the stricter error bound beyond the threshold
        Dim HighErr_Flag As Integer 'Flag for the looser error bound beyond the threshold
        Dim Threshold_Total As Integer 'Number of data points above or below the threshold
        Dim LowErr_Total As Integer 'Number of stricter error bound values beyond the threshold
        Dim HighErr_Total As Integer 'Number of looser error bound values beyond the threshold
        Dim Daily_Cont As Integer 'Length of the current persistent spell
        Dim LowerCont As Integer 'Length of the current persistent spell for the stricter error bound
        Dim UpperCont As Integer 'Length of the current persistent spell for the looser error bound
        Dim Cont_Total As Integer 'Days in persistent spells
        Dim LowerCont_Total As Integer
        Dim UpperCont_Total As Integer
        Dim Daily_Max As Integer 'Longest persistent spell
        Dim LowerCont_Max As Integer
        Dim UpperCont_Max As Integer
        ' Lower and upper bounds, value minus error and value plus error, for the current line.
        Dim Low_Error As Double
        Dim High_Error As Double
        Dim ThresholdAnalysis_Value As Double 'Value of the data point
        ' Remainder of the valid-value count divided by 1 / fraction. Zero means count times
        ' fraction is taken as a whole number.
        Dim McIntoshPearsonFlag As Double
        Dim PercentileIndex As Integer
        ' Reused for several jobs: the span EndMonth - StartMonth on the first line, then the
        ' month after EndMonth, then a running month while missing days are filled in.
        Dim ComputeRangeMonthsBetween As Integer
        ' 1 when the previous line was in StartMonth. This stops the range from closing on every
        ' line of the start month when the month after EndMonth is StartMonth itself.
        Dim ComputeRangeSummationMonths As Integer
        ' 1 while lines fall inside the selected month range.
        Dim ComputeRangeMonthFlag As Integer
        ' 0 until the first data line of a pass has been handled. It is reset before the counting
        ' pass, so the first-line logic runs again there.
        Dim RangeDaysFlag As Integer
        ' Counts missing values. A -99 data value adds one, plus one more with error bars because
        ' its bounds cannot be tested either. A -99 error value adds one. In range mode, days or
        ' months of the range absent at the start or end of the file are added too.
        Dim DayCountFlag As Integer 'Number of missing values
        Dim Data_Year As Integer 'Year of data
        Dim Data_Month As Integer 'Month of data

        ' 1 while a spell for the first/last report is open. LowFlag and UpFlag do the same for
        ' the two error bounds.
        Dim Flag As Integer 'A spell is in progress
        Dim LowFlag As Integer
        Dim UpFlag As Integer
        ' Number of finished spells in the current range, which is also the index of the open slot
        ' in the spell arrays.
        Dim SpellCount As Integer 'Number of spells
        Dim LowSpellCount As Integer
        Dim UpSpellCount As Integer
        ' Filled from the spell arrays when a range row is printed: the day of year of the longest
        ' spell's start and end, and its length. All three are 0 when the range had no finished
        ' spell.
        Dim FirstDay, LastDay, SpellDays As Integer 'Start, end and length of the longest spell
        Dim LowFirstDay, LowLastDay, LowSpellDays As Integer
        Dim UpFirstDay, UpLastDay, UpSpellDays As Integer

        ' Progress denominator: the lines after the skipped headers, doubled in percentile mode.
        Dim Data_Points As Integer 'Total number of data lines in the input file
        Dim FileLineTotal As Integer 'Number of lines the program has read
        Dim Progress As Integer 'Percentage of the data processed; used in progress bar
        Dim Streamer As System.IO.StreamReader = Nothing 'Opens input file
        Dim Read_Line As String 'Lines of data in the file
        ' Holds either the entered value or the percentile value. Every comparison in the counting
        ' pass uses this variable, not the field.
        Dim ThresholdValue As Double 'Critical threshold value, or the value of the percentile

        ' One entry per finished spell, plus the open slot at index SpellCount. Each entry holds
        ' an inclusive day count, not a date.
        Dim StartJD() As Integer 'Length of each spell
        Dim StartLowJD() As Integer
        Dim StartUPJD() As Integer

        ' Start and end dates of each finished spell, indexed in step with StartJD. The slot at
        ' SpellCount receives the start date of the spell in progress.
        Dim ComputeRangeSpellDayStart() As DateTime
        Dim ComputeRangeSpellDayEnd() As DateTime

        Dim LowComputeRangeSpellDayStart() As DateTime
        Dim LowComputeRangeSpellDayEnd() As DateTime

        Dim UpperComputeRangeSpellDayStart() As DateTime
        Dim UpperComputeRangeSpellDayEnd() As DateTime

        ' Each array starts with one slot, so index 0 exists for the first spell start.
        ReDim ComputeRangeSpellDayEnd(0)
        ReDim LowComputeRangeSpellDayEnd(0)
        ReDim UpperComputeRangeSpellDayEnd(0)
        ReDim ComputeRangeSpellDayStart(0)
        ReDim LowComputeRangeSpellDayStart(0)
        ReDim UpperComputeRangeSpellDayStart(0)
        ReDim StartJD(0)
        ReDim StartLowJD(0)
        ReDim StartUPJD(0)

        ComputeRangeMonthsBetween = 0
        ComputeRangeSummationMonths = 0
        ComputeRangeMonthFlag = 0
        Threshold_Total = 0
        Threshold_Flag = 0
        DayCountFlag = 0
        RangeDaysFlag = 0 'Begin first line flag at zero

        Try
        'Output dataset and create header
        FileOpen(1, ThresholdAnalysis_Output, OpenMode.Output)
        PrintLine(1, ThresholdAnalysis_Header)
        PrintLine(1, "")

        'Count lines in input file
        Streamer = New System.IO.StreamReader(ThresholdAnalysis_Input)
        FileLineTotal = 0
        Data_Points = 0
        ' This pass only counts lines, to size the progress percentage.
        While Streamer.Peek <> -1
            Read_Line = CStr(Streamer.ReadLine())
            Data_Points = Data_Points + 1
        End While

        'Move to point in the file where the data start
        Streamer.DiscardBufferedData()
        Streamer.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        If ThresholdAnalysis_RowStart <> 1 Then 'Move passed header, if there is one
            For HeaderLine As Integer = 0 To ThresholdAnalysis_RowStart - 2
                Read_Line = CStr(Streamer.ReadLine())
            Next
            Data_Points = Data_Points - (ThresholdAnalysis_RowStart - 1)
        End If
        Read_Line = CStr(Streamer.ReadLine()) 'Skip headers
        FileLineTotal = FileLineTotal + 1 'Add one to the number of lines the program has read

        'Compute critical threshold value if it is the specified percentile value
        If ThresholdAnalysis_Percentile = 1 Then
            ' The file is read twice in percentile mode, so the total is doubled and the first
            ' pass ends near 50 percent.
            Data_Points = Data_Points * 2
            ' Collects the valid values of the selected month from every year. A value of -99 is
            ' left out.
            If ThresholdAnalysis_ComputeMonth = 1 Then
                Try
                    While Streamer.Peek <> -1
                        Read_Line = CStr(Streamer.ReadLine()) 'Read line from input file
                        Split_Line = Read_Line.Split(Chr(9)) 'Separate data into an array
                        ' A non-numeric year, month or value throws, and the Catch below ends the
                        ' run with a message.
                        Data_Year = CInt(Split_Line(0))
                        Data_Month = CInt(Split_Line(1))
                        If ThresholdAnalysis_Month = Data_Month And CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                            ThresholdAnalysis_Percentile_Data(Threshold_Total) = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                            Threshold_Total = Threshold_Total + 1
                            ReDim Preserve ThresholdAnalysis_Percentile_Data(Threshold_Total)
                        End If
                        FileLineTotal = FileLineTotal + 1
                        Progress = CInt((FileLineTotal / Data_Points) * 100) 'Percentage of data processed
                        BackgroundRun.ReportProgress(Progress)
                    End While
                Catch ex As Exception
                    ' Data_Year is still 0 when the very first line failed to parse, so the
                    ' message points at the start row rather than at a data line.
                    If Data_Year <> 0 Then
                        MsgBox("Error reading the temperature data at or near the following Year/Month/Day:  " & Split_Line(0) & "/" & Split_Line(1) & "/" & Split_Line(2) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                    Else
                        MsgBox("Error reading the temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                    End If
                    FileClose(1)
                    Streamer.Close()
                    ThresholdAnalysis_Exception = 1
                    Exit Sub
                End Try
            End If
            ' Collects valid values from every month inside the start-to-end window, using the
            ' same window logic as the counting pass but without tracking years.
            If ThresholdAnalysis_ComputeRange = 1 Then
                Try
                    While Streamer.Peek <> -1
                        Read_Line = CStr(Streamer.ReadLine()) 'Read line from input file
                        Split_Line = Read_Line.Split(Chr(9)) 'Separate data into an array
                        Data_Year = CInt(Split_Line(0))
                        Data_Month = CInt(Split_Line(1))
                        ' On the first line only, decides whether the file starts inside the
                        ' range. For a forward range such as 6 to 8, a first month of 7 or 8 is
                        ' inside. For a wrapping range such as 11 to 2, months 12, 1 and 2 are
                        ' inside. The start month itself is handled further down.
                        If RangeDaysFlag = 0 Then
                            RangeDaysFlag = 1
                            ComputeRangeMonthsBetween = ThresholdAnalysis_EndMonth - ThresholdAnalysis_StartMonth
                            Select Case ComputeRangeMonthsBetween
                                Case Is > 0
                                    If (Data_Month > ThresholdAnalysis_StartMonth And Data_Month <= ThresholdAnalysis_EndMonth) Then
                                        ComputeRangeMonthFlag = 1
                                    End If
                                Case Is < 0
                                    If (Data_Month > ThresholdAnalysis_StartMonth And Data_Month <= 12) Then
                                        ComputeRangeMonthFlag = 1
                                    End If
                                    If (Data_Month >= 1 And Data_Month <= ThresholdAnalysis_EndMonth) Then
                                        ComputeRangeMonthFlag = 1
                                    End If
                            End Select
                        End If
                        ' The month after the range: 9 for a range ending in August, 1 for a range
                        ' ending in December.
                        If ThresholdAnalysis_EndMonth = 12 Then
                            ComputeRangeMonthsBetween = 1
                        Else
                            ComputeRangeMonthsBetween = ThresholdAnalysis_EndMonth + 1
                        End If
                        ' Reaching the month after the range closes the window.
                        ' ComputeRangeSummationMonths still holds the previous line's value at
                        ' this point. So when the month after the range is StartMonth, as in range
                        ' 1 to 12, the window closes only on the first line of that month and
                        ' reopens just below.
                        If Data_Month = ComputeRangeMonthsBetween And ComputeRangeMonthFlag = 1 And ComputeRangeSummationMonths = 0 Then
                            ComputeRangeMonthFlag = 0
                        End If
                        ' Entering StartMonth opens the window. This is set after the closing
                        ' test, so a start-month line always ends up inside the window.
                        If Data_Month = ThresholdAnalysis_StartMonth Then
                            ComputeRangeMonthFlag = 1
                            ComputeRangeSummationMonths = 1
                        Else
                            ComputeRangeSummationMonths = 0
                        End If
                        If ComputeRangeMonthFlag = 1 And CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                            ThresholdAnalysis_Percentile_Data(Threshold_Total) = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                            Threshold_Total = Threshold_Total + 1
                            ReDim Preserve ThresholdAnalysis_Percentile_Data(Threshold_Total)
                        End If
                        FileLineTotal = FileLineTotal + 1
                        Progress = CInt((FileLineTotal / Data_Points) * 100) 'Percentage of data processed
                        BackgroundRun.ReportProgress(Progress)
                    End While
                Catch ex As Exception
                    If Data_Year <> 0 Then
                        If ThresholdAnalysis_Daily = 1 Then
                            MsgBox("Error reading the temperature data at or near the following Year/Month/Day:  " & Split_Line(0) & "/" & Split_Line(1) & "/" & Split_Line(2) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                        End If
                        If ThresholdAnalysis_Monthly = 1 Then
                            MsgBox("Error reading the temperature data at or near the following Year/Month:  " & Split_Line(0) & "/" & Split_Line(1) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                        End If
                    Else
                        MsgBox("Error reading the temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                    End If
                    FileClose(1)
                    Streamer.Close()
                    ThresholdAnalysis_Exception = 1
                    Exit Sub
                End Try
            End If

            'Compute percentile
            Array.Sort(ThresholdAnalysis_Percentile_Data, 0, Threshold_Total)
            ' Turns the percent into a fraction rounded to two places, for example 90 into 0.9.
            ' Because of this in-place change, Run_Click reparses the box before each run.
            ThresholdAnalysis_Threshold = ThresholdAnalysis_Threshold / 100
            ThresholdAnalysis_Threshold = Math.Round(ThresholdAnalysis_Threshold, 2)
            ' Example at 50 percent: 1 / 0.5 is 2. With 10 values, 10 Mod 2 is 0 and the index is
            ' CInt(5) = 5. With 11 values the remainder is 1 and the index is Truncate(5.5) = 5.
            ' In both cases the fifth smallest value becomes the threshold.
            McIntoshPearsonFlag = (Threshold_Total Mod (1 / ThresholdAnalysis_Threshold))
            If McIntoshPearsonFlag = 0 Then
                PercentileIndex = CInt(Threshold_Total * ThresholdAnalysis_Threshold)
            Else
                PercentileIndex = CInt(Math.Truncate(Threshold_Total * ThresholdAnalysis_Threshold))
            End If
            ' Guards small samples. At 10 percent with 5 values, 5 times 0.1 is 0.5, which
            ' truncates to 0, so the run stops with a message instead of reading index -1.
            If PercentileIndex < 1 Then
                MsgBox("Too few valid values to compute the selected percentile.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                FileClose(1)
                Streamer.Close()
                ThresholdAnalysis_Exception = 1
                Exit Sub
            End If
            ' PercentileIndex is a 1-based rank, hence the -1.
            ThresholdValue = ThresholdAnalysis_Percentile_Data(PercentileIndex - 1)
            ' Rewinds and skips the same header lines and start-row line as before, so the
            ' counting pass sees exactly the lines the percentile pass saw.
            Streamer.DiscardBufferedData()
            Streamer.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            If ThresholdAnalysis_RowStart <> 1 Then 'Move passed header, if there is one
                For HeaderLine As Integer = 0 To ThresholdAnalysis_RowStart - 2
                    Read_Line = CStr(Streamer.ReadLine())
                Next
            End If
            Read_Line = CStr(Streamer.ReadLine()) 'Skip headers
            ' Range state is cleared because the counting pass repeats the first-line range
            ' detection.
            RangeDaysFlag = 0
            ComputeRangeMonthsBetween = 0
            ComputeRangeSummationMonths = 0
            ComputeRangeMonthFlag = 0
        Else
            ' A fixed threshold is used as entered.
            ThresholdValue = ThresholdAnalysis_Threshold
        End If

        'Print to output dataset
        PrintLine(1, "Critical Threshold Value = " & CStr(Math.Round(ThresholdValue, 1)))
        PrintLine(1, "")

        'Perform threshold analysis
        Threshold_Total = 0
        Data_Year = 0

        'Count analysis; ComputeMonth = 1 specifies the threshold is computed by monthly counts
        If ThresholdAnalysis_ComputeMonth = 1 Then

            'Print headers for different output formats
            Select Case ThresholdAnalysis_ThresholdPersistence
                ' Month mode prints one row per occurrence of the selected month in the file. The
                ' header columns chosen here must match the data rows printed below for the same
                ' persistence and error-bar settings.
                Case 0
                    If ThresholdAnalysis_ErrorBars = 1 Then
                        PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Days" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Flags")
                    Else
                        PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Days" & Chr(9) & "Flags")
                    End If
                Case 1
                    If ThresholdAnalysis_ErrorBars = 1 Then
                        PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Days" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Cont." & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "LCont." & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Flags")
                    Else
                        PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Days" & Chr(9) & "Cont." & Chr(9) & "LCont." & Chr(9) & "Flags")
                    End If
            End Select

            ' Counts every month but prints only the selected one. When the month column changes,
            ' the previous month ends: its totals are printed if it was the selected month, all
            ' counters are reset, and then the new line is counted. The last month is printed
            ' after the loop.
            Try
                While Streamer.Peek <> -1
                    Read_Line = CStr(Streamer.ReadLine()) 'Read line from input file
                    Split_Line = Read_Line.Split(Chr(9)) 'Separate data into an array
                    If RangeDaysFlag = 1 Then
                        ' Compares the previous line's month with this one. The first line skips
                        ' this block and is handled by the RangeDaysFlag = 0 block below.
                        If Data_Month <> CDbl(Split_Line(1)) Then
                            ' Printed only when the finished month is the selected one. Counters
                            ' for other months are kept anyway and simply thrown away on reset.
                            If ThresholdAnalysis_Month = Data_Month Then
                                Select Case ThresholdAnalysis_ThresholdPersistence
                                    Case 0
                                        If ThresholdAnalysis_ErrorBars = 1 Then
                                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & DayCountFlag)
                                        Else
                                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & DayCountFlag)
                                        End If
                                    Case 1
                                        If ThresholdAnalysis_ErrorBars = 1 Then
                                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & Cont_Total & Chr(9) & LowerCont_Total & Chr(9) & UpperCont_Total & Chr(9) & Daily_Max & Chr(9) & LowerCont_Max & Chr(9) & UpperCont_Max & Chr(9) & DayCountFlag)
                                        Else
                                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & Cont_Total & Chr(9) & Daily_Max & Chr(9) & DayCountFlag)
                                        End If
                                End Select
                            End If
                            Data_Year = CInt(Split_Line(0))
                            Data_Month = CInt(Split_Line(1))
                            Threshold_Flag = 0
                            LowErr_Flag = 0
                            HighErr_Flag = 0
                            Threshold_Total = 0
                            LowErr_Total = 0
                            HighErr_Total = 0
                            Cont_Total = 0
                            LowerCont_Total = 0
                            UpperCont_Total = 0
                            Daily_Max = 0
                            LowerCont_Max = 0
                            UpperCont_Max = 0
                            Daily_Cont = 0
                            LowerCont = 0
                            UpperCont = 0
                            DayCountFlag = 0
                            ' The new month's first line is counted after the reset, so it belongs
                            ' to the new month.
                            If ThresholdAnalysis_ThresholdAbove = 1 Then
                                If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                    ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                    If ThresholdAnalysis_Value > ThresholdValue Then 'Check for threshold exceeded
                                        Threshold_Flag = 1 'Flag day as beyond the threshold
                                        Threshold_Total = Threshold_Total + 1
                                    End If
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                            Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            If Low_Error > ThresholdValue Then
                                                LowErr_Flag = 1
                                                LowErr_Total = LowErr_Total + 1
                                            End If
                                            If High_Error > ThresholdValue Then
                                                HighErr_Flag = 1
                                                HighErr_Total = HighErr_Total + 1
                                            End If
                                        Else
                                            ' A missing error value adds one to the missing count,
                                            ' but the data value itself is still tested.
                                            DayCountFlag = DayCountFlag + 1
                                        End If
                                    End If
                                Else
                                    ' A missing data value counts once, and twice with error bars.
                                    ' Threshold_Flag stays 0, so a missing day ends a persistence
                                    ' run.
                                    DayCountFlag = DayCountFlag + 1
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            End If
                            ' For below, the bounds swap roles. High_Error = value + error below
                            ' the threshold is the stricter test and sets LowErr_Flag, while
                            ' Low_Error below the threshold sets HighErr_Flag. Example: threshold
                            ' 0, value -1, error 1.5 gives -2.5 and 0.5, so only HighErr_Flag is
                            ' set.
                            If ThresholdAnalysis_ThresholdBelow = 1 Then
                                If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                    ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                    If ThresholdAnalysis_Value < ThresholdValue Then 'Check for threshold exceeded
                                        Threshold_Flag = 1 'Flag day as beyond the threshold
                                        Threshold_Total = Threshold_Total + 1
                                    End If
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                            Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            If Low_Error < ThresholdValue Then
                                                HighErr_Flag = 1
                                                HighErr_Total = HighErr_Total + 1
                                            End If
                                            If High_Error < ThresholdValue Then
                                                LowErr_Flag = 1
                                                LowErr_Total = LowErr_Total + 1
                                            End If
                                        Else
                                            DayCountFlag = DayCountFlag + 1
                                        End If
                                    End If
                                Else
                                    DayCountFlag = DayCountFlag + 1
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            End If
                        Else
                            ' A line in the same month as the previous one is counted without any
                            ' reset.
                            If ThresholdAnalysis_ThresholdAbove = 1 Then
                                If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                    ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                    If ThresholdAnalysis_Value > ThresholdValue Then 'Check for threshold exceeded
                                        Threshold_Flag = 1 'Flag day as beyond the threshold
                                        Threshold_Total = Threshold_Total + 1
                                    End If
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                            Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            If Low_Error > ThresholdValue Then
                                                LowErr_Flag = 1
                                                LowErr_Total = LowErr_Total + 1
                                            End If
                                            If High_Error > ThresholdValue Then
                                                HighErr_Flag = 1
                                                HighErr_Total = HighErr_Total + 1
                                            End If
                                        Else
                                            DayCountFlag = DayCountFlag + 1
                                        End If
                                    End If
                                Else
                                    DayCountFlag = DayCountFlag + 1
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            End If
                            If ThresholdAnalysis_ThresholdBelow = 1 Then
                                If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                    ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                    If ThresholdAnalysis_Value < ThresholdValue Then 'Check for threshold exceeded
                                        Threshold_Flag = 1 'Flag day as beyond the threshold
                                        Threshold_Total = Threshold_Total + 1
                                    End If
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                            Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                            If Low_Error < ThresholdValue Then
                                                HighErr_Flag = 1
                                                HighErr_Total = HighErr_Total + 1
                                            End If
                                            If High_Error < ThresholdValue Then
                                                LowErr_Flag = 1
                                                LowErr_Total = LowErr_Total + 1
                                            End If
                                        Else
                                            DayCountFlag = DayCountFlag + 1
                                        End If
                                    End If
                                Else
                                    DayCountFlag = DayCountFlag + 1
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                    'The first time through the monthly threshold analysis, the month and year are set equal to the month and year of the first data point
                    If RangeDaysFlag = 0 Then
                        ' Year and month come from the first line, so from the second line on the
                        ' month-change test above has a previous month to compare with.
                        RangeDaysFlag = 1
                        Data_Year = CInt(Split_Line(0))
                        Data_Month = CInt(Split_Line(1))
                        If ThresholdAnalysis_ThresholdAbove = 1 Then
                            If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                If ThresholdAnalysis_Value > ThresholdValue Then 'Check for threshold exceeded
                                    Threshold_Flag = 1 'Flag day as beyond the threshold
                                    Threshold_Total = Threshold_Total + 1
                                End If
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                        Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        If Low_Error > ThresholdValue Then
                                            LowErr_Flag = 1
                                            LowErr_Total = LowErr_Total + 1
                                        End If
                                        If High_Error > ThresholdValue Then
                                            HighErr_Flag = 1
                                            HighErr_Total = HighErr_Total + 1
                                        End If
                                    Else
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            Else
                                DayCountFlag = DayCountFlag + 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 1
                                End If
                            End If
                        End If
                        If ThresholdAnalysis_ThresholdBelow = 1 Then
                            If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                If ThresholdAnalysis_Value < ThresholdValue Then 'Check for threshold exceeded
                                    Threshold_Flag = 1 'Flag day as beyond the threshold
                                    Threshold_Total = Threshold_Total + 1
                                End If
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                        Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        If Low_Error < ThresholdValue Then
                                            HighErr_Flag = 1
                                            HighErr_Total = HighErr_Total + 1
                                        End If
                                        If High_Error < ThresholdValue Then
                                            LowErr_Flag = 1
                                            LowErr_Total = LowErr_Total + 1
                                        End If
                                    Else
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            Else
                                DayCountFlag = DayCountFlag + 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 1
                                End If
                            End If
                        End If
                    End If
                    'Threshold persistence
                    If Threshold_Flag = 1 Then
                        Daily_Cont = Daily_Cont + 1
                    Else
                        ' A run is credited only when a line that is not beyond the threshold ends
                        ' it. With PersistentSpells 6, runs of 4 and then 7 lines give Cont_Total
                        ' 7 and Daily_Max 7.
                        If Daily_Cont >= ThresholdAnalysis_PersistentSpells Then
                            Cont_Total = Cont_Total + Daily_Cont
                            If Daily_Cont > Daily_Max Then
                                Daily_Max = Daily_Cont
                            End If
                        End If
                        Daily_Cont = 0
                    End If
                    ' The flags are cleared on every line because the threshold tests only ever
                    ' set them to 1.
                    Threshold_Flag = 0
                    ' The two error-bound runs are tracked the same way, each with its own total
                    ' and maximum.
                    If ThresholdAnalysis_ErrorBars = 1 Then
                        If LowErr_Flag = 1 Then
                            LowerCont = LowerCont + 1
                        Else
                            If LowerCont >= ThresholdAnalysis_PersistentSpells Then
                                LowerCont_Total = LowerCont_Total + LowerCont
                                If LowerCont > LowerCont_Max Then
                                    LowerCont_Max = LowerCont
                                End If
                            End If
                            LowerCont = 0
                        End If
                        LowErr_Flag = 0
                        If HighErr_Flag = 1 Then
                            UpperCont = UpperCont + 1
                        Else
                            If UpperCont >= ThresholdAnalysis_PersistentSpells Then
                                UpperCont_Total = UpperCont_Total + UpperCont
                                If UpperCont > UpperCont_Max Then
                                    UpperCont_Max = UpperCont
                                End If
                            End If
                            UpperCont = 0
                        End If
                        HighErr_Flag = 0
                    End If
                    ' Together with the discarded start-row line, and the first pass in percentile
                    ' mode, the last line brings Progress to about 100.
                    FileLineTotal = FileLineTotal + 1
                    Progress = CInt((FileLineTotal / Data_Points) * 100)
                    BackgroundRun.ReportProgress(Progress)
                End While
            Catch ex As Exception
                If Data_Year <> 0 Then
                    MsgBox("Error reading the temperature data at or near the following Year/Month/Day:  " & Split_Line(0) & "/" & Split_Line(1) & "/" & Split_Line(2) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                Else
                    MsgBox("Error reading the temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                End If
                FileClose(1)
                Streamer.Close()
                ThresholdAnalysis_Exception = 1
                Exit Sub
            End Try
            ' Prints the last month in the file if it is the selected one, since no later month
            ' change triggered its row.
            If ThresholdAnalysis_Month = Data_Month Then
                Select Case ThresholdAnalysis_ThresholdPersistence
                    Case 0
                        If ThresholdAnalysis_ErrorBars = 1 Then
                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & DayCountFlag)
                        Else
                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & DayCountFlag)
                        End If

                    Case 1
                        If ThresholdAnalysis_ErrorBars = 1 Then
                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & Cont_Total & Chr(9) & LowerCont_Total & Chr(9) & UpperCont_Total & Chr(9) & Daily_Max & Chr(9) & LowerCont_Max & Chr(9) & UpperCont_Max & Chr(9) & DayCountFlag)
                        Else
                            PrintLine(1, Data_Year & Chr(9) & Data_Month & Chr(9) & Threshold_Total & Chr(9) & Cont_Total & Chr(9) & Daily_Max & Chr(9) & DayCountFlag)
                        End If
                End Select
            End If
        End If

        'Range counting; ComputeRange = 1 specifies threshold is counted for a month range
        If ThresholdAnalysis_ComputeRange = 1 Then

            'Print headers for different output formats
            If ThresholdAnalysis_Daily = 1 Then
                ' These headers must match the row formats printed when a range closes and at end
                ' of file. First/last output has start, end and length columns; otherwise the row
                ' holds counts, with persistence columns when selected.
                Select Case ThresholdAnalysis_FirstLastOccurrence
                    Case 0
                        Select Case ThresholdAnalysis_ThresholdPersistence
                            Case 0
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    PrintLine(1, "Year" & Chr(9) & "Days" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Flags")
                                Else
                                    PrintLine(1, "Year" & Chr(9) & "Days" & Chr(9) & "Flags")
                                End If
                            Case 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    PrintLine(1, "Year" & Chr(9) & "Days" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Cont." & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "LCont." & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Flags")
                                Else
                                    PrintLine(1, "Year" & Chr(9) & "Days" & Chr(9) & "Cont." & Chr(9) & "LCont." & Chr(9) & "Flags")
                                End If
                        End Select
                    Case 1
                        If ThresholdAnalysis_ErrorBars = 1 Then
                            PrintLine(1, "Year" & Chr(9) & "Start" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "End" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Days" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Flags")
                        Else
                            PrintLine(1, "Year" & Chr(9) & "Start" & Chr(9) & "End" & Chr(9) & "Days" & Chr(9) & "Flags")
                        End If
                End Select
            End If
            ' Monthly input gets only counts per range; its Months column counts the monthly
            ' values beyond the threshold.
            If ThresholdAnalysis_Monthly = 1 Then
                If ThresholdAnalysis_ErrorBars = 1 Then
                    PrintLine(1, "Year" & Chr(9) & "Months" & Chr(9) & "LowErr" & Chr(9) & "HighErr" & Chr(9) & "Flags")
                Else
                    PrintLine(1, "Year" & Chr(9) & "Months" & Chr(9) & "Flags")
                End If
            End If

            Try
                ' Each line's year is read afresh and then adjusted in two cases: on the first
                ' line of a wrapping range that starts in the early months, and when a range
                ' ending in December closes in January.
                While Streamer.Peek <> -1
                    Read_Line = CStr(Streamer.ReadLine()) 'Read line from input file
                    Split_Line = Read_Line.Split(Chr(9)) 'Separate data into an array
                    Data_Year = CInt(Split_Line(0))
                    Data_Month = CInt(Split_Line(1))
                    ' First-line detection works as in the percentile pass, with one difference. A
                    ' first line in the early months of a wrapping range belongs to the range that
                    ' began the previous year, so Data_Year drops by one.
                    If RangeDaysFlag = 0 Then 'First line of data
                        RangeDaysFlag = 1
                        ComputeRangeMonthsBetween = ThresholdAnalysis_EndMonth - ThresholdAnalysis_StartMonth
                        Select Case ComputeRangeMonthsBetween
                            Case Is > 0
                                If (Data_Month > ThresholdAnalysis_StartMonth And Data_Month <= ThresholdAnalysis_EndMonth) Then
                                    ComputeRangeMonthFlag = 1
                                End If
                            Case Is < 0
                                If (Data_Month > ThresholdAnalysis_StartMonth And Data_Month <= 12) Then
                                    ComputeRangeMonthFlag = 1
                                End If
                                If (Data_Month >= 1 And Data_Month <= ThresholdAnalysis_EndMonth) Then
                                    ComputeRangeMonthFlag = 1
                                    Data_Year = Data_Year - 1
                                End If
                        End Select
                        ' If the file starts inside a range, the months from StartMonth up to the
                        ' first data month are added to DayCountFlag, doubled with error bars.
                        ' Example: range 6 to 8 starting in July adds 30 days for June, or 60. For
                        ' range 11 to 2 starting in January 2001, the year becomes 2000, November
                        ' and December add 61, and the December step moves the year back to 2001.
                        If ComputeRangeMonthFlag = 1 Then
                            ComputeRangeMonthsBetween = ThresholdAnalysis_StartMonth
                            If ThresholdAnalysis_Daily = 1 Then
                                Do Until ComputeRangeMonthsBetween = Data_Month
                                    If ComputeRangeMonthsBetween = 1 Or ComputeRangeMonthsBetween = 3 Or ComputeRangeMonthsBetween = 5 Or ComputeRangeMonthsBetween = 7 Or ComputeRangeMonthsBetween = 8 Or ComputeRangeMonthsBetween = 10 Or ComputeRangeMonthsBetween = 12 Then
                                        DayCountFlag = DayCountFlag + 31
                                    End If
                                    If ComputeRangeMonthsBetween = 4 Or ComputeRangeMonthsBetween = 6 Or ComputeRangeMonthsBetween = 9 Or ComputeRangeMonthsBetween = 11 Then
                                        DayCountFlag = DayCountFlag + 30
                                    End If
                                    If ComputeRangeMonthsBetween = 2 Then
                                        ' Uses the year of the February being filled, which the
                                        ' December-to-January step has already advanced.
                                        If DateTime.IsLeapYear(Data_Year) = True Then
                                            DayCountFlag = DayCountFlag + 29
                                        Else
                                            DayCountFlag = DayCountFlag + 28
                                        End If
                                    End If
                                    If ComputeRangeMonthsBetween = 12 Then
                                        ComputeRangeMonthsBetween = 1
                                        Data_Year = Data_Year + 1
                                    Else
                                        ComputeRangeMonthsBetween = ComputeRangeMonthsBetween + 1
                                    End If
                                Loop
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag * 2
                                End If
                            End If
                            ' Monthly input adds one per missing month instead of a number of
                            ' days.
                            If ThresholdAnalysis_Monthly = 1 Then
                                Do Until ComputeRangeMonthsBetween = Data_Month
                                    DayCountFlag = DayCountFlag + 1
                                    If ComputeRangeMonthsBetween = 12 Then
                                        ComputeRangeMonthsBetween = 1
                                        Data_Year = Data_Year + 1
                                    Else
                                        ComputeRangeMonthsBetween = ComputeRangeMonthsBetween + 1
                                    End If
                                Loop
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag * 2
                                End If
                            End If
                        End If
                    End If
                    If ThresholdAnalysis_EndMonth = 12 Then
                        ComputeRangeMonthsBetween = 1
                    Else
                        ComputeRangeMonthsBetween = ThresholdAnalysis_EndMonth + 1
                    End If
                    ' Closes the range. The finished range's row is printed, and every per-range
                    ' counter and spell array is reset before this line is considered for the next
                    ' range.
                    If Data_Month = ComputeRangeMonthsBetween And ComputeRangeMonthFlag = 1 And ComputeRangeSummationMonths = 0 Then
                        ComputeRangeMonthFlag = 0
                        ' A range ending in December closes on a January line of the next year, so
                        ' one year is taken off to label the row with the range's own year. Range
                        ' 6 to 12 closing in January 2001 prints 2000. A wrapping range is
                        ' labelled with the year it ends in.
                        If ThresholdAnalysis_EndMonth = 12 Then
                            Data_Year = Data_Year - 1
                        End If
                        Select Case ThresholdAnalysis_FirstLastOccurrence
                            Case 0
                                Select Case ThresholdAnalysis_ThresholdPersistence
                                    Case 0
                                        If ThresholdAnalysis_ErrorBars = 1 Then
                                            PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & DayCountFlag)
                                        Else
                                            PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & DayCountFlag)
                                        End If
                                    Case 1
                                        If ThresholdAnalysis_ErrorBars = 1 Then
                                            PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & Cont_Total & Chr(9) & LowerCont_Total & Chr(9) & UpperCont_Total & Chr(9) & Daily_Max & Chr(9) & LowerCont_Max & Chr(9) & UpperCont_Max & Chr(9) & DayCountFlag)
                                        Else
                                            PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & Cont_Total & Chr(9) & Daily_Max & Chr(9) & DayCountFlag)
                                        End If
                                End Select
                            Case 1
                                ' Picks the longest finished spell. The strict > keeps the
                                ' earliest of equally long spells. Days are given as day of year:
                                ' a spell from 5 to 7 July in a non-leap year gives 186, 188 and
                                ' 3.
                                If SpellCount = 0 Then
                                    FirstDay = 0
                                    LastDay = 0
                                    SpellDays = 0
                                Else
                                    SpellDays = 0
                                    For PercentileIndex = 0 To SpellCount - 1
                                        If StartJD(PercentileIndex) > SpellDays Then
                                            FirstDay = ComputeRangeSpellDayStart(PercentileIndex).DayOfYear
                                            LastDay = ComputeRangeSpellDayEnd(PercentileIndex).DayOfYear
                                            SpellDays = StartJD(PercentileIndex)
                                        End If
                                    Next
                                End If
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    If LowSpellCount = 0 Then
                                        LowFirstDay = 0
                                        LowLastDay = 0
                                        LowSpellDays = 0
                                    Else
                                        LowSpellDays = 0
                                        For PercentileIndex = 0 To LowSpellCount - 1
                                            If StartLowJD(PercentileIndex) > LowSpellDays Then
                                                LowFirstDay = LowComputeRangeSpellDayStart(PercentileIndex).DayOfYear
                                                LowLastDay = LowComputeRangeSpellDayEnd(PercentileIndex).DayOfYear
                                                LowSpellDays = StartLowJD(PercentileIndex)
                                            End If
                                        Next
                                    End If
                                    If UpSpellCount = 0 Then
                                        UpFirstDay = 0
                                        UpLastDay = 0
                                        UpSpellDays = 0
                                    Else
                                        UpSpellDays = 0
                                        For PercentileIndex = 0 To UpSpellCount - 1
                                            If StartUPJD(PercentileIndex) > UpSpellDays Then
                                                UpFirstDay = UpperComputeRangeSpellDayStart(PercentileIndex).DayOfYear
                                                UpLastDay = UpperComputeRangeSpellDayEnd(PercentileIndex).DayOfYear
                                                UpSpellDays = StartUPJD(PercentileIndex)
                                            End If
                                        Next
                                    End If
                                End If

                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    PrintLine(1, Data_Year & Chr(9) & FirstDay & Chr(9) & LowFirstDay & Chr(9) & UpFirstDay & Chr(9) & LastDay & Chr(9) & LowLastDay & Chr(9) & UpLastDay & Chr(9) & SpellDays & Chr(9) & LowSpellDays & Chr(9) & UpSpellDays & Chr(9) & DayCountFlag)
                                Else
                                    PrintLine(1, Data_Year & Chr(9) & FirstDay & Chr(9) & LastDay & Chr(9) & SpellDays & Chr(9) & DayCountFlag)
                                End If
                        End Select
                        ' State is reset after printing, so the closing line, which lies in the
                        ' month after the range, is counted only if it reopens a range just below.
                        Threshold_Flag = 0
                        LowErr_Flag = 0
                        HighErr_Flag = 0
                        Threshold_Total = 0
                        LowErr_Total = 0
                        HighErr_Total = 0
                        Cont_Total = 0
                        LowerCont_Total = 0
                        UpperCont_Total = 0
                        Daily_Max = 0
                        LowerCont_Max = 0
                        UpperCont_Max = 0
                        Daily_Cont = 0
                        LowerCont = 0
                        UpperCont = 0

                        ' The spell arrays shrink back to their single open slot for the next
                        ' range.
                        ReDim ComputeRangeSpellDayStart(0)
                        ReDim LowComputeRangeSpellDayStart(0)
                        ReDim UpperComputeRangeSpellDayStart(0)
                        ReDim ComputeRangeSpellDayEnd(0)
                        ReDim LowComputeRangeSpellDayEnd(0)
                        ReDim UpperComputeRangeSpellDayEnd(0)
                        ReDim StartJD(0)
                        ReDim StartLowJD(0)
                        ReDim StartUPJD(0)

                        Flag = 0
                        LowFlag = 0
                        UpFlag = 0
                        SpellCount = 0
                        LowSpellCount = 0
                        UpSpellCount = 0
                        DayCountFlag = 0
                    End If
                    ' Entering StartMonth opens the window after the closing test. When the month
                    ' after EndMonth is StartMonth, the same line both closes one range and opens
                    ' the next.
                    If Data_Month = ThresholdAnalysis_StartMonth Then
                        ComputeRangeMonthFlag = 1
                        ComputeRangeSummationMonths = 1
                    Else
                        ComputeRangeSummationMonths = 0
                    End If
                    ' Lines outside the window are only read for their dates and counted for
                    ' progress.
                    If ComputeRangeMonthFlag = 1 Then
                        If ThresholdAnalysis_ThresholdAbove = 1 Then
                            If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                If ThresholdAnalysis_Value > ThresholdValue Then 'Check for threshold exceeded
                                    Threshold_Flag = 1 'Flag day as beyond the threshold
                                    Threshold_Total = Threshold_Total + 1
                                End If
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                        Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        If Low_Error > ThresholdValue Then
                                            LowErr_Flag = 1
                                            LowErr_Total = LowErr_Total + 1
                                        End If
                                        If High_Error > ThresholdValue Then
                                            HighErr_Flag = 1
                                            HighErr_Total = HighErr_Total + 1
                                        End If
                                    Else
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            Else
                                DayCountFlag = DayCountFlag + 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 1
                                End If
                            End If
                        End If
                        If ThresholdAnalysis_ThresholdBelow = 1 Then
                            If CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                                ThresholdAnalysis_Value = CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1))
                                If ThresholdAnalysis_Value < ThresholdValue Then 'Check for threshold exceeded
                                    Threshold_Flag = 1 'Flag day as beyond the threshold
                                    Threshold_Total = Threshold_Total + 1
                                End If
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                        Low_Error = ThresholdAnalysis_Value - CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        High_Error = ThresholdAnalysis_Value + CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1))
                                        If Low_Error < ThresholdValue Then
                                            HighErr_Flag = 1
                                            HighErr_Total = HighErr_Total + 1
                                        End If
                                        If High_Error < ThresholdValue Then
                                            LowErr_Flag = 1
                                            LowErr_Total = LowErr_Total + 1
                                        End If
                                    Else
                                        DayCountFlag = DayCountFlag + 1
                                    End If
                                End If
                            Else
                                DayCountFlag = DayCountFlag + 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 1
                                End If
                            End If
                        End If

                        ' Spells are tracked only on lines with a valid data value. A -99 line
                        ' neither starts nor ends a spell, so a spell carries on across it.
                        If ThresholdAnalysis_FirstLastOccurrence = 1 And CDbl(Split_Line(ThresholdAnalysis_DataColumn - 1)) <> -99 Then
                            Select Case Threshold_Flag
                                Case 0
                                    If Flag = 1 Then
                                        Flag = 0
                                        ' A spell ends on the first line that is not beyond the
                                        ' threshold, and its last day is the day before that
                                        ' line's date, built from the year, month and day columns.
                                        ' Length is
                                        ' inclusive: beyond on 5-7 July but not on 8 July gives an
                                        ' end of 7 July, DateDiff 2, plus 1 = 3.
                                        ComputeRangeSpellDayEnd(SpellCount) = New DateTime(CInt(Split_Line(0)), CInt(Split_Line(1)), CInt(Split_Line(2)))
                                        ComputeRangeSpellDayEnd(SpellCount) = ComputeRangeSpellDayEnd(SpellCount).AddDays(-1)
                                        StartJD(SpellCount) = CInt(DateDiff(DateInterval.Day, ComputeRangeSpellDayStart(SpellCount), ComputeRangeSpellDayEnd(SpellCount)) + 1)
                                        ' After a spell is finished, each array grows by one, so
                                        ' index SpellCount is again a free slot for the next start
                                        ' date.
                                        SpellCount = SpellCount + 1
                                        ReDim Preserve ComputeRangeSpellDayStart(SpellCount)
                                        ReDim Preserve ComputeRangeSpellDayEnd(SpellCount)
                                        ReDim Preserve StartJD(SpellCount)
                                    End If
                                Case 1
                                    ' The first beyond-threshold line after a gap records its date
                                    ' in the open slot. Later beyond-threshold lines leave that
                                    ' start date unchanged.
                                    If Flag = 0 Then
                                        Flag = 1
                                        ComputeRangeSpellDayStart(SpellCount) = New DateTime(CInt(Split_Line(0)), CInt(Split_Line(1)), CInt(Split_Line(2)))
                                    End If
                            End Select
                            ' Error-bound spells are tracked only when the error value is present
                            ' as well. They follow the same start and end rules with their own
                            ' counts and arrays.
                            If ThresholdAnalysis_ErrorBars = 1 Then
                                If CDbl(Split_Line(ThresholdAnalysis_ErrorColumn - 1)) <> -99 Then
                                    Select Case LowErr_Flag
                                        Case 0
                                            If LowFlag = 1 Then
                                                LowFlag = 0
                                                LowComputeRangeSpellDayEnd(LowSpellCount) = New DateTime(CInt(Split_Line(0)), CInt(Split_Line(1)), CInt(Split_Line(2)))
                                                LowComputeRangeSpellDayEnd(LowSpellCount) = LowComputeRangeSpellDayEnd(LowSpellCount).AddDays(-1)
                                                StartLowJD(LowSpellCount) = CInt(DateDiff(DateInterval.Day, LowComputeRangeSpellDayStart(LowSpellCount), LowComputeRangeSpellDayEnd(LowSpellCount)) + 1)
                                                LowSpellCount = LowSpellCount + 1
                                                ReDim Preserve LowComputeRangeSpellDayStart(LowSpellCount)
                                                ReDim Preserve LowComputeRangeSpellDayEnd(LowSpellCount)
                                                ReDim Preserve StartLowJD(LowSpellCount)
                                            End If
                                        Case 1
                                            If LowFlag = 0 Then
                                                LowFlag = 1
                                                LowComputeRangeSpellDayStart(LowSpellCount) = New DateTime(CInt(Split_Line(0)), CInt(Split_Line(1)), CInt(Split_Line(2)))
                                            End If
                                    End Select
                                    Select Case HighErr_Flag
                                        Case 0
                                            If UpFlag = 1 Then
                                                UpFlag = 0
                                                UpperComputeRangeSpellDayEnd(UpSpellCount) = New DateTime(CInt(Split_Line(0)), CInt(Split_Line(1)), CInt(Split_Line(2)))
                                                UpperComputeRangeSpellDayEnd(UpSpellCount) = UpperComputeRangeSpellDayEnd(UpSpellCount).AddDays(-1)
                                                StartUPJD(UpSpellCount) = CInt(DateDiff(DateInterval.Day, UpperComputeRangeSpellDayStart(UpSpellCount), UpperComputeRangeSpellDayEnd(UpSpellCount)) + 1)
                                                UpSpellCount = UpSpellCount + 1
                                                ReDim Preserve UpperComputeRangeSpellDayStart(UpSpellCount)
                                                ReDim Preserve UpperComputeRangeSpellDayEnd(UpSpellCount)
                                                ReDim Preserve StartUPJD(UpSpellCount)
                                            End If
                                        Case 1
                                            If UpFlag = 0 Then
                                                UpFlag = 1
                                                UpperComputeRangeSpellDayStart(UpSpellCount) = New DateTime(CInt(Split_Line(0)), CInt(Split_Line(1)), CInt(Split_Line(2)))
                                            End If
                                    End Select
                                End If
                            End If
                        End If

                        'Threshold persistence
                        If Threshold_Flag = 1 Then
                            Daily_Cont = Daily_Cont + 1
                        Else
                            ' Same persistence rule as in month mode, applied only to lines inside
                            ' the range.
                            If Daily_Cont >= ThresholdAnalysis_PersistentSpells Then
                                Cont_Total = Cont_Total + Daily_Cont

                                If Daily_Cont > Daily_Max Then
                                    Daily_Max = Daily_Cont
                                End If
                            End If
                            Daily_Cont = 0
                        End If
                        Threshold_Flag = 0
                        If ThresholdAnalysis_ErrorBars = 1 Then

                            If LowErr_Flag = 1 Then
                                LowerCont = LowerCont + 1
                            Else
                                If LowerCont >= ThresholdAnalysis_PersistentSpells Then
                                    LowerCont_Total = LowerCont_Total + LowerCont

                                    If LowerCont > LowerCont_Max Then
                                        LowerCont_Max = LowerCont
                                    End If
                                End If
                                LowerCont = 0
                            End If
                            LowErr_Flag = 0

                            If HighErr_Flag = 1 Then
                                UpperCont = UpperCont + 1
                            Else
                                If UpperCont >= ThresholdAnalysis_PersistentSpells Then
                                    UpperCont_Total = UpperCont_Total + UpperCont

                                    If UpperCont > UpperCont_Max Then
                                        UpperCont_Max = UpperCont
                                    End If
                                End If
                                UpperCont = 0
                            End If
                            HighErr_Flag = 0

                        End If
                    End If
                    FileLineTotal = FileLineTotal + 1
                    Progress = CInt((FileLineTotal / Data_Points) * 100)
                    BackgroundRun.ReportProgress(Progress)
                End While
            Catch ex As Exception
                If Data_Year <> 0 Then
                    ' The message names a day only for daily input.
                    If ThresholdAnalysis_Daily = 1 Then
                        MsgBox("Error reading the temperature data at or near the following Year/Month/Day:  " & Split_Line(0) & "/" & Split_Line(1) & "/" & Split_Line(2) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                    End If
                    If ThresholdAnalysis_Monthly = 1 Then
                        MsgBox("Error reading the temperature data at or near the following Year/Month:  " & Split_Line(0) & "/" & Split_Line(1) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                    End If
                Else
                    MsgBox("Error reading the temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Threshold Analysis")
                End If
                FileClose(1)
                Streamer.Close()
                ThresholdAnalysis_Exception = 1
                Exit Sub
            End Try
            ' At end of file the last range is still open, and its row is printed here. If the
            ' data stop before EndMonth, each month after the last data month is added as missing,
            ' doubled with error bars. Example: range 6 to 8 with data ending in June adds 31 for
            ' July and 31 for August, 62 in all, or 124 with error bars.
            If ComputeRangeMonthFlag = 1 Then
                If Data_Month <> ThresholdAnalysis_EndMonth Then
                    If Data_Month = 12 Then
                        ComputeRangeMonthsBetween = 1
                    Else
                        ComputeRangeMonthsBetween = Data_Month + 1
                    End If
                    If ThresholdAnalysis_Daily = 1 Then
                        Do
                            ' Month 1 also advances Data_Year, so a February reached after it uses
                            ' the next year's leap-year test. January's days are added here
                            ' because the month list below starts at 3.
                            If ComputeRangeMonthsBetween = 1 Then
                                Data_Year = Data_Year + 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 62
                                Else
                                    DayCountFlag = DayCountFlag + 31
                                End If
                            End If
                            If ComputeRangeMonthsBetween = 3 Or ComputeRangeMonthsBetween = 5 Or ComputeRangeMonthsBetween = 7 Or ComputeRangeMonthsBetween = 8 Or ComputeRangeMonthsBetween = 10 Or ComputeRangeMonthsBetween = 12 Then
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 62
                                Else
                                    DayCountFlag = DayCountFlag + 31
                                End If
                            End If
                            If ComputeRangeMonthsBetween = 4 Or ComputeRangeMonthsBetween = 6 Or ComputeRangeMonthsBetween = 9 Or ComputeRangeMonthsBetween = 11 Then
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    DayCountFlag = DayCountFlag + 60
                                Else
                                    DayCountFlag = DayCountFlag + 30
                                End If
                            End If
                            If ComputeRangeMonthsBetween = 2 Then
                                If DateTime.IsLeapYear(Data_Year) = True Then
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        DayCountFlag = DayCountFlag + 58
                                    Else
                                        DayCountFlag = DayCountFlag + 29
                                    End If
                                Else
                                    If ThresholdAnalysis_ErrorBars = 1 Then
                                        DayCountFlag = DayCountFlag + 56
                                    Else
                                        DayCountFlag = DayCountFlag + 28
                                    End If
                                End If
                            End If
                            ' The loop includes EndMonth itself and stops after adding it.
                            If ComputeRangeMonthsBetween = ThresholdAnalysis_EndMonth Then
                                Exit Do
                            Else
                                If ComputeRangeMonthsBetween = 12 Then
                                    ComputeRangeMonthsBetween = 1
                                Else
                                    ComputeRangeMonthsBetween = ComputeRangeMonthsBetween + 1
                                End If
                            End If
                        Loop
                    End If
                    ' Monthly input adds one missing month per month, or two with error bars.
                    If ThresholdAnalysis_Monthly = 1 Then
                        Do
                            If ComputeRangeMonthsBetween = 1 Then
                                Data_Year = Data_Year + 1
                            End If
                            If ThresholdAnalysis_ErrorBars = 1 Then
                                DayCountFlag = DayCountFlag + 2
                            Else
                                DayCountFlag = DayCountFlag + 1
                            End If
                            If ComputeRangeMonthsBetween = ThresholdAnalysis_EndMonth Then
                                Exit Do
                            Else
                                If ComputeRangeMonthsBetween = 12 Then
                                    ComputeRangeMonthsBetween = 1
                                Else
                                    ComputeRangeMonthsBetween = ComputeRangeMonthsBetween + 1
                                End If
                            End If
                        Loop
                    End If
                End If

                ' The final row uses the same formats as the in-loop close. Data_Year is the last
                ' line's year, moved forward by any January reached while filling.
                Select Case ThresholdAnalysis_FirstLastOccurrence
                    Case 0
                        Select Case ThresholdAnalysis_ThresholdPersistence
                            Case 0
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & DayCountFlag)
                                Else
                                    PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & DayCountFlag)
                                End If
                            Case 1
                                If ThresholdAnalysis_ErrorBars = 1 Then
                                    PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & LowErr_Total & Chr(9) & HighErr_Total & Chr(9) & Cont_Total & Chr(9) & LowerCont_Total & Chr(9) & UpperCont_Total & Chr(9) & Daily_Max & Chr(9) & LowerCont_Max & Chr(9) & UpperCont_Max & Chr(9) & DayCountFlag)
                                Else
                                    PrintLine(1, Data_Year & Chr(9) & Threshold_Total & Chr(9) & Cont_Total & Chr(9) & Daily_Max & Chr(9) & DayCountFlag)
                                End If
                        End Select
                    Case 1
                        If SpellCount = 0 Then
                            FirstDay = 0
                            LastDay = 0
                            SpellDays = 0
                        Else
                            SpellDays = 0
                            For PercentileIndex = 0 To SpellCount - 1
                                If StartJD(PercentileIndex) > SpellDays Then
                                    FirstDay = ComputeRangeSpellDayStart(PercentileIndex).DayOfYear
                                    LastDay = ComputeRangeSpellDayEnd(PercentileIndex).DayOfYear
                                    SpellDays = StartJD(PercentileIndex)
                                End If
                            Next
                        End If
                        If ThresholdAnalysis_ErrorBars = 1 Then
                            If LowSpellCount = 0 Then
                                LowFirstDay = 0
                                LowLastDay = 0
                                LowSpellDays = 0
                            Else
                                LowSpellDays = 0
                                For PercentileIndex = 0 To LowSpellCount - 1
                                    If StartLowJD(PercentileIndex) > LowSpellDays Then
                                        LowFirstDay = LowComputeRangeSpellDayStart(PercentileIndex).DayOfYear
                                        LowLastDay = LowComputeRangeSpellDayEnd(PercentileIndex).DayOfYear
                                        LowSpellDays = StartLowJD(PercentileIndex)
                                    End If
                                Next
                            End If
                            If UpSpellCount = 0 Then
                                UpFirstDay = 0
                                UpLastDay = 0
                                UpSpellDays = 0
                            Else
                                UpSpellDays = 0
                                For PercentileIndex = 0 To UpSpellCount - 1
                                    If StartUPJD(PercentileIndex) > UpSpellDays Then
                                        UpFirstDay = UpperComputeRangeSpellDayStart(PercentileIndex).DayOfYear
                                        UpLastDay = UpperComputeRangeSpellDayEnd(PercentileIndex).DayOfYear
                                        UpSpellDays = StartUPJD(PercentileIndex)
                                    End If
                                Next
                            End If
                        End If

                        If ThresholdAnalysis_ErrorBars = 1 Then
                            PrintLine(1, Data_Year & Chr(9) & FirstDay & Chr(9) & LowFirstDay & Chr(9) & UpFirstDay & Chr(9) & LastDay & Chr(9) & LowLastDay & Chr(9) & UpLastDay & Chr(9) & SpellDays & Chr(9) & LowSpellDays & Chr(9) & UpSpellDays & Chr(9) & DayCountFlag)
                        Else
                            PrintLine(1, Data_Year & Chr(9) & FirstDay & Chr(9) & LastDay & Chr(9) & SpellDays & Chr(9) & DayCountFlag)
                        End If
                End Select
            End If
        End If
        ' Normal completion closes both files here, and the Finally block then runs as well.
        FileClose(1)
        Streamer.Close()
        Finally
            FileClose(1)
            If Streamer IsNot Nothing Then
                Streamer.Close()
            End If
        End Try
    End Sub

    'Update progress bar
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' Raised on the form's thread, so the bar is set directly from the percentage passed to
        ' ReportProgress.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    'When analysis is completed, post status to gui
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' e.Error is set when DoWork throws an exception it did not handle, such as a failure to
        ' open the output file before any inner Try. That also counts as a failed run.
        If e.Error IsNot Nothing Then
            ThresholdAnalysis_Exception = 1
        End If
        Select Case ThresholdAnalysis_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        ' Re-enabled only here, whatever the result, so a second run cannot start before this one
        ' has reported.
        Run.Enabled = True
        ProgressBar.Value = 0
        ' Picks up any edits made while the worker was running.
        DataColumn_TextChanged(DataColumn, EventArgs.Empty)
        ErrorColumn_TextChanged(ErrorColumn, EventArgs.Empty)
        Month_SelectedIndexChanged(Month, EventArgs.Empty)
        StartMonth_SelectedIndexChanged(StartMonth, EventArgs.Empty)
        EndMonth_SelectedIndexChanged(EndMonth, EventArgs.Empty)
        PersistentSpells_TextChanged(PersistentSpells, EventArgs.Empty)
    End Sub

    Private Sub ThresholdAnalysis_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ThresholdAnalysisDisp = 0
    End Sub
End Class
