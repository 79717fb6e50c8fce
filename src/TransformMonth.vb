Imports System.IO

Public Class TransformMonth

#Region "Variable Declarations"

    Private TransformMonth_Input As String
    Private TransformMonth_Output As String
    Private TransformMonth_RowStart As Integer
    Private TransformMonth_Header As String
    Private TransformMonth_Exception As Integer

#End Region

#Region "Form Setup/Display"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Using gradientbrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(gradientbrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub TransformMonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the help file location.
        SyriZaHelp.HelpNamespace = _Module.SyriZaUG

    End Sub
#End Region

#Region "Form Functions - Input/Output Data Files"

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click

        'Clear error messages.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        'Open the file opener to allow user to select an Input File. 
        Dim FileOpener As New OpenFileDialog()

        'Set the File Opener options.
        FileOpener.Title = "Select Input File"
        FileOpener.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        'Start the file opener in the last folder selected by the user by setting the initial directory to the stored global variable.
        If InputFileLocation.Text <> "" Then
            FileOpener.InitialDirectory = System.IO.Path.GetDirectoryName(TransformMonth_Input)
        End If

        'If OK is selected by the user, redefine the text in the input data file text box to be the user selected file.    
        'Store the location and name as the global variable.
        If FileOpener.ShowDialog() = DialogResult.OK Then
            TransformMonth_Input = FileOpener.FileName
            InputFileLocation.Text = TransformMonth_Input
            ' Placing the caret at the end keeps the file name visible in the narrow read-only
            ' box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        'Clear error message.
        EntryError.SetError(OutputFileLocation, "")

        'Open a file save dialog to allow the user to define where to store the output data.
        Dim FileOutputSaver As New SaveFileDialog()

        'Set the File Saver options.
        FileOutputSaver.Title = "Select Location and Enter Name for Output File"
        FileOutputSaver.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        'Pre-set the output file location if it has already been selected.
        If OutputFileLocation.Text <> "" Then
            FileOutputSaver.InitialDirectory = System.IO.Path.GetDirectoryName(TransformMonth_Output)
        End If

        'Store the output file location and name if OK is selected by the user.
        If FileOutputSaver.ShowDialog() = DialogResult.OK Then
            TransformMonth_Output = FileOutputSaver.FileName
            OutputFileLocation.Text = TransformMonth_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If

    End Sub

#End Region

#Region "Form Functions - Entry Variables"

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged

        'Clear error message.
        EntryError.SetError(DataRowStart, "")

        'Change the start row entry into a numeric value and store as the global variabe.
        If DataRowStart.Text <> "" Then
            Try
                ' This implicit conversion throws on non-numeric text. When it does, the
                ' previously stored start row is kept.
                TransformMonth_RowStart = DataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        'Clear error message and store the header info as the global variable.
        EntryError.SetError(HeaderInfo, "")
        TransformMonth_Header = HeaderInfo.Text

    End Sub

#End Region

#Region "Form Functions - Run Program"

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        'Error check for input data.
        If TransformMonth_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
        ElseIf DataRowStart.Text = "" OrElse EntryError.GetError(DataRowStart) <> "" Then
            ' Only the first failing check shows an error, so the user fixes the inputs one at a
            ' time.
            EntryError.SetError(DataRowStart, "Required input data information missing.")
        ElseIf TransformMonth_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
        ElseIf TransformMonth_Input = TransformMonth_Output Then
            ' This is a plain string comparison, so the same file reached through differently
            ' written paths is not detected.
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
        ElseIf HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
        Else
            'Start progress bar and begin processing data.
            Run.Enabled = False
            Status_Label.Text = "Status:  Running..."
            TransformMonth_Exception = 0
            ' Disabling Run first prevents a second RunWorkerAsync call while the worker is busy.
            BackgroundRun.RunWorkerAsync()
        End If

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Open the output data file.
        FileOpen(1, TransformMonth_Output, OpenMode.Output)

        'Input the header information into the output data file.
        PrintLine(1, TransformMonth_Header)
        PrintLine(1, "")
        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Data")

        'Open the input data file and read through the data.
        'Declare variables to be used in the program.
        Dim LineSplit() As String
        Dim CounterRows As Integer
        Dim Year As Integer
        Dim CounterMonth As Integer

        'Open input file stream reader.
        Dim MonthInput As StreamReader
        Try
            MonthInput = New StreamReader(TransformMonth_Input)
        Catch
            FileClose(1)
            Throw
        End Try

        'Counters for the lines processed and the total number of data lines.
        Dim HeaderLines As Integer = 0
        Dim DataLines As Integer = 0

        'Read through all the note information and count the number of lines (rows of data).
        Dim NextLine As String
        ' This first pass only counts lines so that progress can be expressed as a fraction of the
        ' rows.
        While MonthInput.Peek <> -1
            NextLine = MonthInput.ReadLine()
            DataLines += 1
        End While

        'Reset input file stream reader to the beginning of the document.
        MonthInput.DiscardBufferedData()
        ' Without discarding the buffer first, the reader would keep returning text it had already
        ' buffered from the old position instead of rereading from the start.
        MonthInput.BaseStream.Seek(0, SeekOrigin.Begin)

        'Skip the number of lines before the start row.
        If TransformMonth_RowStart <> 1 Then
            For CounterRows = 0 To (TransformMonth_RowStart - 2)
                NextLine = MonthInput.ReadLine()
            Next
            ' DataLines becomes the number of rows from the start row to the end of the file,
            ' which is the denominator for progress.
            DataLines = DataLines - (TransformMonth_RowStart - 1)
        End If

        'Read the first line of the data.
        NextLine = MonthInput.ReadLine()
        ' The row at the start row is read here and counted toward progress, but it is not
        ' written. The loop below writes only the rows after it.
        HeaderLines = HeaderLines + 1

        'Read through the remainder of the data and print into an output data file the monthly information in a row/column format.
        Dim CounterProgress As Integer
        Dim ProgressPercent As Integer
        Try
            While MonthInput.Peek <> -1
                NextLine = MonthInput.ReadLine()
                ' Each row must hold at least 13 tab-separated fields: the year followed by twelve
                ' values. A shorter row makes LineSplit(CounterMonth) throw, which is handled by
                ' the Catch below.
                LineSplit = NextLine.Split(vbTab)
                ' A year that is not numeric fails this implicit conversion and is also handled by
                ' the Catch below.
                Year = LineSplit(0)
                For CounterMonth = 1 To 12
                    ' This writes one output line per month, for example "1990<tab>3<tab>value",
                    ' where the value is copied as text.
                    PrintLine(1, Year & vbTab & CounterMonth & vbTab & LineSplit(CounterMonth))
                Next CounterMonth

                'Update statistics on progress and store it as a global variable.
                'Progress percentage is based on the number of lines in the data file.
                HeaderLines = HeaderLines + 1

                'Calculate the current progress as a percentage and report progress to the progress bar.
                ProgressPercent = (HeaderLines / DataLines) * 100
                ' With 98 rows counted from the start row, the second row gives 2 / 98 * 100 = 2,
                ' and the last row gives 100. ReportProgress works only because
                ' WorkerReportsProgress is set to True.
                BackgroundRun.ReportProgress(ProgressPercent)
            End While

            'Close data files and program.
            FileClose(1)
            MonthInput.Close()

        Catch ex As Exception
            'Catch exception upon trying to read text that cannot be converted to a number value.
            'Show error message, release output data file, close input data file, and terminate program. 
            If Year <> Nothing Then
                ' Year is still zero if the first looped row fails. Otherwise it holds the last
                ' year converted, so the reported year is only near the failing row.
                MsgBox("Error reading the input data file at or near the following Year:  " & Year & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Transform Monthly Data")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Transform Monthly Data")
            End If
            FileClose(1)
            MonthInput.Close()
            ' RunWorkerCompleted reads this flag to pick the status text. It is reset to 0 before
            ' each run.
            TransformMonth_Exception = 1

        End Try

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        'As the main sub processes data and reports the progress percent, update the progress bar statistics.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        'Once program has completed, update status label.
        If TransformMonth_Exception = 0 AndAlso e.Error Is Nothing Then
            'Show as successfully completed if no exception.
            Status_Label.Text = "Status:  Run Completed Successfully"
        ElseIf TransformMonth_Exception = 1 OrElse e.Error IsNot Nothing Then
            'Show as unsuccessful completion if there is an exception labeled.
            Status_Label.Text = "Status:  Run Failed"
        End If

        'Enable access to run program and reset the progress bar.
        Run.Enabled = True
        ProgressBar.Value = 0

    End Sub

#End Region

#Region "Form Functions - Reset"

    Private Sub TransformMonth_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        'Once form is closed, reset the display global variable to zero for all subforms.
        TransformMonthDisp = 0

    End Sub

#End Region

End Class
