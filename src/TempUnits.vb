Imports System.IO

Public Class TempUnits

    'Variables:
    Private TempUnits_Input As String
    Private TempUnits_Output As String
    Private TempUnits_RowStart As Integer
    Private TempUnits_DataColumn As Integer
    Private TempUnits_ErrorColumn As Integer
    Private TempUnits_InputDegF As Integer
    Private TempUnits_InputDegC As Integer
    Private TempUnits_ErrorBars As Integer
    Private TempUnits_OutputDegF As Integer
    Private TempUnits_OutputDegC As Integer
    Private TempUnits_Header As String
    Private TempUnits_Exception As Integer

    Protected Overrides Sub OnPaint(ApplicationData As PaintEventArgs)
        MyBase.OnPaint(ApplicationData)
        ' The gradient runs from the top-left to the bottom-right corner of the client area,
        ' behind the transparent labels and groups.
        Dim linearBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        ApplicationData.Graphics.FillRectangle(linearBrush, Me.ClientRectangle)
        linearBrush.Dispose()
    End Sub

    Private Sub TempUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'This form is loaded each time the "Temperature Conversion" item from the "Utilities" menu is clicked.

        'Change some property text on the form before it is first shown:
        InputDegC.Text = ChrW(176) & "C"
        ' ChrW(176) gives the degree sign on any system code page.
        InputDegF.Text = ChrW(176) & "F"
        OutputDegC.Text = ChrW(176) & "C"
        OutputDegF.Text = ChrW(176) & "F"

        'Tell system where to find the help files:
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        'When button is clicked, declare and instantiate a new instance of openFileDialog: 
        Dim StationDialogOpen As OpenFileDialog = New OpenFileDialog()


        'Set dialog window properties:
        StationDialogOpen.Title = "Select Temperature Input File"
        StationDialogOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        'If there is a previous file selection, set InitialDirectory property to the previous selection:
        If InputFileLocation.Text <> "" Then
            ' InitialDirectory is given the folder of the last chosen file.
            StationDialogOpen.InitialDirectory = Path.GetDirectoryName(TempUnits_Input)
        End If

        'When start to browse click "OK":
        If StationDialogOpen.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TempUnits_Input = StationDialogOpen.FileName
            InputFileLocation.Text = TempUnits_Input
            ' Moves the caret to the end so the file name, not the folder, is visible in the
            ' narrow box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(DataRowStart, "")

        'This section of form TempUnits sets the Header Rows.

        'Validate entry - only number ok:
        If DataRowStart.Text <> "" Then
            Try
                ' A failed conversion leaves the field at its previous valid value. Run_Click
                ' refuses to run while this error is shown.
                TempUnits_RowStart = CType(DataRowStart.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DataColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumn.TextChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(DataColumn, "")

        'This section of form TempUnits sets the Data Column.

        'Validate entry - only number ok:
        If DataColumn.Text <> "" Then
            Try
                ' Same rule as the start row: invalid text keeps the last valid column number.
                TempUnits_DataColumn = CType(DataColumn.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub InputDegC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputDegC.CheckedChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(OutputDegF, "")
    End Sub

    Private Sub InputDegF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputDegF.CheckedChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(OutputDegF, "")
    End Sub

    Private Sub ErrorBars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorBars.CheckedChanged
        'When Input Error Bars checkbox is checked/unchecked, enable/disable the Error Column entry box on form:

        Select Case ErrorBars.Checked
            Case True
                ErrorColumn_Label.Enabled = True
                ErrorColumn.Enabled = True
            Case False
                ErrorColumn_Label.Enabled = False
                ErrorColumn.Enabled = False
        End Select
    End Sub

    Private Sub ErrorColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorColumn.TextChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(ErrorColumn, "")

        'This section of form TempUnits sets the Error Column.

        'Validate entry - only number ok:
        If ErrorColumn.Text <> "" Then
            Try
                ' Used by DoWork only when error bars are checked.
                TempUnits_ErrorColumn = CType(ErrorColumn.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(ErrorColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(OutputFileLocation, "")

        'When button is clicked, declare and instantiate a new instance of the SaveFileDialog: 
        Dim StationDialogSave As SaveFileDialog = New SaveFileDialog()

        'Set dialog window properties:
        StationDialogSave.Title = "Select Location and Enter Name for Output File"
        StationDialogSave.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        'If there is a previous file selection, set InitialDirectory property to the previous selection:
        If OutputFileLocation.Text <> "" Then
            ' As with the input dialog, InitialDirectory is given the previous full output path.
            StationDialogSave.InitialDirectory = System.IO.Path.GetDirectoryName(TempUnits_Output)
        End If

        'When start to browse click "OK":
        If StationDialogSave.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TempUnits_Output = StationDialogSave.FileName
            OutputFileLocation.Text = TempUnits_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub OutputDegC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputDegC.CheckedChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(OutputDegF, "")
    End Sub

    Private Sub OutputDegF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputDegF.CheckedChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(OutputDegF, "")
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        'Be sure and clear any previous error notices this form may have produced:
        EntryError.SetError(HeaderInfo, "")

        'This section of form TempUnits sets the Header Info.
        TempUnits_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        'Validate Form Data Entry:
        If TempUnits_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
        ElseIf DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
        ElseIf EntryError.GetError(DataRowStart) <> "" Then
            EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
        ElseIf DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
        ElseIf EntryError.GetError(DataColumn) <> "" Then
            EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
        Else
            ' The error column is required only when error bars are checked.
            If ErrorBars.Checked = True Then
                If ErrorColumn.Text = "" Then
                    EntryError.SetError(ErrorColumn, "Required input data information missing.")
                    Exit Sub
                End If
            End If

            If TempUnits_Output = "" Then
                EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            ElseIf TempUnits_Output = TempUnits_Input Then
                EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            ElseIf (InputDegF.Checked = True And OutputDegF.Checked = True) Or (InputDegC.Checked = True And OutputDegC.Checked = True) Then
                ' The same-units error is attached to OutputDegF, which is why every unit radio
                ' button clears the error there.
                EntryError.SetError(OutputDegF, "Input and output units cannot be the same.")
            ElseIf HeaderInfo.Text = "" Then
                EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Else

                'Gather Information From form - START

                For Each NumberBox As Control In New Control() {ErrorColumn}
                    If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
                Next
                'Disable Run Button:
                Run.Enabled = False

                'Change Status Text:
                Status_Label.Text = "Status:  Running..."

                ' Reset on every run, because the field outlives a failed run.
                TempUnits_Exception = 0

                'Set variables to be passed to BackgroundRun_DoWork()

                If InputDegF.Checked = True Then
                    ' DoWork reads these integer fields rather than the controls, because it runs
                    ' off the UI thread.
                    TempUnits_InputDegF = 1
                Else
                    TempUnits_InputDegF = 0
                End If
                If InputDegC.Checked = True Then
                    TempUnits_InputDegC = 1
                Else
                    TempUnits_InputDegC = 0
                End If
                If ErrorBars.Checked = True Then
                    TempUnits_ErrorBars = 1
                Else
                    TempUnits_ErrorBars = 0
                End If
                If OutputDegF.Checked = True Then
                    TempUnits_OutputDegF = 1
                Else
                    TempUnits_OutputDegF = 0
                End If
                If OutputDegC.Checked = True Then
                    TempUnits_OutputDegC = 1
                Else
                    TempUnits_OutputDegC = 0
                End If


                'Gather Information From form - END

                'Start background worker:
                BackgroundRun.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'Converts Temperature Units - independent variables:

        Dim RowDay As Integer
        Dim RowError As Double
        Dim RowMonth As Integer
        Dim RowYear As Integer
        Dim RowTemp As Double

        'The center of this program: read data line by line and output daily data.
        FileOpen(1, TempUnits_Output, OpenMode.Output)

        ' The output layout is the user's header line, a blank line, then the column headings.
        PrintLine(1, TempUnits_Header)
        PrintLine(1, "")

        If TempUnits_ErrorBars = 1 Then
            PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Temp" & vbTab & "Error")
        Else
            PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Temp")
        End If

        'Read through the file to see how long it is
        Dim strmData As StreamReader = Nothing
        Dim strDataLine As String
        Dim RowsRead As Integer = 0
        Dim TotalRows As Integer = 0

        Try
            strmData = New StreamReader(TempUnits_Input)

            ' First pass only counts lines for the progress total; the file is read again below.
            While strmData.Peek <> -1
                strDataLine = strmData.ReadLine
                TotalRows = TotalRows + 1
            End While

            ' The counting pass above leaves the reader at end of file. The buffer must be discarded
            ' as well as the stream rewound, or the next ReadLine would return stale buffered text
            ' instead of the first line.
            strmData.DiscardBufferedData()
            strmData.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

            'read and skip through all lines at the beginning of the file that come before the line where the data start.
            If TempUnits_RowStart <> 1 Then
                Dim strNumber As Integer
                For strNumber = 0 To TempUnits_RowStart - 2
                    strDataLine = strmData.ReadLine
                Next

                'This subtraction sets the TotalRows counter to the number of data lines to process
                TotalRows = TotalRows - (TempUnits_RowStart - 1)
            End If
        Catch
            If strmData IsNot Nothing Then strmData.Close()
            FileClose(1)
            Throw
        End Try

        'Each data line is broken into pieces in the variable "aryRecords", which can then be read field by field.
        Dim aryRecords() As String

        'Read through the file skipping header data:
        strDataLine = strmData.ReadLine()

        RowsRead = RowsRead + 1

        Try
            Do While strmData.Peek <> -1
                strDataLine = strmData.ReadLine
                'Split data line into pieces:
                Dim DelimChar() As Char = {ControlChars.Tab}
                aryRecords = strDataLine.Split(DelimChar)
                ' Year, month and day are always the first three tab-separated fields. The text
                ' converts implicitly to numbers, so a short row or non-numeric field throws and
                ' ends the run in the Catch below.
                RowYear = aryRecords(0)
                RowMonth = aryRecords(1)
                RowDay = aryRecords(2)
                ' Column numbers on the form are 1-based; the array is 0-based.
                RowTemp = aryRecords(TempUnits_DataColumn - 1)

                If TempUnits_ErrorBars = 1 Then
                    RowError = aryRecords(TempUnits_ErrorColumn - 1)
                End If

                ' A value equal to -99.0 is written unchanged, with no conversion or rounding.
                If RowTemp <> -99.0 Then
                    ' Run_Click rejects equal input and output units, so at most one of these two
                    ' conversions applies to a row.
                    If TempUnits_OutputDegF = 1 And TempUnits_InputDegC = 1 Then
                        RowTemp = DegCDegF(RowTemp)
                    End If
                    If TempUnits_OutputDegC = 1 And TempUnits_InputDegF = 1 Then
                        RowTemp = DegFDegC(RowTemp)
                    End If

                    ' Math.Round uses banker's rounding by default, so an exact midpoint goes to
                    ' the even digit: 0.25 becomes 0.2.
                    RowTemp = Math.Round(RowTemp, 1)
                End If
                If TempUnits_ErrorBars = 1 Then
                    ' When the temperature or the error is -99.0, the error value is written as
                    ' read, unconverted.
                    If RowTemp <> -99.0 And RowError <> -99.0 Then
                        'Assume error bars are reported in the same units (either 'F or 'C) as the data:
                        If TempUnits_OutputDegF = 1 And TempUnits_InputDegC = 1 Then
                            'Convert error bars from degC to degF difference:
                            RowError = 1.8 * RowError
                        End If
                        If TempUnits_OutputDegC = 1 And TempUnits_InputDegF = 1 Then
                            'Convert error bars from degF to degC difference:
                            RowError = RowError / 1.8
                        End If
                        RowError = Math.Round(RowError, 1)
                    End If
                End If

                If TempUnits_ErrorBars = 1 Then
                    PrintLine(1, RowYear & vbTab & RowMonth & vbTab & RowDay & vbTab & RowTemp & vbTab & RowError)
                Else
                    PrintLine(1, RowYear & vbTab & RowMonth & vbTab & RowDay & vbTab & RowTemp)
                End If
                RowsRead = RowsRead + 1

                'Report progress percent to progress bar
                Dim PercentDone As Integer = CInt((RowsRead / TotalRows) * 100)
                BackgroundRun.ReportProgress(PercentDone)
            Loop
        Catch ex As Exception
            ' RowYear keeps the last row parsed. It is still 0 only if the failure came before
            ' any row converted, which points to a wrong start row.
            If RowYear <> 0 Then
                MsgBox("Error reading the temperature data file at or near the following Year/Month/Day:  " & RowYear & "/" & RowMonth & "/" & RowDay & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Convert Temperature Units")
            Else
                MsgBox("Error reading the temperature data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Convert Temperature Units")
            End If
            strmData.Close()
            ' Both exit paths must release file number 1, or the next run's FileOpen on the same
            ' number fails.
            FileClose(1)
            ' The exception is caught here, so the worker ends normally. This flag is the only way
            ' RunWorkerCompleted learns the run failed.
            TempUnits_Exception = 1
            Exit Sub
        End Try

        strmData.Close()

        FileClose(1)
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        'Increase progress bar
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        'Update Status message:
        If e.Error IsNot Nothing Then
            TempUnits_Exception = 1
        End If
        Select Case TempUnits_Exception
            ' TempUnits_Exception is 1 when DoWork failed; 0 means the run
            ' finished.
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select

        'Reset run button
        Run.Enabled = True

        'Reset progress bar
        ProgressBar.Value = 0
    End Sub

    Private Sub TempUnits_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'This sub is executed when the form is closed.
        TempUnitsDisp = 0
    End Sub

End Class
