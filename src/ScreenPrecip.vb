''' <summary>
''' This form collects the input file, start row, precipitation column, date range, output file and
''' header. It then counts the days at each amount on a BackgroundWorker.
''' </summary>
Public Class ScreenPrecip
    Private ScreenPrecip_HistoricalInput As String
    Private ScreenPrecip_HistRowStart As Integer
    Private ScreenPrecip_PrecipColumn As Integer
    ''' <summary>
    ''' This is 0 when a run succeeds and 1 when it fails. DoWork sets it and RunWorkerCompleted
    ''' reads it to choose the status text.
    ''' </summary>
    Private ScreenPrecip_Exception As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs from white at the top left to slate gray at the bottom right of the
        ' client area.
        Dim b As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(b, Me.ClientRectangle)
        b.Dispose()
    End Sub

    Private Sub ScreenPrecip_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '----This loads the form and sets the namespace of the SyriZa User Guide.
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    ''' <summary>
    ''' Both errors are cleared because the "same as input" error is attached to the output field.
    ''' </summary>
    Private Sub HistoricalSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoricalSelect_Button.Click
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        '----This allows the user to browse for and select the input dataset.  It also remembers
        '    the last input dataset selected.
        Dim HistoricalBrowse As New OpenFileDialog
        HistoricalBrowse.Title = "Select Input File"
        HistoricalBrowse.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The remembered value is the full path of the last file chosen, reused only after one has
        ' been chosen.
        If InputFileLocation.Text <> "" Then HistoricalBrowse.InitialDirectory = System.IO.Path.GetDirectoryName(ScreenPrecip_HistoricalInput)
        If HistoricalBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            ScreenPrecip_HistoricalInput = HistoricalBrowse.FileName
            InputFileLocation.Text = ScreenPrecip_HistoricalInput
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HistDataRowStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistDataRowStart.TextChanged
        EntryError.SetError(HistDataRowStart, "")
        '----This makes sure that the character entered is numeric.
        If HistDataRowStart.Text <> "" Then
            Try
                ' The text is converted to Integer implicitly. Non-numeric text throws, and the
                ' field then keeps its previous value.
                ScreenPrecip_HistRowStart = HistDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(HistDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub PrecipColumnEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrecipColumnEntry.TextChanged
        EntryError.SetError(PrecipColumnEntry, "")
        '----This makes sure that the character entered is numeric.
        If PrecipColumnEntry.Text <> "" Then
            Try
                ScreenPrecip_PrecipColumn = PrecipColumnEntry.Text
            Catch ex As Exception
                EntryError.SetError(PrecipColumnEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartYearEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged
        EntryError.SetError(StartYearEntry, "")
        '----This makes sure that the character entered is numeric.
        If StartYearEntry.Text <> "" Then
            Try
                ScreenPrecip_StartYear = StartYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartMonthEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartMonthEntry.TextChanged
        EntryError.SetError(StartMonthEntry, "")
        '----This makes sure that the character entered is numeric and that it makes sense to be entered.
        If StartMonthEntry.Text <> "" Then
            Try
                ScreenPrecip_StartMonth = StartMonthEntry.Text
                ' The value is stored even when it is out of range; the error icon is the only
                ' sign of it.
                If ScreenPrecip_StartMonth > 12 Or ScreenPrecip_StartMonth < 1 Then EntryError.SetError(StartMonthEntry, "Month does not exist.")
            Catch ex As Exception
                EntryError.SetError(StartMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartDayEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDayEntry.TextChanged
        EntryError.SetError(StartDayEntry, "")
        '----This makes sure that the character entered is numeric and that it makes sense to be entered.
        If StartDayEntry.Text <> "" Then
            Try
                ScreenPrecip_StartDay = StartDayEntry.Text
                ' Only the lower bound is checked here, since the upper bound depends on month and
                ' year and is checked in Run_Click.
                If ScreenPrecip_StartDay < 1 Then EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
            Catch ex As Exception
                EntryError.SetError(StartDayEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndYearEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged
        EntryError.SetError(EndYearEntry, "")
        '----This makes sure that the character entered is numeric.
        If EndYearEntry.Text <> "" Then
            Try
                ScreenPrecip_EndYear = EndYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndMonthEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndMonthEntry.TextChanged
        EntryError.SetError(EndMonthEntry, "")
        '----This makes sure that the character entered is numeric and that it makes sense to be entered.
        If EndMonthEntry.Text <> "" Then
            Try
                ScreenPrecip_EndMonth = EndMonthEntry.Text
                If ScreenPrecip_EndMonth > 12 Or ScreenPrecip_EndMonth < 1 Then EntryError.SetError(EndMonthEntry, "Month does not exist.")
            Catch ex As Exception
                EntryError.SetError(EndMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndDayEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDayEntry.TextChanged
        EntryError.SetError(EndDayEntry, "")
        '----This makes sure that the character entered is numeric and that it makes sense to be entered.
        If EndDayEntry.Text <> "" Then
            Try
                ScreenPrecip_EndDay = EndDayEntry.Text
                If ScreenPrecip_EndDay < 1 Then EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
            Catch ex As Exception
                EntryError.SetError(EndDayEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")
        '----This allows the user to browse for and assign the location for the output dataset.
        '    It also remembers what location was specified last.
        Dim OutputPathSearch As New SaveFileDialog
        OutputPathSearch.Title = "Select Location and Enter Name for Output File"
        OutputPathSearch.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then OutputPathSearch.InitialDirectory = System.IO.Path.GetDirectoryName(ScreenPrecip_Output)
        If OutputPathSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
            ScreenPrecip_Output = OutputPathSearch.FileName
            OutputFileLocation.Text = ScreenPrecip_Output
            '----This puts the cursor at the far right of the entry field to give an idea as to how much
            '    of the path was selected.
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        '----This stores the information for the output dataset file header.
        ScreenPrecip_Header = HeaderInfo.Text
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure sets its error and returns, so only one error
    ''' shows at a time.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        '----This starts the run process after ensuring all the required information has been entered.
        If ScreenPrecip_HistoricalInput = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Return
        End If
        If HistDataRowStart.Text = "" Then
            EntryError.SetError(HistDataRowStart, "Required input data information missing.")
            Return
        End If
        If PrecipColumnEntry.Text = "" Then
            EntryError.SetError(PrecipColumnEntry, "Required input data information missing.")
            Return
        End If
        If StartYearEntry.Text = "" Then
            EntryError.SetError(StartYearEntry, "Required input data information missing.")
            Return
        End If
        If StartMonthEntry.Text = "" Then
            EntryError.SetError(StartMonthEntry, "Required input data information missing.")
            Return
        End If
        If StartDayEntry.Text = "" Then
            EntryError.SetError(StartDayEntry, "Required input data information missing.")
            Return
        End If
        ' The start day's upper limit depends on the month. February uses the start year to allow
        ' day 29.
        Select Case ScreenPrecip_StartMonth
            Case 1, 3, 5, 7, 8, 10, 12
                If ScreenPrecip_StartDay > 31 Then
                    EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                    Return
                End If
            Case 4, 6, 9, 11
                If ScreenPrecip_StartDay > 30 Then
                    EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                    Return
                End If
            Case 2
                If DateTime.IsLeapYear(ScreenPrecip_StartYear) Then
                    If ScreenPrecip_StartDay > 29 Then
                        EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                        Return
                    End If
                Else
                    If ScreenPrecip_StartDay > 28 Then
                        EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                        Return
                    End If
                End If
        End Select
        If EndYearEntry.Text = "" Then
            EntryError.SetError(EndYearEntry, "Required input data information missing.")
            Return
        End If
        If EndMonthEntry.Text = "" Then
            EntryError.SetError(EndMonthEntry, "Required input data information missing.")
            Return
        End If
        If EndDayEntry.Text = "" Then
            EntryError.SetError(EndDayEntry, "Required input data information missing.")
            Return
        End If
        Select Case ScreenPrecip_EndMonth
            Case 1, 3, 5, 7, 8, 10, 12
                If ScreenPrecip_EndDay > 31 Then
                    EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                    Return
                End If
            Case 4, 6, 9, 11
                If ScreenPrecip_EndDay > 30 Then
                    EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                    Return
                End If
            Case 2
                If DateTime.IsLeapYear(ScreenPrecip_EndYear) Then
                    If ScreenPrecip_EndDay > 29 Then
                        EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                        Return
                    End If
                Else
                    If ScreenPrecip_EndDay > 28 Then
                        EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                        Return
                    End If
                End If
        End Select
        If ScreenPrecip_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Return
        End If
        'Additional condition to problem when input and output are the same.
        If ScreenPrecip_HistoricalInput = ScreenPrecip_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Return
        End If
        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Return
        End If
        For Each NumberBox As Control In New Control() {HistDataRowStart, PrecipColumnEntry, StartYearEntry, StartMonthEntry, StartDayEntry, EndYearEntry, EndMonthEntry, EndDayEntry}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' RunWorkerAsync throws if the worker is already busy. The button is re-enabled only in
        ' RunWorkerCompleted.
        Run.Enabled = False
        Status_Label.Text = "Status:  Running..."
        ' Reset here so that a failure left over from an earlier run does not mark this one as
        ' failed.
        ScreenPrecip_Exception = 0
        '----This starts the BackgroundRun subroutine in the background.
        BackgroundRun.RunWorkerAsync()
    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        '----Dims an array for the fields of each input line.
        Dim DateRead() As String
        Dim PrecipYear As Integer = 0, PrecipMonth As Integer, PrecipDays As Integer
        Dim PrecipAmount As Integer, PercentComplete As Integer
        Dim DatePos As Integer, ProgRead As Integer, TotalLineRead As Integer
        '----Sets count to 0, and enddate to 0.
        Dim Count As Integer, EndData As Integer, PrecipFound As Integer
        '----Set up the various arrays to have the correct bounds.
        Dim Recd(200) As Integer, RecJan(200) As Integer, RecFeb(200) As Integer, RecMar(200) As Integer
        Dim RecApr(200) As Integer, RecMay(200) As Integer, RecJun(200) As Integer
        Dim RecJul(200) As Integer, RecAug(200) As Integer, RecSep(200) As Integer
        Dim RecOct(200) As Integer, RecNov(200) As Integer, RecDec(200) As Integer
        '----Dims a string for the input file.
        Dim FileInput As System.IO.StreamReader
        '----Opens the output file.
        FileOpen(1, ScreenPrecip_Output, OpenMode.Output)
        ' The output file is created and its header written before any input is read. A failed run
        ' therefore leaves a file containing only these header lines.
        PrintLine(1, ScreenPrecip_Header)
        PrintLine(1, "")
        PrintLine(1, "Month" & Chr(9) & "Amount" & Chr(9) & "Days")
        '----Assigns the input file stream to a variable.
        Try
            FileInput = New System.IO.StreamReader(ScreenPrecip_HistoricalInput)
        Catch
            FileClose(1)
            Throw
        End Try
        '----Sets ProgRead to 0.
        ProgRead = 0
        '----Uses a do loop to obtain the total lines in the input file.
        TotalLineRead = 0
        Dim DataLine As String
        ' This first pass only counts lines, to give the denominator for the progress percentage.
        Do While FileInput.Peek <> -1
            DataLine = FileInput.ReadLine
            TotalLineRead += 1
        Loop
        '----Resets the position of the input file.
        FileInput.DiscardBufferedData()
        ' The reader buffers ahead of the stream, so its buffer must be discarded before seeking
        ' back to the start; otherwise the next ReadLine would return text left over from the
        ' counting pass.
        FileInput.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        '----This then reads through the input file until the start data has been reached.
        '    Make sure the row starts where the data starts.
        If ScreenPrecip_HistRowStart <> 1 Then
            ' This skips Start Row minus 1 lines. TotalLineRead is reduced by the same amount so
            ' that progress is measured only over the lines read from here on.
            For i As Integer = 0 To ScreenPrecip_HistRowStart - 2
                DataLine = FileInput.ReadLine
            Next
            TotalLineRead -= (ScreenPrecip_HistRowStart - 1)
        End If
        '----This reads the first line of data in the input file, data that is then ignored.
        DataLine = FileInput.ReadLine
        ' ProgRead counts the discarded line so that it can reach TotalLineRead, which keeps
        ' PercentComplete at or below 100.
        ProgRead += 1
        Try
            '----Begins a do loop to read each line in the input file.
            Do While FileInput.Peek <> -1
                DataLine = FileInput.ReadLine
                ' Fields are tab-separated, with year, month and day in the first three. The
                ' precipitation column entered by the user is 1-based, hence the minus 1 in the
                ' index.
                DateRead = DataLine.Split(Chr(9))
                PrecipYear = DateRead(0)
                PrecipMonth = DateRead(1)
                PrecipDays = DateRead(2)
                '----Checks to see if the start date has been reached and then increments the appropriate
                '    count variables.
                If PrecipYear = ScreenPrecip_StartYear Then
                    If PrecipMonth = ScreenPrecip_StartMonth Then
                        If PrecipDays = ScreenPrecip_StartDay Then
                            EndData = 1
                            PrecipFound = 1
                        End If
                    End If
                End If
                '----If program has been flagged to start reading, then let's do the tally.
                If EndData = 1 Then
                    '----Makes sure the data read is not negative 99.  The other condition has been added to account
                    '    of instances of missing data where -99 were replaced with values less than zero, but
                    '    not actually missing points.
                    If Not (DateRead(ScreenPrecip_PrecipColumn - 1) = -99) And Not (DateRead(ScreenPrecip_PrecipColumn - 1) = -1) And DateRead(ScreenPrecip_PrecipColumn - 1) <= 2 And DateRead(ScreenPrecip_PrecipColumn - 1) >= 0 Then
                        '----Adjusts the decimals to round to the nearest hundreth.
                        PrecipAmount = DateRead(ScreenPrecip_PrecipColumn - 1) * 100
                        '----Tallies the month to the overall recurrence array.
                        Recd(PrecipAmount) = Recd(PrecipAmount) + 1
                        '----Tallies the month to the monthly subsets based on which month it is.
                        Select Case PrecipMonth
                            Case 1
                                RecJan(PrecipAmount) = RecJan(PrecipAmount) + 1
                            Case 2
                                RecFeb(PrecipAmount) = RecFeb(PrecipAmount) + 1
                            Case 3
                                RecMar(PrecipAmount) = RecMar(PrecipAmount) + 1
                            Case 4
                                RecApr(PrecipAmount) = RecApr(PrecipAmount) + 1
                            Case 5
                                RecMay(PrecipAmount) = RecMay(PrecipAmount) + 1
                            Case 6
                                RecJun(PrecipAmount) = RecJun(PrecipAmount) + 1
                            Case 7
                                RecJul(PrecipAmount) = RecJul(PrecipAmount) + 1
                            Case 8
                                RecAug(PrecipAmount) = RecAug(PrecipAmount) + 1
                            Case 9
                                RecSep(PrecipAmount) = RecSep(PrecipAmount) + 1
                            Case 10
                                RecOct(PrecipAmount) = RecOct(PrecipAmount) + 1
                            Case 11
                                RecNov(PrecipAmount) = RecNov(PrecipAmount) + 1
                            Case 12
                                RecDec(PrecipAmount) = RecDec(PrecipAmount) + 1
                        End Select
                    End If
                End If
                '----This notes when the end date has been reached and thus sets EndData to 2
                '    so that the program will stop tallying.
                If PrecipYear = ScreenPrecip_EndYear Then
                    If PrecipMonth = ScreenPrecip_EndMonth Then
                        If PrecipDays = ScreenPrecip_EndDay Then
                            EndData = 2
                        End If
                    End If
                End If
                '----Tracks how far through the input the program is.
                ProgRead = ProgRead + 1
                ' A worked number: 50 of 200 lines gives 25. The result stays within the 0 to 100
                ' range of the progress bar.
                PercentComplete = ProgRead / TotalLineRead * 100
                '----Reports the percent complete to the BackgroundRun_ProgressChanged subroutine.
                BackgroundRun.ReportProgress(PercentComplete)
            Loop
        Catch ex As Exception
            '----If the data are formatted incorrectly, an error message will be displayed and the program
            '    will report a failed run.
            If PrecipYear <> 0 Then
                MsgBox("Error reading the input data file at or near the following Year/Month/Day:  " & PrecipYear & "/" & PrecipMonth & "/" & PrecipDays & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Precipitation Data")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Precipitation Data")
            End If
            ' Both files are closed before returning. Otherwise file number 1 would stay open, and
            ' the next FileOpen(1) would fail.
            FileInput.Close()
            FileClose(1)
            ScreenPrecip_Exception = 1
            Return
        End Try
        '----Double checks to see whether or not the program found the starting date and reports an error
        '    if it did not.
        If PrecipFound = 0 Then
            '----If not, an error message will be displayed and the program will report a failed run.
            MsgBox("Unable to find start date in the input data.  Recheck the start date.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Precipitation Data")
            FileInput.Close()
            FileClose(1)
            ScreenPrecip_Exception = 1
            Return
        End If
        '----This is were the assembling of the output data are done.  It uses a for ... next loop.
        For Count = 1 To 200
            PrintLine(1, "All" & vbTab & Count & vbTab & Recd(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Jan" & vbTab & Count & vbTab & RecJan(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Feb" & vbTab & Count & vbTab & RecFeb(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Mar" & vbTab & Count & vbTab & RecMar(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Apr" & vbTab & Count & vbTab & RecApr(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "May" & vbTab & Count & vbTab & RecMay(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Jun" & vbTab & Count & vbTab & RecJun(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Jul" & vbTab & Count & vbTab & RecJul(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Aug" & vbTab & Count & vbTab & RecAug(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Sep" & vbTab & Count & vbTab & RecSep(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Oct" & vbTab & Count & vbTab & RecOct(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Nov" & vbTab & Count & vbTab & RecNov(Count))
        Next Count
        For Count = 1 To 200
            PrintLine(1, "Dec" & vbTab & Count & vbTab & RecDec(Count))
        Next Count
        '----At the end, the program closes both the output and the input files.
        FileClose(1)
        FileInput.Close()
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        '----Updates the progress bar and percent complete feature to screen.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        '----Notifies the user that the Screen Precipitation Data run competed.
        If e.Error IsNot Nothing Then ScreenPrecip_Exception = 1
        Select Case ScreenPrecip_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
                ' The flag is set before the histogram window is shown. While it is nonzero,
                ' another histogram is refused.
                If ScreenPrecipFigDisp = 0 Then
                    ScreenPrecipFigDisp = 1
                    Dim ScreenPrecipFig As New ScreenPrecipFig
                    ScreenPrecipFig.MdiParent = MainParent
                    ScreenPrecipFig.Show()
                Else
                    MsgBox("Only one frequency histogram can be displayed at a time.  Please close the displayed histogram, and run the Screen Precipitation Tool again.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Precipitation Data")
                End If
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        '----Re-enables the run button so the process can be run again.
        Run.Enabled = True
        '----Resets the progress bar back to 0 percent.
        ProgressBar.Value = 0
    End Sub

    Private Sub PrecipAmountsDays_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        '----When the Screen Precipitation Data tool is closed, its display token is reset to 0.
        ScreenPrecipDisp = 0
    End Sub
End Class
