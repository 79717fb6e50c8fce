''' <summary>
''' Windows form that converts a tab-separated precipitation series between inches, centimetres and
''' millimetres and writes it to a new file under a user-supplied header. The control handlers parse
''' the text boxes into class fields as the user types, and they set or clear messages on the
''' EntryError provider. Run_Click checks those fields and messages in a fixed order, copies the
''' checked radio buttons into 0/1 flags and starts BackgroundRun. DoWork reads only the class
''' fields, never the controls, while it writes the output and reports progress. RunWorkerCompleted
''' reads PrecipUnits_Exception to show success or failure and re-enables Run, which stays disabled
''' for the whole run.
''' </summary>
Public Class PrecipUnits

    ''' <summary>
    ''' These are the file paths chosen through the two dialogs. Run_Click treats an unset path as
    ''' missing, because Nothing compares equal to "" in VB.
    ''' </summary>
    Dim PrecipUnits_Input As String
    Dim PrecipUnits_Output As String
    ''' <summary>
    ''' Row and column numbers are 1-based, as typed. Each keeps its last valid value while its text
    ''' box holds text that CInt rejects.
    ''' </summary>
    Dim PrecipUnits_RowStart As Integer
    Dim PrecipUnits_DataColumn As Integer
    ''' <summary>
    ''' Run_Click sets this to 1 (year, month, value rows) or 2 (year, value rows). DoWork picks
    ''' both the column header and the per-row layout from it.
    ''' </summary>
    Dim PrecipUnits_InputFormat As Integer
    ''' <summary>
    ''' Run_Click stores the unit and error-bar choices here as 1 or 0 before starting the worker,
    ''' so the background thread works from plain fields.
    ''' </summary>
    Dim PrecipUnits_Inputinches As Integer
    Dim PrecipUnits_Inputcm As Integer
    Dim PrecipUnits_Inputmm As Integer
    Dim PrecipUnits_ErrorBars As Integer
    Dim PrecipUnits_ErrorColumn As Integer
    Dim PrecipUnits_Outputinches As Integer
    Dim PrecipUnits_Outputcm As Integer
    Dim PrecipUnits_Outputmm As Integer
    Dim PrecipUnits_Header As String
    ''' <summary>
    ''' This is 0 after a successful run and 1 after a failed one. Run_Click resets it, DoWork or
    ''' RunWorkerCompleted set it, and RunWorkerCompleted reads it.
    ''' </summary>
    Dim PrecipUnits_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to LightSlateGray at the
        ' bottom-right. It is rebuilt on every paint, and Using disposes the brush each time.
        Using gp As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(gp, ClientRectangle)
        End Using
    End Sub

    Private Sub PrecipUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' The output error is cleared as well, because its "same as input" message depends on
        ' which input file is chosen.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Select Precipitation Input File"
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog reopens in the folder of the previously chosen file, but only when the box
        ' already holds a path.
        If InputFileLocation.Text <> "" Then OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipUnits_Input)
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrecipUnits_Input = OpenFileDialog1.FileName
            InputFileLocation.Text = PrecipUnits_Input
            ' Moving the caret to the end keeps the file name visible when the path is wider than
            ' the box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        ' The stale message is cleared first, so a corrected entry removes the error shown beside
        ' the box.
        EntryError.SetError(DataRowStart, "")
        If DataRowStart.Text <> "" Then
            Try
                ' CInt also accepts decimal text and rounds it, so "2.6" is stored as 3 without an
                ' error.
                PrecipUnits_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DataColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumn.TextChanged
        EntryError.SetError(DataColumn, "")
        If DataColumn.Text <> "" Then
            Try
                PrecipUnits_DataColumn = CInt(DataColumn.Text)
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub Inputinches_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inputinches.CheckedChanged
        ' The "same units" error is attached to Outputmm, so changing any input or output unit
        ' clears it from there.
        EntryError.SetError(Outputmm, "")
    End Sub

    Private Sub Inputcm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inputcm.CheckedChanged
        EntryError.SetError(Outputmm, "")
    End Sub

    Private Sub Inputmm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inputmm.CheckedChanged
        EntryError.SetError(Outputmm, "")
    End Sub

    Private Sub ErrorBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorBars.CheckedChanged
        ' The error column box is enabled only while error bars are requested. The check in
        ' Run_Click relies on this Enabled state.
        Select Case ErrorBars.Checked
            Case False
                ErrorColumn_Label.Enabled = False
                ErrorColumn.Enabled = False
            Case True
                ErrorColumn_Label.Enabled = True
                ErrorColumn.Enabled = True
        End Select
    End Sub

    Private Sub ErrorColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorColumn.TextChanged
        EntryError.SetError(ErrorColumn, "")
        If ErrorColumn.Text <> "" Then
            Try
                PrecipUnits_ErrorColumn = CInt(ErrorColumn.Text)
            Catch ex As Exception
                EntryError.SetError(ErrorColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Select Location and Enter Name for Output File"
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(PrecipUnits_Output)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrecipUnits_Output = SaveFileDialog1.FileName
            OutputFileLocation.Text = PrecipUnits_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub Outputinches_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Outputinches.CheckedChanged
        EntryError.SetError(Outputmm, "")
    End Sub

    Private Sub Outputcm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Outputcm.CheckedChanged
        EntryError.SetError(Outputmm, "")
    End Sub

    Private Sub Outputmm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Outputmm.CheckedChanged
        EntryError.SetError(Outputmm, "")
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        PrecipUnits_Header = HeaderInfo.Text
    End Sub

    ''' <summary>
    ''' Validation stops at the first problem it finds and shows a message beside the control at
    ''' fault. Only after every check passes are the flags copied and the worker started.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        'Check for all required input fields and settings from combination of GUI text boxes and radiobuttons..
        If PrecipUnits_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        ElseIf DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        ElseIf DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
            Exit Sub
        ElseIf EntryError.GetError(DataRowStart) <> "" Or EntryError.GetError(DataColumn) <> "" Then
            ' A parse error left by the TextChanged handlers blocks the run, even though the box
            ' itself is not empty.
            Exit Sub
        End If
        If ErrorBars.Checked = True Then
            If ErrorColumn.Text = "" Then
                EntryError.SetError(ErrorColumn, "Required input data information missing.")
                Exit Sub
            End If
        End If
        If PrecipUnits_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        ElseIf PrecipUnits_Output = PrecipUnits_Input Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        ElseIf (Inputinches.Checked = True And Outputinches.Checked = True) Or (Inputcm.Checked = True And Outputcm.Checked = True) Or (Inputmm.Checked = True And Outputmm.Checked = True) Then
            EntryError.SetError(Outputmm, "Input and output units cannot be the same.")
            Exit Sub
        ElseIf HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        ' A parse error on the error column counts only while that box is enabled. A stale message
        ' left after unchecking ErrorBars does not block the run.
        For Each NumberBox As Control In New Control() {ErrorColumn}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' Run stays disabled until RunWorkerCompleted, so a second run cannot start while the
        ' worker is busy.
        Run.Enabled = False
        Status_Label.Text = "Status:  Running..."
        'toggle off all standing errors
        PrecipUnits_Exception = 0

        'Input format setting.
        If InputFormat1.Checked = True Then PrecipUnits_InputFormat = 1
        ' If neither format button is checked, the value from an earlier run (or 0 at first)
        ' stays. With 0, no column header and no data rows are written.
        If InputFormat2.Checked = True Then PrecipUnits_InputFormat = 2

        'output from GUI - convert to variables for posting
        If Inputinches.Checked = True Then
            PrecipUnits_Inputinches = 1
        Else
            PrecipUnits_Inputinches = 0
        End If

        If Inputcm.Checked = True Then
            PrecipUnits_Inputcm = 1
        Else
            PrecipUnits_Inputcm = 0
        End If

        If Inputmm.Checked = True Then
            PrecipUnits_Inputmm = 1
        Else
            PrecipUnits_Inputmm = 0
        End If

        If ErrorBars.Checked = True Then
            PrecipUnits_ErrorBars = 1
        Else
            PrecipUnits_ErrorBars = 0
        End If

        If Outputinches.Checked = True Then
            PrecipUnits_Outputinches = 1
        Else
            PrecipUnits_Outputinches = 0
        End If

        If Outputcm.Checked = True Then
            PrecipUnits_Outputcm = 1
        Else
            PrecipUnits_Outputcm = 0
        End If

        If Outputmm.Checked = True Then
            PrecipUnits_Outputmm = 1
        Else
            PrecipUnits_Outputmm = 0
        End If

        ' DoWork runs on a worker thread and reads the fields set above.
        BackgroundRun.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The output file gets the header, a blank line and the column names. Then every line of the
    ''' input file is counted so progress can be reported, the reader is rewound and skipped to the
    ''' start row, and each later line is converted and written. A read error inside the loop shows
    ''' a message box, marks the run as failed and returns normally. Exceptions outside that Try
    ''' reach RunWorkerCompleted through e.Error instead.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        ' This creates or overwrites the output file. File number 1 is used by every PrintLine
        ' below and is released by FileClose(1) on every exit path.
        FileOpen(1, PrecipUnits_Output, OpenMode.Output)

        'Write header file information with specified configurations.
        PrintLine(1, PrecipUnits_Header)

        'This blocks adds a break line between the general header and data column headers.
        PrintLine(1, "")

        ' These column names match the field order written for each row in the loop below.
        Select Case PrecipUnits_InputFormat
            Case 1
                If PrecipUnits_ErrorBars = 1 Then
                    PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Precip" & vbTab & "Error")
                Else
                    PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Precip")
                End If
            Case 2
                If PrecipUnits_ErrorBars = 1 Then
                    PrintLine(1, "Year" & vbTab & "Precip" & vbTab & "Error")
                Else
                    PrintLine(1, "Year" & vbTab & "Precip")
                End If
        End Select


        'Counter for later progress reporting.
        Dim CurRow As Integer
        ' SetRows first holds the total line count of the input file, then the number of lines
        ' from the start row onward.
        Dim SetRows As Integer
        CurRow = 0
        SetRows = 0

        Dim Str1 As String

        Dim Str() As String
        Dim Precip As Double

        Dim FileReader As System.IO.StreamReader = Nothing
        Try
            ' If the input cannot be opened, the output file is closed and the exception is
            ' rethrown, so RunWorkerCompleted reports the failure. The output file already holds
            ' the header lines at this point.
            FileReader = New System.IO.StreamReader(PrecipUnits_Input)
        Catch
            FileClose(1)
            Throw
        End Try
        'Count number of lines in file, reset point to first line.
        Do While FileReader.Peek <> -1
            Str1 = FileReader.ReadLine
            SetRows += 1
        Loop
        ' The reader has already buffered text ahead. Seeking the underlying stream alone would
        ' leave that stale buffer in place, so it is discarded first.
        FileReader.DiscardBufferedData()
        FileReader.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

        'Move stream reader to the row where the data start.
        If PrecipUnits_RowStart <> 1 Then
            ' This skips RowStart - 1 lines. For example, with RowStart 3 the loop runs for I = 0
            ' and 1, and two lines are skipped.
            For I = 0 To PrecipUnits_RowStart - 2
                Str1 = FileReader.ReadLine
            Next I
            SetRows -= (PrecipUnits_RowStart - 1)
        End If
        ' One more line is read here without being converted and is counted as CurRow 1.
        ' Conversion therefore begins with the line after row RowStart.
        Str1 = FileReader.ReadLine
        CurRow += 1

        Dim Year As Integer
        Dim Month As Integer
        Dim ErrorValue As Double
        Try
            Do While FileReader.Peek <> -1
                Str1 = FileReader.ReadLine
                ' Fields are separated by tabs only, and Str(0) is the first column.
                Str = Str1.Split(vbTab)
                Year = CInt(Str(0))
                If PrecipUnits_InputFormat = 1 Then
                    Month = CInt(Str(1))
                End If
                ' The column number is 1-based: DataColumn 3 reads Str(2). A missing column or
                ' non-numeric text throws, which the Catch below reports.
                Precip = CDbl(Str(PrecipUnits_DataColumn - 1))
                If PrecipUnits_ErrorBars = 1 Then
                    ErrorValue = CDbl(Str(PrecipUnits_ErrorColumn - 1))
                End If

                ' -99 marks a missing value. Such a value is written unchanged and unrounded, and
                ' its error value is left in the input unit.
                If Precip <> -99.0 Then
                    'Unit conversions for the selected input and output units.
                    If PrecipUnits_Inputinches = 1 And PrecipUnits_Outputcm = 1 Then
                        ' Each of the six unit pairs is tested on its own. Since Run_Click rejects
                        ' same-unit pairs, one input and one output selection match just one
                        ' block.
                        Precip = Precip * 2.54
                        If PrecipUnits_ErrorBars = 1 Then
                            If ErrorValue <> -99.0 Then
                                ErrorValue = ErrorValue * 2.54
                            End If
                        End If
                    End If
                    If PrecipUnits_Inputinches = 1 And PrecipUnits_Outputmm = 1 Then
                        ' For example, 1.5 inches times 25.4 is written as 38.1 mm.
                        Precip = Precip * 25.4
                        If PrecipUnits_ErrorBars = 1 Then
                            If ErrorValue <> -99.0 Then
                                ErrorValue = ErrorValue * 25.4
                            End If
                        End If
                    End If


                    If PrecipUnits_Inputcm = 1 And PrecipUnits_Outputinches = 1 Then
                        ' For example, 5 cm divided by 2.54 is 1.9685..., which is written as 1.97
                        ' inches.
                        Precip = Precip / 2.54
                        If PrecipUnits_ErrorBars = 1 Then
                            If ErrorValue <> -99.0 Then
                                ErrorValue = ErrorValue / 2.54
                            End If
                        End If
                    End If
                    If PrecipUnits_Inputcm = 1 And PrecipUnits_Outputmm = 1 Then
                        Precip = Precip * 10
                        If PrecipUnits_ErrorBars = 1 Then
                            If ErrorValue <> -99.0 Then
                                ErrorValue = ErrorValue * 10
                            End If
                        End If
                    End If

                    If PrecipUnits_Inputmm = 1 And PrecipUnits_Outputinches = 1 Then
                        Precip = Precip / 25.4
                        If PrecipUnits_ErrorBars = 1 Then
                            If ErrorValue <> -99.0 Then
                                ErrorValue = ErrorValue / 25.4
                            End If
                        End If
                    End If
                    If PrecipUnits_Inputmm = 1 And PrecipUnits_Outputcm = 1 Then
                        Precip = Precip / 10
                        If PrecipUnits_ErrorBars = 1 Then
                            If ErrorValue <> -99.0 Then
                                ErrorValue = ErrorValue / 10
                            End If
                        End If
                    End If
                    'Rounding to limit extreme precision.
                    Precip = Math.Round(Precip, 2)
                    ' Math.Round rounds halves to even by default, so a converted 0.125 becomes
                    ' 0.12. ErrorValue is rounded even when error bars are off, where it stays 0.
                    ErrorValue = Math.Round(ErrorValue, 2)
                End If
                ' CStr and CDbl use the current culture's decimal separator, so the output matches
                ' the input's format only under the same culture.
                Select Case PrecipUnits_InputFormat
                    Case 1
                        If PrecipUnits_ErrorBars = 1 Then
                            PrintLine(1, CStr(Year) & vbTab & CStr(Month) & vbTab & CStr(Precip) & vbTab & CStr(ErrorValue))
                        Else
                            PrintLine(1, CStr(Year) & vbTab & CStr(Month) & vbTab & CStr(Precip))
                        End If
                    Case 2
                        If PrecipUnits_ErrorBars = 1 Then
                            PrintLine(1, CStr(Year) & vbTab & CStr(Precip) & vbTab & CStr(ErrorValue))
                        Else
                            PrintLine(1, CStr(Year) & vbTab & CStr(Precip))
                        End If
                End Select

                CurRow += 1
                'Track progress
                Dim PercentComplete As Integer
                ' For example, a 102-line file with RowStart 3 gives SetRows 100. The first
                ' converted row reports 2%, and the last reaches CurRow 100, which is 100%.
                PercentComplete = CInt((CDbl(CurRow) / CDbl(SetRows)) * 100)
                'This line calls the ProgressChanged event handler in a thread-safe way.
                BackgroundRun.ReportProgress(PercentComplete)
                'End of progress report tracking.
            Loop
        Catch ex As Exception
            ' Comparing an Integer with Nothing means comparing with 0. Year is still 0 only if no
            ' data row was parsed, so the message then points at the header or start row.
            If Year <> Nothing Then
                Select Case PrecipUnits_InputFormat
                    Case 1
                        ' Year and Month hold the last successfully parsed values, so the reported
                        ' date may be the row just before the bad one.
                        MsgBox("Error reading the precipitation data file at or near the following Year/Month:  " & CStr(Year) & "/" & CStr(Month) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Convert Precipitation Units")
                    Case 2
                        MsgBox("Error reading the precipitation data file at or near the following Year:  " & CStr(Year) & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Convert Precipitation Units")
                End Select
            Else
                MsgBox("Error reading the precipitation data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Convert Precipitation Units")
            End If
            ' Both files are closed here, because this path returns before the closing calls at
            ' the end of the method.
            FileReader.Close()
            FileClose(1)
            ' Setting the flag and returning normally lets RunWorkerCompleted show "Run Failed"
            ' without e.Error being set.
            PrecipUnits_Exception = 1
            Exit Sub
        End Try

        FileReader.Close()
        FileClose(1)
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this event on the thread that started the run, so the progress bar
    ''' can be updated directly.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        'Progress reporting for the end user.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' The flag is set on failure, by DoWork or here when DoWork threw, and reset to 0 before
        ' each run, so it reflects only the latest run.
        If e.Error IsNot Nothing Then PrecipUnits_Exception = 1
        Select Case PrecipUnits_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        ' The form is reset for another run: Run is re-enabled and the progress bar goes back to
        ' empty.
        Run.Enabled = True
        ProgressBar.Value = 0
    End Sub


    Private Sub PrecipUnits_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' This runs after the form has closed and resets PrecipUnitsDisp, a value declared outside
        ' this class.
        PrecipUnitsDisp = 0
    End Sub
End Class
