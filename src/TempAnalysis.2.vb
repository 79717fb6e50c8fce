' Collects the settings for a temperature analysis run and starts it on a background worker. The
' settings are the input file, the data row and columns, which statistics to compute, month
' choices, the output file and a header. Each control's event handler copies its value straight
' into a matching TempAnalysis_ variable as the user edits, and numeric fields report parse
' failures through the EntryError provider. Run_Click then checks the fields in a fixed order and
' stops at the first problem. When every check passes, it turns the check boxes into 1/0 flags,
' disables itself and calls BackgroundRun.RunWorkerAsync.
Imports System.IO
Partial Public Class TempAnalysis

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient after the base class has handled the
    ''' paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim GradientBrush As System.Drawing.Drawing2D.LinearGradientBrush
        ' The gradient runs from the top-left corner to the bottom-right corner, so on a 400 by
        ' 300 client area it is White at (0,0) and LightSlateGray at (400,300).
        GradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(GradientBrush, Me.ClientRectangle)
        ' A new brush is created on every paint, so it is disposed here rather than kept as a
        ' field.
        GradientBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Sets defaults before the user touches anything.
    ''' </summary>
    Private Sub TempAnalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Holds the base temperature of 18 until BaseTemp_TextChanged parses something else, so an
        ' untouched BaseTemp box still leaves 18 in the variable.
        TempAnalysis_DegDayBaseTemp = 18
        ' Index 0 is the entry that Run_Click treats as "not selected" for both month lists. If
        ' this assignment changes the index, the SelectedIndexChanged handlers store 0 in the
        ' month variables.
        Me.StartMonth.SelectedIndex = 0
        Me.EndMonth.SelectedIndex = 0

        ' Points the help provider at SyriZaUG.
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    ''' <summary>
    ''' Lets the user pick the input file. Cancelling the dialog leaves both the path variable and
    ''' the text box unchanged.
    ''' </summary>
    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' The output error is cleared too, because Run_Click puts the "input and output cannot be
        ' the same" message on the output box, and choosing a new input can resolve it.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim OptionsRow As OpenFileDialog = New OpenFileDialog()
        OptionsRow.Title = "Select Temperature File to Analyze"
        OptionsRow.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The text box is tested but the variable is read. Both are assigned together below, so a
        ' non-empty box means the variable holds the path to open in.
        If InputFileLocation.Text <> "" Then
            OptionsRow.InitialDirectory = System.IO.Path.GetDirectoryName(TempAnalysis_Input)
        End If
        If OptionsRow.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempAnalysis_Input = OptionsRow.FileName
            InputFileLocation.Text = TempAnalysis_Input
            ' Moving the caret to the end keeps the file name, not the start of a long path, in
            ' view.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub


    ''' <summary>
    ''' Parses the start row on every keystroke. CInt rounds rather than rejects decimals, so "12.6"
    ''' stores 13. A value beyond the Integer range throws and shows the same error as letters do.
    ''' Empty text sets no error, and Run_Click catches that case by itself.
    ''' </summary>
    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        EntryError.SetError(DataRowStart, "")
        If DataRowStart.Text <> "" Then
            Try
                TempAnalysis_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same parse-and-flag pattern as DataRowStart, for the data column. CInt rounds "3.7" to 4.
    ''' </summary>
    Private Sub DataColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumn.TextChanged
        EntryError.SetError(DataColumn, "")
        If DataColumn.Text <> "" Then
            Try
                TempAnalysis_DataColumn = CInt(DataColumn.Text)
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables the error-column input. TempAnalysis_ErrorColumn keeps its last
    ''' value either way, and Run_Click validates ErrorColumn only while this box is checked.
    ''' </summary>
    Private Sub ErrorBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorBars.CheckedChanged
        Select Case ErrorBars.Checked
            Case True
                ErrorColumn_Label.Enabled = (True)
                ErrorColumn.Enabled = (True)
            Case False
                ErrorColumn_Label.Enabled = (False)
                ErrorColumn.Enabled = (False)
        End Select

    End Sub

    ''' <summary>
    ''' Same parse-and-flag pattern, for the error column.
    ''' </summary>
    Private Sub ErrorColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorColumn.TextChanged
        EntryError.SetError(ErrorColumn, "")
        If ErrorColumn.Text <> "" Then
            Try
                TempAnalysis_ErrorColumn = CInt(ErrorColumn.Text)
            Catch ex As Exception
                EntryError.SetError(ErrorColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Enables the base temperature input only while degree days are requested. Run_Click checks
    ''' BaseTemp under the same condition.
    ''' </summary>
    Private Sub HDDCDDButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HDDCDDButton.CheckedChanged
        Select Case HDDCDDButton.Checked
            Case True
                BaseTemp_Label.Enabled = (True)
                BaseTemp.Enabled = (True)
            Case False
                BaseTemp_Label.Enabled = (False)
                BaseTemp.Enabled = (False)
        End Select
    End Sub

    ''' <summary>
    ''' CInt uses banker's rounding, so "18.5" stores 18 and "19.5" stores 20. Negative text such as
    ''' "-2" parses.
    ''' </summary>
    Private Sub BaseTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaseTemp.TextChanged
        EntryError.SetError(BaseTemp, "")
        If BaseTemp.Text <> "" Then
            Try
                TempAnalysis_DegDayBaseTemp = CInt(BaseTemp.Text)
            Catch ex As Exception
                EntryError.SetError(BaseTemp, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Julian output and degree days exclude each other. Checking this box unchecks HDDCDDButton,
    ''' which in turn runs HDDCDDButton_CheckedChanged and disables BaseTemp. Unchecking only
    ''' re-enables the button and does not restore its previous check.
    ''' </summary>
    Private Sub ComputeJulian_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeJulian.CheckedChanged
        Select Case ComputeJulian.Checked
            Case True
                IncludeLeapDays.Enabled = (True)
                HDDCDDButton.Checked = (False)
                HDDCDDButton.Enabled = (False)
            Case False
                IncludeLeapDays.Enabled = (False)
                HDDCDDButton.Enabled = (True)
        End Select

    End Sub

    ''' <summary>
    ''' Stores the leap-day choice as 1 or 0. Disabling the box does not reset this value.
    ''' </summary>
    Private Sub IncludeLeapDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeLeapDays.CheckedChanged
        Select Case IncludeLeapDays.Checked
            Case True
                TempAnalysis_IncludeLeapDays = 1
            Case False
                TempAnalysis_IncludeLeapDays = 0
        End Select
    End Sub

    ''' <summary>
    ''' Disabling the twelve boxes leaves their check states, and the TempAnalysis_Month entries, as
    ''' they were. Run_Click looks at the boxes only while ComputeMonth is checked.
    ''' </summary>
    Private Sub ComputeMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeMonth.CheckedChanged
        Select Case ComputeMonth.Checked
            Case True
                CheckJan.Enabled = (True)
                CheckFeb.Enabled = (True)
                CheckMar.Enabled = (True)
                CheckApr.Enabled = (True)
                CheckMay.Enabled = (True)
                CheckJun.Enabled = (True)
                CheckJul.Enabled = (True)
                CheckAug.Enabled = (True)
                CheckSep.Enabled = (True)
                CheckOct.Enabled = (True)
                CheckNov.Enabled = (True)
                CheckDec.Enabled = (True)
            Case False
                CheckJan.Enabled = (False)
                CheckFeb.Enabled = (False)
                CheckMar.Enabled = (False)
                CheckApr.Enabled = (False)
                CheckMay.Enabled = (False)
                CheckJun.Enabled = (False)
                CheckJul.Enabled = (False)
                CheckAug.Enabled = (False)
                CheckSep.Enabled = (False)
                CheckOct.Enabled = (False)
                CheckNov.Enabled = (False)
                CheckDec.Enabled = (False)
        End Select

    End Sub

    ''' <summary>
    ''' Each month box maps to one slot of TempAnalysis_Month, with January at 0 through December at
    ''' 11, and stores 1 when checked and 0 when not.
    ''' </summary>
    Private Sub CheckJan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJan.CheckedChanged
        ' Every month handler clears the error on CheckJun, because Run_Click anchors the "no
        ' months selected" error on that one box. Checking any month removes it.
        EntryError.SetError(CheckJun, "")
        Select Case CheckJan.Checked
            Case True
                TempAnalysis_Month(0) = (1)
            Case False
                TempAnalysis_Month(0) = (0)
        End Select
    End Sub

    Private Sub CheckFeb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFeb.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckFeb.Checked
            Case True
                TempAnalysis_Month(1) = (1)
            Case False
                TempAnalysis_Month(1) = (0)
        End Select
    End Sub

    Private Sub CheckMar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMar.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckMar.Checked
            Case True
                TempAnalysis_Month(2) = (1)
            Case False
                TempAnalysis_Month(2) = (0)
        End Select
    End Sub

    Private Sub CheckApr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckApr.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckApr.Checked
            Case True
                TempAnalysis_Month(3) = (1)
            Case False
                TempAnalysis_Month(3) = (0)
        End Select
    End Sub

    Private Sub CheckMay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMay.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckMay.Checked
            Case True
                TempAnalysis_Month(4) = (1)
            Case False
                TempAnalysis_Month(4) = (0)
        End Select
    End Sub

    Private Sub CheckJun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJun.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckJun.Checked
            Case True
                TempAnalysis_Month(5) = (1)
            Case False
                TempAnalysis_Month(5) = (0)
        End Select
    End Sub

    Private Sub CheckJul_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckJul.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckJul.Checked
            Case True
                TempAnalysis_Month(6) = (1)
            Case False
                TempAnalysis_Month(6) = (0)
        End Select
    End Sub

    Private Sub CheckAug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAug.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckAug.Checked
            Case True
                TempAnalysis_Month(7) = (1)
            Case False
                TempAnalysis_Month(7) = (0)
        End Select
    End Sub

    Private Sub CheckSep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSep.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckSep.Checked
            Case True
                TempAnalysis_Month(8) = (1)
            Case False
                TempAnalysis_Month(8) = (0)
        End Select
    End Sub

    Private Sub CheckOct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOct.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckOct.Checked
            Case True
                TempAnalysis_Month(9) = (1)
            Case False
                TempAnalysis_Month(9) = (0)
        End Select
    End Sub

    Private Sub CheckNov_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNov.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckNov.Checked
            Case True
                TempAnalysis_Month(10) = (1)
            Case False
                TempAnalysis_Month(10) = (0)
        End Select
    End Sub

    Private Sub CheckDec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDec.CheckedChanged
        EntryError.SetError(CheckJun, "")
        Select Case CheckDec.Checked
            Case True
                TempAnalysis_Month(11) = (1)
            Case False
                TempAnalysis_Month(11) = (0)
        End Select
    End Sub

    ''' <summary>
    ''' Only enables the two month lists. Their indexes stay stored while they are disabled.
    ''' </summary>
    Private Sub ComputeRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputeRange.CheckedChanged
        Select Case ComputeRange.Checked
            Case True
                StartMonth.Enabled = (True)
                EndMonth.Enabled = (True)
            Case False
                StartMonth.Enabled = (False)
                EndMonth.Enabled = (False)
        End Select
    End Sub

    ''' <summary>
    ''' Stores the raw SelectedIndex, including the placeholder 0. Both errors are cleared because
    ''' the "same month" error sits on EndMonth and changing either list can resolve it.
    ''' </summary>
    Private Sub StartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonth.SelectedIndexChanged
        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")
        TempAnalysis_StartMonth = Me.StartMonth.SelectedIndex
    End Sub

    ''' <summary>
    ''' Mirror of StartMonth_SelectedIndexChanged, for the end of the range.
    ''' </summary>
    Private Sub EndMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonth.SelectedIndexChanged
        EntryError.SetError(StartMonth, "")
        EntryError.SetError(EndMonth, "")
        TempAnalysis_EndMonth = Me.EndMonth.SelectedIndex
    End Sub
   

    ''' <summary>
    ''' Same dialog pattern as FileSelect_Button_Click, but for the output path. It clears only the
    ''' output error.
    ''' </summary>
    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")
        Dim OptionsRow As SaveFileDialog = New SaveFileDialog()
        OptionsRow.Title = "Select Location and Enter Name for Output File"
        OptionsRow.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then
            OptionsRow.InitialDirectory = System.IO.Path.GetDirectoryName(TempAnalysis_Output)
        End If
        If OptionsRow.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempAnalysis_Output = OptionsRow.FileName
            OutputFileLocation.Text = TempAnalysis_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Copies the header text on every change, so an empty box leaves an empty header. Run_Click
    ''' rejects that case.
    ''' </summary>
    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        TempAnalysis_Header = HeaderInfo.Text
    End Sub

    ''' <summary>
    ''' Validates in a fixed order: input, row start, column, error column, base temperature,
    ''' months, range, output, distinct paths, header. Each failure puts its message on the
    ''' offending control and exits, so only the first problem is shown per click.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        ' Tests the path variable, which is set only through the file dialog.
        If TempAnalysis_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If

        ' Empty text and text that does not parse are rejected here. If the text does not parse, the field keeps the last
        ' value that did.
        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        End If
        ' A non-empty error here means the last edit of the box failed to parse with CInt.
        If EntryError.GetError(DataRowStart) <> "" Then Exit Sub


        If DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(DataColumn) <> "" Then Exit Sub

        ' The error column is required only when error bars are requested.
        If ErrorBars.Checked = True Then
            If ErrorColumn.Text = "" Then
                EntryError.SetError(ErrorColumn, "Required input data information missing.")
                Exit Sub
            End If
            If EntryError.GetError(ErrorColumn) <> "" Then Exit Sub
        End If

        ' The base temperature is required only when degree days are requested.
        If HDDCDDButton.Checked = True Then
            If BaseTemp.Text = "" Then
                EntryError.SetError(BaseTemp, "Required analysis information missing.")
                Exit Sub
            End If
            If EntryError.GetError(BaseTemp) <> "" Then Exit Sub
        End If

        If ComputeMonth.Checked = True Then
            If CheckJan.Checked = False And CheckFeb.Checked = False And CheckMar.Checked = False And CheckApr.Checked = False And _
               CheckMay.Checked = False And CheckJun.Checked = False And CheckJul.Checked = False And CheckAug.Checked = False And _
               CheckSep.Checked = False And CheckOct.Checked = False And CheckNov.Checked = False And CheckDec.Checked = False Then
                ' The message is anchored on CheckJun, which is the box every month handler
                ' clears.
                EntryError.SetError(CheckJun, "Required month(s) not selected.")
                Exit Sub
            End If
        End If

        ' A start index later than the end index, such as 11 then 2, passes these checks. Only
        ' index 0 and equal indexes are refused.
        If ComputeRange.Checked = True Then
            If StartMonth.SelectedIndex = 0 Then
                EntryError.SetError(StartMonth, "Required start month not selected.")
                Exit Sub
            End If
            If EndMonth.SelectedIndex = 0 Then
                EntryError.SetError(EndMonth, "Required end month not selected.")
                Exit Sub
            End If
            If StartMonth.SelectedIndex = EndMonth.SelectedIndex Then
                EntryError.SetError(EndMonth, "Start and end months cannot be the same.")
                Exit Sub
            End If
        End If

        If TempAnalysis_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If

        ' Compares the two path strings as they are stored.
        If TempAnalysis_Input = TempAnalysis_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        ' Disabling Run prevents a second click from calling RunWorkerAsync while the worker is
        ' still busy, which the BackgroundWorker does not allow.
        Run.Enabled = (False)
        Status_Label.Text = "Status:  Running..."

        ' Resets the exception flag to 0 before each run.
        TempAnalysis_Exception = 0

        ' Converts each check box to an Integer flag, 1 for checked and 0 otherwise. Values stored
        ' by the handlers (rows, columns, months, base temperature, paths, header) are used as
        ' they stand.
        If ErrorBars.Checked = True Then TempAnalysis_ErrorBars = 1 Else TempAnalysis_ErrorBars = 0
        If MeanButton.Checked = True Then TempAnalysis_MeanButton = 1 Else TempAnalysis_MeanButton = 0
        If MinButton.Checked = True Then TempAnalysis_MinButton = 1 Else TempAnalysis_MinButton = 0
        If MaxButton.Checked = True Then TempAnalysis_MaxButton = 1 Else TempAnalysis_MaxButton = 0
        If StdDevButton.Checked = True Then TempAnalysis_StdDevButton = 1 Else TempAnalysis_StdDevButton = 0
        If HDDCDDButton.Checked = True Then TempAnalysis_HDDCDDButton = 1 Else TempAnalysis_HDDCDDButton = 0
        If ComputeJulian.Checked = True Then TempAnalysis_ComputeJulian = 1 Else TempAnalysis_ComputeJulian = 0
        If ComputeMonth.Checked = True Then TempAnalysis_ComputeMonth = 1 Else TempAnalysis_ComputeMonth = 0
        If ComputeRange.Checked = True Then TempAnalysis_ComputeRange = 1 Else TempAnalysis_ComputeRange = 0

        ' Starts the analysis on the worker's thread and returns at once, leaving the form
        ' responsive while it runs.
        BackgroundRun.RunWorkerAsync()

    End Sub

End Class
