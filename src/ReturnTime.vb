' Runs a return-time analysis from a form on one column of a tab-separated file of yearly rows. As
' the text boxes change, their entries are parsed into fields, and bad entries are flagged through
' the error provider. Run_Click checks that every entry is present and unflagged, then starts the
' background worker. The worker reads the rows from the start year through the end year and counts
' the values at or beyond the critical value. From that count it derives the return interval and
' yearly probability, and writes them with an N-year recurrence table to the output file. Progress
' is reported in thirds, and the completion handler turns ReturnTime_Exception into a status
' message and opens the figure form.
Imports System.IO
Imports System.ComponentModel

Public Class ReturnTime
    Dim ReturnTime_Input As String
    ''' <summary>
    ''' ReturnTime_CriticalAboveBelow takes the combo index. With 0, values are sorted descending
    ''' and those at or above the critical value are counted. With 1, values are sorted ascending
    ''' and those at or below it are counted.
    ''' </summary>
    Dim ReturnTime_DataRowStart, ReturnTime_DataColumn, ReturnTime_CriticalAboveBelow As Integer
    Dim ReturnTime_CriticalValue As Double
    Dim ReturnTime_NYear As Integer
    ''' <summary>
    ''' Set to 0 before each run and to 1 by the worker on a read failure. The completion handler
    ''' reads it to choose the status text.
    ''' </summary>
    Dim ReturnTime_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to light slate gray at
        ' the bottom-right corner of the client area.
        Using brush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(brush, ClientRectangle)
        End Using
    End Sub

    Private Sub ReturnTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 makes counting above the critical value the default.
        CriticalAboveBelow.SelectedIndex = 0
        ' This stored default holds only until the NYear box is edited, and Run_Click still
        ' requires that box to be non-empty.
        ReturnTime_NYear = 100
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' The output box's error is cleared too, because the input-equals-output error is shown on
        ' that box.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim InputFileDlg As New OpenFileDialog
        InputFileDlg.Title = "Select Input Data File"
        InputFileDlg.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The folder of the previous file is used as the starting directory.
        If InputFileLocation.Text <> "" Then InputFileDlg.InitialDirectory = Path.GetDirectoryName(ReturnTime_Input)
        If InputFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ReturnTime_Input = InputFileDlg.FileName
            InputFileLocation.Text = ReturnTime_Input
            ' Putting the caret at the end keeps the file name visible when the path is longer
            ' than the box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' On a failed parse the stored value keeps its last good value. Run_Click does not start a
    ''' run while the error is shown.
    ''' </summary>
    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        ' The error is cleared before parsing so that a corrected entry loses its icon. Empty text
        ' leaves the stored value alone and sets no error, since Run_Click reports empty boxes
        ' itself.
        EntryError.SetError(DataRowStart, "")
        If DataRowStart.Text <> "" Then
            Try
                ReturnTime_DataRowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DataColumn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataColumn.TextChanged
        EntryError.SetError(DataColumn, "")
        If DataColumn.Text <> "" Then
            Try
                ReturnTime_DataColumn = CInt(DataColumn.Text)
            Catch ex As Exception
                EntryError.SetError(DataColumn, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged
        EntryError.SetError(StartYearEntry, "")
        If StartYearEntry.Text <> "" Then
            Try
                ReturnTime_StartYear = CInt(StartYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged
        EntryError.SetError(EndYearEntry, "")
        If EndYearEntry.Text <> "" Then
            Try
                ReturnTime_EndYear = CInt(EndYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub CriticalValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CriticalValue.TextChanged
        EntryError.SetError(CriticalValue, "")
        If CriticalValue.Text <> "" Then
            Try
                ReturnTime_CriticalValue = CDbl(CriticalValue.Text)
            Catch ex As Exception
                EntryError.SetError(CriticalValue, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub NYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NYear.TextChanged
        EntryError.SetError(NYear, "")
        If NYear.Text <> "" Then
            Try
                ReturnTime_NYear = CInt(NYear.Text)
            Catch ex As Exception
                EntryError.SetError(NYear, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")
        Dim OutputFileDlg As New SaveFileDialog
        OutputFileDlg.Title = "Select Location and Enter Name for Output File"
        OutputFileDlg.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then OutputFileDlg.InitialDirectory = Path.GetDirectoryName(ReturnTime_Output)
        If OutputFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ReturnTime_Output = OutputFileDlg.FileName
            OutputFileLocation.Text = ReturnTime_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        ' Any text is accepted here. The error is cleared because Run_Click flags an empty header
        ' on this box.
        ReturnTime_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' The checks run in this order, and only the first failing one is flagged per click. For
        ' example, with both the column and the output file empty, only the column is marked.
        If ReturnTime_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
        ElseIf DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
        ElseIf DataColumn.Text = "" Then
            EntryError.SetError(DataColumn, "Required input data information missing.")
        ElseIf StartYearEntry.Text = "" Then
            EntryError.SetError(StartYearEntry, "Required analysis information missing.")
        ElseIf EndYearEntry.Text = "" Then
            EntryError.SetError(EndYearEntry, "Required analysis information missing.")
        ElseIf CriticalValue.Text = "" Then
            EntryError.SetError(CriticalValue, "Required analysis information missing.")
        ElseIf NYear.Text = "" Then
            EntryError.SetError(NYear, "Required analysis information missing.")
        ElseIf ReturnTime_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
        ElseIf ReturnTime_Output = ReturnTime_Input Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
        ElseIf HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
        ElseIf EntryError.GetError(DataRowStart) <> "" OrElse EntryError.GetError(DataColumn) <> "" OrElse EntryError.GetError(StartYearEntry) <> "" OrElse EntryError.GetError(EndYearEntry) <> "" OrElse EntryError.GetError(CriticalValue) <> "" OrElse EntryError.GetError(NYear) <> "" Then
            ' A field still flagged as non-numeric keeps its error icon, and the run does not start.
        Else
            ' Disabling Run keeps a second RunWorkerAsync from being called while the worker is
            ' busy, which the BackgroundWorker would reject with an exception.
            Run.Enabled = False
            Status_Label.Text = "Status:  Running..."

            Select Case CriticalAboveBelow.SelectedIndex
                Case 0
                    ReturnTime_CriticalAboveBelow = 0
                Case 1
                    ReturnTime_CriticalAboveBelow = 1
            End Select

            ' The reset stops a failure from the previous run from carrying over into this run's
            ' status.
            ReturnTime_Exception = 0

            BackgroundRun.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        Dim NamingIndex, Punctuation, WL, Year, i, NumDataPoints, Counter, TotalPunctuation As Integer
        Dim ReturnInterval, Probability, Data(0) As Double
        Dim YearData() As String
        Dim NYearProb As Double
        Dim Header As String
        ' The reader is opened outside the Try, so an open failure escapes DoWork. It reaches the
        ' completion handler as e.Error, which marks the run as failed.
        Dim SR As StreamReader = New StreamReader(ReturnTime_Input)
        Dim SkipRow As Integer

        If ReturnTime_DataRowStart <> 1 Then
            For SkipRow = 0 To ReturnTime_DataRowStart - 2
                Header = SR.ReadLine()
            Next SkipRow
        End If

        Punctuation = 0
        TotalPunctuation = 3

        Header = SR.ReadLine()
        Try
            ' The loop ends at the end-year row or at end of file. If the end year never appears,
            ' every row from the start year to the end of the file is used.
            Do While SR.Peek <> -1
                Header = SR.ReadLine()
                YearData = Header.Split(ControlChars.Tab)
                ' Year is updated on each row, so the handler below can name the year of the last
                ' row whose year parsed.
                Year = CInt(YearData(0))
                If Year = ReturnTime_StartYear Then
                    NamingIndex = 1
                End If
                ' A value of -99.0 is treated as missing and skipped. The column number is
                ' 1-based. With AndAlso, the cell is read only once the start year has been
                ' seen.
                If NamingIndex = 1 AndAlso CDbl(YearData(ReturnTime_DataColumn - 1)) <> -99.0 Then
                    ' The array grows by one slot per kept value, and the first value goes into
                    ' the slot created by the declaration.
                    ReDim Preserve Data(NumDataPoints)
                    Data(NumDataPoints) = CDbl(YearData(ReturnTime_DataColumn - 1))
                    NumDataPoints = NumDataPoints + 1
                End If
                If Year = ReturnTime_EndYear Then
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            ' Year is still 0 only when the first parsed row's year cell failed to convert.
            If Year <> 0 Then
                MsgBox("Error reading the input data near the following Year:  " & Year & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Return Time Analysis")
            Else
                MsgBox("Error reading the input data near the header.  Make sure the row where the input data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Return Time Analysis")
            End If
            SR.Close()
            FileClose(1)
            ReturnTime_Exception = 1
            Exit Sub
        End Try

        ' NamingIndex stays 0 when no row's year equals the start year, in which case nothing was
        ' collected.
        If NamingIndex = 0 Then
            MsgBox("Unable to find analysis start date in the input data.  Recheck the analysis start date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Return Time Analysis")
            SR.Close()
            FileClose(1)
            ReturnTime_Exception = 1
            Exit Sub
        End If
        SR.Close()

        Punctuation = Punctuation + 1
        ' The quotient is converted to Integer for ReportProgress: 1/3 gives 33.3, reported as 33;
        ' the later steps give 67 and 100.
        WL = Punctuation / TotalPunctuation * 100
        BackgroundRun.ReportProgress(WL)

        ' After sorting, the values furthest past the critical value come first, so the counting
        ' loop can stop at the first value that does not reach it.
        Select Case ReturnTime_CriticalAboveBelow
            Case 0
                Array.Sort(Data)
                Array.Reverse(Data)
            Case 1
                Array.Sort(Data)
        End Select

        ' Counter starts at 1, so it ends as the number of counted values plus one. It is never 0,
        ' so the division below always has a nonzero divisor.
        Counter = 1
        For i = 0 To NumDataPoints - 1
            Select Case ReturnTime_CriticalAboveBelow
                Case 0
                    If Data(i) < ReturnTime_CriticalValue Then
                        Exit For
                    Else
                        Counter = Counter + 1
                    End If
                Case 1
                    If Data(i) > ReturnTime_CriticalValue Then
                        Exit For
                    Else
                        Counter = Counter + 1
                    End If
            End Select
        Next i
        ' For example, with 9 values of which 2 reach the critical value, Counter is 3, the
        ' interval is 10/3 ≈ 3.3 years, and the probability is 0.3. The interval ranges from 1,
        ' when every value counts, to N + 1, when none does. With no values collected, it is 1/1 =
        ' 1.
        ReturnInterval = (NumDataPoints + 1) / Counter
        Probability = 1 / ReturnInterval

        ' Closing file number 1 first frees that number for the FileOpen that follows.
        FileClose(1)
        Punctuation = Punctuation + 1
        WL = Punctuation / TotalPunctuation * 100
        BackgroundRun.ReportProgress(WL)

        ' Output mode creates the file or overwrites an existing one.
        FileOpen(1, ReturnTime_Output, OpenMode.Output)
        PrintLine(1, ReturnTime_Header)
        PrintLine(1, "")
        PrintLine(1, "Analysis Start Year:" & vbTab & vbTab & ReturnTime_StartYear)
        PrintLine(1, "Analysis End Year:" & vbTab & vbTab & ReturnTime_EndYear)
        PrintLine(1, "")
        PrintLine(1, "Critical Value:" & vbTab & vbTab & vbTab & ReturnTime_CriticalValue)
        ' Rounding is applied only to the printed text, not to the value used in the table.
        PrintLine(1, "Return Interval:" & vbTab & vbTab & Math.Round(ReturnInterval, 1) & " years")
        PrintLine(1, "Probability In Any Year:" & vbTab & Math.Round(Probability, 4))
        PrintLine(1, "")
        PrintLine(1, "N-Year" & vbTab & "Probability of Recurrence")
        For i = 1 To ReturnTime_NYear
            ' This gives the chance of at least one occurrence within i years, with each year
            ' taken as independent. For p = 0.3 and i = 2, it is 1 − 0.7² = 0.51.
            NYearProb = 1 - (1 - Probability) ^ i
            PrintLine(1, i & vbTab & Math.Round(NYearProb, 4))
        Next i

        FileClose(1)
        Punctuation = Punctuation + 1
        WL = Punctuation / TotalPunctuation * 100
        BackgroundRun.ReportProgress(WL)
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' ProgressChanged is raised on the thread that started the worker, so the bar can be set
        ' directly here.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        Dim ReturnTimeFig As ReturnTimeFig
        ' An exception that escaped DoWork arrives here and is counted as a failure.
        If e.Error IsNot Nothing Then ReturnTime_Exception = 1
        Select Case ReturnTime_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
                ' ReturnTimeFigDisp is set to 1 before Show, so a later run will not open a second
                ' figure form while this one is up.
                If ReturnTimeFigDisp = 0 Then
                    ReturnTimeFigDisp = 1
                    ReturnTimeFig = New ReturnTimeFig
                    ReturnTimeFig.MdiParent = MainParent
                    ReturnTimeFig.Show()
                Else
                    MsgBox("Only one time series can be displayed at a time.  Please close the displayed time series, and run the Screen Interhourly Temperature Ranges Tool check again.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
                End If
            Case 1
                Status_Label.Text = "Status:  Run Failed"
            Case 2
                Status_Label.Text = "Status:  Run Completed...Probability Zero"
        End Select
        ' Whatever the outcome, Run is re-enabled and the bar is cleared so the next run starts
        ' from zero.
        Run.Enabled = True
        ProgressBar.Value = 0
    End Sub

    Private Sub ReturnTime_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the shared ReturnTimeDisp flag when this form closes.
        ReturnTimeDisp = 0
    End Sub

End Class
