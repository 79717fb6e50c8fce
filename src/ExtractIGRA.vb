' Windows form that pulls selected fields from a fixed-column text file and writes them as a
' tab-separated table. Control events copy each setting into private fields: the file paths, the
' 1-based starting row, the observation-time choice and a 0/1 flag per checkbox. Run_Click
' validates the settings and starts the BackgroundRun worker. DoWork writes the header, counts and
' skips input lines, then parses each line that starts with '#' and writes a row when its hour
' fits the chosen time. ProgressChanged moves the bar, and RunWorkerCompleted reads the shared
' exception flag to set the status and re-enable Run.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO

Public Class ExtractIGRA
    ''' <summary>
    ''' Full paths chosen in the dialogs. Run_Click rejects a run when the two strings are equal.
    ''' </summary>
    Private ExtractIGRA_Input As String
    Private ExtractIGRA_Output As String
    ''' <summary>
    ''' One-based row number of the first line to process. A value of 1 means nothing is skipped,
    ''' and 3 means two lines are skipped.
    ''' </summary>
    Private ExtractIGRA_RowStart As Integer
    ''' <summary>
    ''' Exactly one of these two is 1 after ObTime changes. DoWork uses them to pick which hours it
    ''' keeps.
    ''' </summary>
    Private ExtractIGRA_12Z As Integer
    Private ExtractIGRA_00Z As Integer
    ''' <summary>
    ''' Each field below is 1 when its checkbox is ticked and 0 otherwise. DoWork reads these
    ''' fields, not the checkboxes, to decide which columns to write.
    ''' </summary>
    Private ExtractIGRA_CAPE As Integer
    Private ExtractIGRA_CIN As Integer
    Private ExtractIGRA_FrzHgt As Integer
    Private ExtractIGRA_KI As Integer
    Private ExtractIGRA_LCLHgt As Integer
    Private ExtractIGRA_LFCHgt As Integer
    Private ExtractIGRA_LI As Integer
    Private ExtractIGRA_PW As Integer
    Private ExtractIGRA_SI As Integer
    Private ExtractIGRA_TT As Integer
    Private ExtractIGRA_Header As String
    ''' <summary>
    ''' Set to 0 before each run and to 1 by DoWork's Catch or by a worker error. The completion
    ''' handler reads it to choose the status text.
    ''' </summary>
    Private ExtractIGRA_Exception As Integer

    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs from white at the top-left corner to LightSlateGray at the
        ' bottom-right. The Using block disposes the brush after each paint.
        Using MyBrush As LinearGradientBrush = New LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(MyBrush, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub ExtractIGRA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG

        ' Changing the index here raises SelectedIndexChanged, which sets the 00Z flag. A run
        ' started without touching ObTime therefore keeps hours near 0.
        ObTime.SelectedIndex = 0
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' The output error is cleared as well, because the same-path check in Run_Click reports
        ' its error on the output box.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim OpenInput As OpenFileDialog
        OpenInput = New OpenFileDialog
        OpenInput.Title = "Select Input File"
        OpenInput.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog reopens in the folder of the previously chosen file, but only when the box
        ' already shows a path.
        If InputFileLocation.Text <> "" Then
            OpenInput.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractIGRA_Input)
        End If

        If OpenInput.ShowDialog() = DialogResult.OK Then
            ExtractIGRA_Input = OpenInput.FileName
            InputFileLocation.Text = ExtractIGRA_Input
            ' Placing the caret at the end keeps the file name visible when a long path overflows
            ' the box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        EntryError.SetError(DataRowStart, "")

        ' Non-numeric text leaves the last good value in the field and sets an error. Run_Click
        ' checks that error before it starts a run.
        If DataRowStart.Text <> "" Then
            Try
                ExtractIGRA_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub ObTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObTime.SelectedIndexChanged
        ' Index 0 selects the 00Z hours and index 1 selects the 12Z hours. Any other index leaves
        ' both flags unchanged.
        Select Case ObTime.SelectedIndex
            Case 0
                ExtractIGRA_00Z = 1
                ExtractIGRA_12Z = 0
            Case 1
                ExtractIGRA_00Z = 0
                ExtractIGRA_12Z = 1
        End Select
    End Sub

    Private Sub ExtractCAPE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractCAPE.CheckedChanged
        If ExtractCAPE.Checked = True Then
            ExtractIGRA_CAPE = 1
        Else
            ExtractIGRA_CAPE = 0
        End If
    End Sub

    Private Sub ExtractCIN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractCIN.CheckedChanged
        If ExtractCIN.Checked = True Then
            ExtractIGRA_CIN = 1
        Else
            ExtractIGRA_CIN = 0
        End If
    End Sub

    Private Sub ExtractFrzHgt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractFrzHgt.CheckedChanged
        If ExtractFrzHgt.Checked = True Then
            ExtractIGRA_FrzHgt = 1
        Else
            ExtractIGRA_FrzHgt = 0
        End If
    End Sub

    Private Sub ExtractKI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractKI.CheckedChanged
        If ExtractKI.Checked = True Then
            ExtractIGRA_KI = 1
        Else
            ExtractIGRA_KI = 0
        End If
    End Sub

    Private Sub ExtractLCLHgt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractLCLHgt.CheckedChanged
        If ExtractLCLHgt.Checked = True Then
            ExtractIGRA_LCLHgt = 1
        Else
            ExtractIGRA_LCLHgt = 0
        End If
    End Sub

    Private Sub ExtractLI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractLI.CheckedChanged
        If ExtractLI.Checked = True Then
            ExtractIGRA_LI = 1
        Else
            ExtractIGRA_LI = 0
        End If
    End Sub

    Private Sub ExtractLFCHgt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractLFCHgt.CheckedChanged
        If ExtractLFCHgt.Checked = True Then
            ExtractIGRA_LFCHgt = 1
        Else
            ExtractIGRA_LFCHgt = 0
        End If
    End Sub

    Private Sub ExtractPW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractPW.CheckedChanged
        If ExtractPW.Checked = True Then
            ExtractIGRA_PW = 1
        Else
            ExtractIGRA_PW = 0
        End If
    End Sub

    Private Sub ExtractSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractSI.CheckedChanged
        If ExtractSI.Checked = True Then
            ExtractIGRA_SI = 1
        Else
            ExtractIGRA_SI = 0
        End If
    End Sub

    Private Sub ExtractTT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractTT.CheckedChanged
        If ExtractTT.Checked = True Then
            ExtractIGRA_TT = 1
        Else
            ExtractIGRA_TT = 0
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")

        Dim SaveOutput As SaveFileDialog
        SaveOutput = New SaveFileDialog
        SaveOutput.Title = "Select Location and Enter Name for Output File"
        SaveOutput.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then
            SaveOutput.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractIGRA_Output)
        End If

        If SaveOutput.ShowDialog() = DialogResult.OK Then
            ExtractIGRA_Output = SaveOutput.FileName
            OutputFileLocation.Text = ExtractIGRA_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        ' Run_Click requires this text to be non-empty. DoWork writes it as the first line of the
        ' output.
        ExtractIGRA_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' Each check sets an error on a single control and exits, so only the first problem found
        ' is shown per click.
        If ExtractIGRA_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If

        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        End If

        ' This relies on DataRowStart_TextChanged having flagged non-numeric text. Without this
        ' check a stale RowStart value would be used.
        If EntryError.GetError(DataRowStart) <> "" Then
            Exit Sub
        End If

        If ExtractCAPE.Checked = False And _
           ExtractCIN.Checked = False And _
           ExtractFrzHgt.Checked = False And _
           ExtractKI.Checked = False And _
           ExtractLCLHgt.Checked = False And _
           ExtractLFCHgt.Checked = False And _
           ExtractLI.Checked = False And _
           ExtractPW.Checked = False And _
           ExtractSI.Checked = False And _
           ExtractTT.Checked = False Then
            EntryError.SetError(ExtractCAPE, "No data have been selected to extract.")
            Exit Sub
        End If

        If ExtractIGRA_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If

        ' The comparison is an exact string match on the two stored paths.
        If ExtractIGRA_Input = ExtractIGRA_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If
        ' Run stays disabled until RunWorkerCompleted. Starting the worker again while it is busy
        ' would raise an InvalidOperationException.
        Run.Enabled = False
        ExtractIGRA_Exception = 0
        Status_Label.Text = "Status:  Running..."

        BackgroundRun.RunWorkerAsync()
    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        Dim tempyear As Integer
        Dim tempmonth As Integer
        Dim tempday As Integer
        Dim temphour As Integer
        Dim tempCAPE As Integer
        Dim tempCIN As Integer
        Dim tempFrzHgt As Integer
        Dim tempLCLHgt As Integer
        Dim tempLFCHgt As Integer
        Dim tempKI As Integer
        Dim tempLI As Integer
        Dim tempPW As Integer
        Dim tempTT As Integer
        Dim tempSI As Integer
        Dim tempstring() As String
        Dim cnt1 As Integer
        Dim cnt4 As Integer
        Dim totalcnt As Integer
        Dim ReadStringFormat As StreamReader
        Dim ReadStringLine As String
        Dim status As Integer
        Dim cntsteady As Integer = 0

        ' File number 1 is shared by every Print and FileClose below. OpenMode.Output creates the
        ' file, or overwrites an existing one.
        FileOpen(1, ExtractIGRA_Output, OpenMode.Output)
        Try
        PrintLine(1, ExtractIGRA_Header)
        PrintLine(1, "")
        ' The column order of the header must match the order of the values written for each row
        ' further down.
        Print(1, "Year" & Chr(9) & "Month" & Chr(9) & "Day" & Chr(9) & "Hour")
        If ExtractIGRA_CAPE = 1 Then
            Print(1, Chr(9) & "CAPE")
        End If
        If ExtractIGRA_CIN = 1 Then
            Print(1, Chr(9) & "CIN")
        End If
        If ExtractIGRA_FrzHgt = 1 Then
            Print(1, Chr(9) & "FrzHgt")
        End If
        If ExtractIGRA_KI = 1 Then
            Print(1, Chr(9) & "KI")
        End If
        If ExtractIGRA_LCLHgt = 1 Then
            Print(1, Chr(9) & "LCLHgt")
        End If
        If ExtractIGRA_LFCHgt = 1 Then
            Print(1, Chr(9) & "LFCHgt")
        End If
        If ExtractIGRA_LI = 1 Then
            Print(1, Chr(9) & "LI")
        End If
        If ExtractIGRA_PW = 1 Then
            Print(1, Chr(9) & "PW")
        End If
        If ExtractIGRA_SI = 1 Then
            Print(1, Chr(9) & "SI")
        End If
        If ExtractIGRA_TT = 1 Then
            Print(1, Chr(9) & "TT")
        End If
        ' Ends the header line, because Print adds no line break of its own.
        Print(1, vbCrLf)

        ReadStringFormat = New StreamReader(ExtractIGRA_Input)
        cnt1 = 0
        totalcnt = 0
        ' The first pass only counts lines so that the progress percentage can be computed later.
        Do While ReadStringFormat.Peek <> -1
            ReadStringLine = ReadStringFormat.ReadLine
            totalcnt = totalcnt + 1
        Loop

        ' StreamReader keeps read-ahead data. Without discarding it, reads after the seek would
        ' return buffered text instead of starting again at the first line.
        ReadStringFormat.DiscardBufferedData()
        ReadStringFormat.BaseStream.Seek(0, SeekOrigin.Begin)

        ' For example, with RowStart 11 on a 200-line file, the loop reads ten lines and totalcnt
        ' becomes 190, so progress counts only the lines that are processed.
        If ExtractIGRA_RowStart <> 1 Then
            For cnt4 = 0 To ExtractIGRA_RowStart - 2 Step 1
                ReadStringLine = ReadStringFormat.ReadLine
            Next
            totalcnt = totalcnt - (ExtractIGRA_RowStart - 1)
        End If
        Catch
            FileClose(1)
            ' The reader is Nothing if the failure happened before it was opened, such as a bad
            ' output path.
            If ReadStringFormat IsNot Nothing Then
                ReadStringFormat.Close()
            End If
            Throw
        End Try

        Try
            ' Lines that do not start with '#' are read and counted for progress, but write
            ' nothing.
            Do While ReadStringFormat.Peek <> -1
                ReadStringLine = ReadStringFormat.ReadLine
                ReadStringLine.ToCharArray()
                ' An empty line, or a '#' line shorter than 144 characters, raises an exception
                ' here or below. The Catch handles it.
                If ReadStringLine(0) = "#" Then
                    cntsteady = 1
                    ' Values are taken by character position. Year is at 6–9, month at 10–11, day
                    ' at 12–13 and hour at 14–15, counting from 0.
                    tempyear = CInt(ReadStringLine(6) & ReadStringLine(7) & ReadStringLine(8) & ReadStringLine(9))
                    tempmonth = CInt(ReadStringLine(10) & ReadStringLine(11))
                    tempday = CInt(ReadStringLine(12) & ReadStringLine(13))
                    temphour = CInt(ReadStringLine(14) & ReadStringLine(15))

                    ' Every field below is six characters wide. In order of position they are PW
                    ' at 24, FrzHgt at 66, LCLHgt at 78, LFCHgt at 90, LI at 108, SI at 114, KI at
                    ' 120, TT at 126, CAPE at 132 and CIN at 138.
                    tempstring = {ReadStringLine(132), ReadStringLine(133), ReadStringLine(134), ReadStringLine(135), ReadStringLine(136), ReadStringLine(137)}
                    ' CInt throws on text that is not a number. That sends control to the Catch
                    ' with cntsteady already set to 1.
                    tempCAPE = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(138), ReadStringLine(139), ReadStringLine(140), ReadStringLine(141), ReadStringLine(142), ReadStringLine(143)}
                    tempCIN = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(66), ReadStringLine(67), ReadStringLine(68), ReadStringLine(69), ReadStringLine(70), ReadStringLine(71)}
                    tempFrzHgt = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(120), ReadStringLine(121), ReadStringLine(122), ReadStringLine(123), ReadStringLine(124), ReadStringLine(125)}
                    tempKI = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(78), ReadStringLine(79), ReadStringLine(80), ReadStringLine(81), ReadStringLine(82), ReadStringLine(83)}
                    tempLCLHgt = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(90), ReadStringLine(91), ReadStringLine(92), ReadStringLine(93), ReadStringLine(94), ReadStringLine(95)}
                    tempLFCHgt = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(108), ReadStringLine(109), ReadStringLine(110), ReadStringLine(111), ReadStringLine(112), ReadStringLine(113)}
                    tempLI = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(24), ReadStringLine(25), ReadStringLine(26), ReadStringLine(27), ReadStringLine(28), ReadStringLine(29)}
                    tempPW = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(114), ReadStringLine(115), ReadStringLine(116), ReadStringLine(117), ReadStringLine(118), ReadStringLine(119)}
                    tempSI = CInt(String.Concat(tempstring))

                    tempstring = {ReadStringLine(126), ReadStringLine(127), ReadStringLine(128), ReadStringLine(129), ReadStringLine(130), ReadStringLine(131)}
                    tempTT = CInt(String.Concat(tempstring))


                    ' The value -99999 read from the file is written as -99 for every field except
                    ' CIN, which gets -999.
                    If tempCAPE = -99999 Then
                        tempCAPE = -99
                    End If

                    If tempCIN = -99999 Then
                        tempCIN = -999
                    End If

                    If tempFrzHgt = -99999 Then
                        tempFrzHgt = -99
                    End If

                    If tempKI = -99999 Then
                        tempKI = -99
                    End If

                    If tempLCLHgt = -99999 Then
                        tempLCLHgt = -99
                    End If

                    If tempLFCHgt = -99999 Then
                        tempLFCHgt = -99
                    End If

                    If tempLI = -99999 Then
                        tempLI = -99
                    End If

                    If tempPW = -99999 Then
                        tempPW = -99
                    End If

                    If tempSI = -99999 Then
                        tempSI = -99
                    End If

                    If tempTT = -99999 Then
                        tempTT = -99
                    End If

                    ' Hours 11, 12 and 13 count as 12Z, and hours 23, 0 and 1 count as 00Z. For
                    ' example, a record at hour 23 is written only when the 00Z choice is active.
                    If ((temphour = 11 Or temphour = 12 Or temphour = 13) And ExtractIGRA_12Z = 1) _
                       Or _
                       ((temphour = 23 Or temphour = 0 Or temphour = 1) And ExtractIGRA_00Z = 1) Then
                        ' Year, month, day and hour are written as plain integers, so leading
                        ' zeros from the input are dropped.
                        Print(1, tempyear & Chr(9) & tempmonth & Chr(9) & tempday & Chr(9) & temphour)
                        If ExtractIGRA_CAPE = 1 Then
                            Print(1, Chr(9) & tempCAPE)
                        End If
                        If ExtractIGRA_CIN = 1 Then
                            Print(1, Chr(9) & tempCIN)
                        End If
                        If ExtractIGRA_FrzHgt = 1 Then
                            Print(1, Chr(9) & tempFrzHgt)
                        End If
                        If ExtractIGRA_KI = 1 Then
                            Print(1, Chr(9) & tempKI)
                        End If
                        If ExtractIGRA_LCLHgt = 1 Then
                            Print(1, Chr(9) & tempLCLHgt)
                        End If
                        If ExtractIGRA_LFCHgt = 1 Then
                            Print(1, Chr(9) & tempLFCHgt)
                        End If
                        If ExtractIGRA_LI = 1 Then
                            Print(1, Chr(9) & tempLI)
                        End If
                        If ExtractIGRA_PW = 1 Then
                            Print(1, Chr(9) & tempPW)
                        End If
                        If ExtractIGRA_SI = 1 Then
                            Print(1, Chr(9) & tempSI)
                        End If
                        If ExtractIGRA_TT = 1 Then
                            Print(1, Chr(9) & tempTT)
                        End If
                        Print(1, vbCrLf)
                    End If
                End If
                ' cnt1 counts every line read after the skipped rows. For example, after 95 of 190
                ' lines, status is CInt(95 / 190 * 100) = 50.
                cnt1 = cnt1 + 1
                status = CInt(cnt1 / totalcnt * 100)
                BackgroundRun.ReportProgress(status)
            Loop
        Catch ex As Exception
            ' cntsteady becomes 1 at the first '#' line. A failure before that point is reported
            ' as a header problem, and a later one reports the date and hour of the last parsed
            ' record.
            If cntsteady = 1 Then
                MsgBox("Error reading the input data file at or near the following Year/Month/Day/Hour:  " & tempyear & "/" & tempmonth & "/" & tempday _
                       & "/" & temphour & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract IGRA Data")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", _
                       MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract IGRA Data")
            End If
            FileClose(1)
            ' Both files are closed before leaving, so the output can be opened again after a
            ' failed run.
            ReadStringFormat.Close()
            ' Exceptions inside the Try are caught here, so the completion handler checks this
            ' flag as well as e.Error. Rows written before the failure stay in the output file.
            ExtractIGRA_Exception = 1
            Exit Sub
        End Try

        FileClose(1)
        ReadStringFormat.Close()
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' ReportProgress values reach this handler on the form's thread, so setting the bar here
        ' is allowed.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' Errors re-raised by DoWork's first Catch arrive only through e.Error. This check marks
        ' those runs as failed too.
        If e.Error IsNot Nothing Then
            ExtractIGRA_Exception = 1
        End If
        Select Case ExtractIGRA_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select

        ' Re-enabling Run and clearing the bar lets a new run start, whatever the result of this
        ' one.
        Run.Enabled = True
        ProgressBar.Value = 0
    End Sub

    Private Sub ExtractIGRA_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Sets the shared ExtractIGRADisp value back to 0 when this form closes.
        ExtractIGRADisp = 0
    End Sub
End Class
