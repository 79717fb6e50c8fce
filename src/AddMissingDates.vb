''' <summary>
''' Copies a tab-separated file of dated records to a new file under a user-supplied header,
''' inserting filler rows of -99 wherever consecutive records skip days (or months, for format 8).
''' The browse buttons and text handlers store the paths, start row and header in form fields.
''' Run_Click checks them, turns the checked radio button into a format number and starts the
''' background worker. DoWork reads those fields on the worker thread and writes through file number
''' 1, while ProgressChanged and RunWorkerCompleted update the form; the Exception field carries
''' failures caught inside DoWork to the completion handler.
''' </summary>
Public Class AddMissingDates

    '**** Form Variables ****
    Dim AddMissingDates_DataInput As String
    ''' <summary>
    ''' Output path chosen in the save dialog; Run_Click rejects it when empty or equal to the input
    ''' path.
    ''' </summary>
    Dim AddMissingDates_Output As String
    ''' <summary>
    ''' One-based row of the input file holding the first line to copy; rows above it are skipped
    ''' unread.
    ''' </summary>
    Dim AddMissingDates_RowStart As Integer
    ''' <summary>
    ''' Format number 1 to 8 from the checked radio button; it sets how many -99 columns a filler
    ''' row gets, and 8 switches to monthly records.
    ''' </summary>
    Dim AddMissingDates_DataFormat As Integer
    ''' <summary>
    ''' Header text written as the first output line, followed by a blank line.
    ''' </summary>
    Dim AddMissingDates_Header As String
    ''' <summary>
    ''' 0 for success, 1 for failure; reset by Run_Click and set by DoWork's catch blocks or by an
    ''' unhandled worker error.
    ''' </summary>
    Dim AddMissingDates_Exception As Integer

    '*** Custom Paint procedure to draw gradient (Visual Studios sets default to System type)
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from the top-left corner (white) to the bottom-right corner
        ' of the client area.
        Dim LGbrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(LGbrush, Me.ClientRectangle)
        ' A new brush is made on each paint, so it is released here rather than left for the
        ' garbage collector.
        LGbrush.Dispose()
    End Sub

    '*** Subroutine to populate the Add Missing Dates form
    Private Sub AddMissingDates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    '**************************************************************************************************************
    '* Procedure used to determine the Input information
    '**************************************************************************************************************
    Private Sub InputBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputBrowse.Click

        ' Both markers are cleared because a new input can resolve the same-file error shown on
        ' the output box.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        'Code to open the dialog box for the user
        Dim InputDialog As New OpenFileDialog
        InputDialog.Title = "Select Input File"
        InputDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The dialog opens in the folder of the last chosen input file when the box already holds
        ' a path.
        If Not InputFileLocation.Text = "" Then
            InputDialog.InitialDirectory = System.IO.Path.GetDirectoryName(AddMissingDates_DataInput)
        End If
        If InputDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AddMissingDates_DataInput = InputDialog.FileName
            InputFileLocation.Text = AddMissingDates_DataInput
            ' Moving the caret to the end keeps the file name, not the start of a long path, in
            ' view.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub
    '**************************************************************************************************************
    '**************************************************************************************************************

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        ' The value is parsed as the user types so the error icon appears at once; invalid text
        ' leaves the field holding its previous number.
        EntryError.SetError(DataRowStart, "")
        If Not DataRowStart.Text = "" Then
            Try
                AddMissingDates_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    '**************************************************************************************************************
    '* Procedure used to determine the Output information
    '**************************************************************************************************************
    Private Sub OutputBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputBrowse.Click

        ' Only the output marker is cleared here; an input error stays until the input is changed.
        EntryError.SetError(OutputFileLocation, "")

        'Code to open the dialog box for the user
        Dim ExportDialog As New SaveFileDialog
        ExportDialog.Title = "Select Location and Enter Name for Output File"
        ExportDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If Not OutputFileLocation.Text = "" Then
            ExportDialog.InitialDirectory = System.IO.Path.GetDirectoryName(AddMissingDates_Output)
        End If
        If ExportDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AddMissingDates_Output = ExportDialog.FileName
            OutputFileLocation.Text = AddMissingDates_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub
    '**************************************************************************************************************
    '**************************************************************************************************************

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        AddMissingDates_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        If AddMissingDates_DataInput = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If
        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        End If
        Try
            ' Parsed again because the field may still hold an older number after invalid typing;
            ' decimal text is rounded by CInt rather than rejected.
            AddMissingDates_RowStart = CInt(DataRowStart.Text)
        Catch ex As Exception
            EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            Exit Sub
        End Try
        If AddMissingDates_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If
        ' Writing over the file being read would destroy the input, so identical paths are
        ' refused.
        If AddMissingDates_Output = AddMissingDates_DataInput Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        ' Disabling Run prevents a second RunWorkerAsync while the worker is busy, which would
        ' throw.
        Run.Enabled = False
        Status_Label.Text = "Status:  Running..."

        ' Reset before each run so a failure from an earlier run does not carry over.
        AddMissingDates_Exception = 0

        ' Checks run in order, so a later checked box would win; if none is checked the value from
        ' the previous run is kept.
        If Format1.Checked = True Then
            AddMissingDates_DataFormat = 1
        End If
        If Format2.Checked = True Then
            AddMissingDates_DataFormat = 2
        End If
        If Format3.Checked = True Then
            AddMissingDates_DataFormat = 3
        End If
        If Format4.Checked = True Then
            AddMissingDates_DataFormat = 4
        End If
        If Format5.Checked = True Then
            AddMissingDates_DataFormat = 5
        End If
        If Format6.Checked = True Then
            AddMissingDates_DataFormat = 6
        End If
        If Format7.Checked = True Then
            AddMissingDates_DataFormat = 7
        End If
        If Format8.Checked = True Then
            AddMissingDates_DataFormat = 8
        End If

        ' The worker uses only the fields set above, so every check must be finished before this
        ' call.
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        ' If the input cannot be opened the exception ends DoWork and reaches RunWorkerCompleted
        ' through e.Error.
        Dim DataInput As New System.IO.StreamReader(AddMissingDates_DataInput)
        Dim InputRecord As String
        Dim InputDates As Date
        Dim MissingDateValue As Date
        Dim MissingInputDates As Date
        Dim NewYear As Integer
        Dim NewMonth As Integer
        Dim NewDay As Integer
        Dim InputFileSplit() As String
        Dim ReadCount As Integer
        Dim LineCount As Integer
        Dim RecordCount As Integer
        ' 0 until the first parsed record has been handled; it selects between the first-record
        ' block and the gap-filling block.
        Dim FirstRecordExit As Integer = 0
        Dim PercentComplete As Integer

        Try
            ' On failure the reader is closed before the error is rethrown, so the input file is
            ' not left open.
            FileOpen(1, AddMissingDates_Output, OpenMode.Output)
        Catch
            DataInput.Close()
            Throw
        End Try
        PrintLine(1, AddMissingDates_Header)
        PrintLine(1, "")

        'compute the number of lines in the file
        ReadCount = 0
        LineCount = 0
        ' This first pass only counts lines to give the progress percentage a denominator.
        Do While DataInput.Peek <> -1
            InputRecord = DataInput.ReadLine
            LineCount = LineCount + 1
        Loop

        'Reset to start reading the file
        DataInput.DiscardBufferedData()
        ' DiscardBufferedData is needed as well, since the reader would otherwise keep returning
        ' text it buffered before the seek.
        DataInput.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)

        'Skip the header rows
        If Not AddMissingDates_RowStart = 1 Then
            For IgnoreHeader = 0 To AddMissingDates_RowStart - 2

                'Read data from the input file
                InputRecord = DataInput.ReadLine
            Next IgnoreHeader

            LineCount = LineCount - (AddMissingDates_RowStart - 1)
        End If

        'Read first data record
        InputRecord = DataInput.ReadLine
        ' The line at the start row is copied unparsed, so parsing begins with the line after it.
        PrintLine(1, InputRecord)
        ' The copied line counts towards progress because it is also included in LineCount.
        ReadCount = ReadCount + 1

        If Not AddMissingDates_DataFormat = 8 Then

            'Catch errors in reading the file
            Try

                Do While DataInput.Peek <> -1

                    'Read data from the input file
                    InputRecord = DataInput.ReadLine

                    'Parse input string into dates and data
                    InputFileSplit = InputRecord.Split(vbTab)
                    ' The first three tab fields are year, month and day; a missing or non-numeric
                    ' field throws and lands in the catch block.
                    NewYear = CInt(InputFileSplit(0))
                    NewMonth = CInt(InputFileSplit(1))
                    NewDay = CInt(InputFileSplit(2))

                    If FirstRecordExit = 1 Then
                        ' The date is built from its numeric parts, so it does not depend on the
                        ' system date settings.
                        MissingInputDates = New Date(NewYear, NewMonth, NewDay)
                        ' A gap is any step of more than one day. Example: a previous date
                        ' of 2001/3/5 followed by 2001/3/8 writes filler rows for 3/6 and 3/7,
                        ' then the real 3/8 record.
                        If InputDates.AddDays(1) < MissingInputDates Then

                            ' Filling begins the day after the previous record and stops before
                            ' the current one.
                            MissingDateValue = InputDates.AddDays(1)

                            ' The loop ends because the check above guarantees the current date is
                            ' later than the starting filler date.
                            Do While Not MissingDateValue = MissingInputDates

                                NewYear = MissingDateValue.Year
                                NewMonth = MissingDateValue.Month
                                NewDay = MissingDateValue.Day

                                ' Filler width by format: 1 writes five -99 columns, 2 four, 3
                                ' three, 4 and 5 two, 6 and 7 one.
                                Select Case AddMissingDates_DataFormat

                                    Case 1
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & NewDay & vbTab & "-99" & vbTab & "-99" & vbTab & "-99" & vbTab & "-99" & vbTab & "-99")
                                    Case 2
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & NewDay & vbTab & "-99" & vbTab & "-99" & vbTab & "-99" & vbTab & "-99")
                                    Case 3
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & NewDay & vbTab & "-99" & vbTab & "-99" & vbTab & "-99")
                                    Case 4, 5
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & NewDay & vbTab & "-99" & vbTab & "-99")
                                    Case 6, 7
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & NewDay & vbTab & "-99")
                                End Select

                                MissingDateValue = MissingDateValue.AddDays(1)
                            Loop
                            PrintLine(1, InputRecord)
                            ' The current date becomes the previous date for the next comparison.
                            InputDates = MissingInputDates
                        Else
                            ' Dates one day apart, repeated, or earlier than the previous one are
                            ' copied without filler.
                            InputDates = MissingInputDates
                            PrintLine(1, InputRecord)
                        End If

                    End If

                    ' This block follows the gap block so that, on the first pass, the record is
                    ' handled once here and not again above.
                    If FirstRecordExit = 0 Then
                        FirstRecordExit = 1

                        MissingInputDates = New Date(NewYear, NewMonth, NewDay)
                        ' Fillers start at day 1 of the first record's month; a first record on
                        ' 1999/6/4 writes rows for 6/1, 6/2 and 6/3 before it.
                        If Not NewDay = 1 Then
                            For s = 1 To NewDay - 1
                                Select Case AddMissingDates_DataFormat

                                    Case 1
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & s & vbTab & "-99" & vbTab & "-99" & vbTab & "-99" & vbTab & "-99" & vbTab & "-99")
                                    Case 2
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & s & vbTab & "-99" & vbTab & "-99" & vbTab & "-99" & vbTab & "-99")
                                    Case 3
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & s & vbTab & "-99" & vbTab & "-99" & vbTab & "-99")
                                    Case 4, 5
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & s & vbTab & "-99" & vbTab & "-99")
                                    Case 6, 7
                                        PrintLine(1, NewYear & vbTab & NewMonth & vbTab & s & vbTab & "-99")
                                End Select
                            Next
                        End If

                        InputDates = MissingInputDates
                        PrintLine(1, InputRecord)
                    End If


                    ReadCount = ReadCount + 1
                    ' Example: a 102-line file with start row 3 gives LineCount 100, so after 50
                    ' lines ReadCount 50 reports 50 percent and the last line reports 100.
                    PercentComplete = CInt((ReadCount / LineCount) * 100)
                    BackgroundRun.ReportProgress(PercentComplete)
                Loop

            Catch ex As Exception
                ' NewYear stays 0 until a record is parsed, so 0 means the failure came before any
                ' data.
                If Not NewYear = 0 Then
                    MsgBox("Error reading the file near the following Year/Month/Day:  " & NewYear & "/" & NewMonth & "/" & NewDay & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Add Missing Dates")
                Else
                    MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Add Missing Dates")
                End If

                'Close the file and exit the sub-routine
                DataInput.Close()
                FileClose(1)
                ' DoWork then ends normally with no e.Error, so this flag alone tells the
                ' completion handler that the run failed.
                AddMissingDates_Exception = 1
                Exit Sub
            End Try
        End If


        ' Monthly records hold year and month only; dates are fixed to day 1 so AddMonths steps
        ' compare exactly.
        If AddMissingDates_DataFormat = 8 Then

            'Catch errors in reading the file
            Try

                Do While DataInput.Peek <> -1

                    'Read data from the input file
                    InputRecord = DataInput.ReadLine

                    'Parse input string into dates and data
                    InputFileSplit = InputRecord.Split(vbTab)
                    NewYear = CInt(InputFileSplit(0))
                    NewMonth = CInt(InputFileSplit(1))

                    If FirstRecordExit = 1 Then
                        MissingInputDates = New Date(NewYear, NewMonth, 1)
                        ' Example: a previous record of 2000/11 followed by 2001/2 writes fillers
                        ' for 2000/12 and 2001/1, then the record.
                        If InputDates.AddMonths(1) < MissingInputDates Then

                            MissingDateValue = InputDates.AddMonths(1)

                            Do While Not MissingDateValue = MissingInputDates

                                NewYear = MissingDateValue.Year
                                NewMonth = MissingDateValue.Month
                                PrintLine(1, NewYear & vbTab & NewMonth & vbTab & "-99")
                                MissingDateValue = MissingDateValue.AddMonths(1)
                            Loop
                            PrintLine(1, InputRecord)
                            InputDates = MissingInputDates
                        Else
                            InputDates = MissingInputDates
                            PrintLine(1, InputRecord)
                        End If

                    End If

                    ' Unlike the daily branch, the first monthly record gets no leading fillers.
                    If FirstRecordExit = 0 Then
                        FirstRecordExit = 1
                        InputDates = New Date(NewYear, NewMonth, 1)
                        PrintLine(1, InputRecord)
                    End If

                    ReadCount = ReadCount + 1
                    PercentComplete = CInt((ReadCount / LineCount) * 100)
                    BackgroundRun.ReportProgress(PercentComplete)
                Loop

            Catch ex As Exception
                If Not NewYear = 0 Then
                    MsgBox("Error reading the file near the following Year/Month:  " & NewYear & "/" & NewMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Add Missing Dates")
                Else
                    MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Add Missing Dates")
                End If

                'Close the file and exit the sub-routine
                DataInput.Close()
                FileClose(1)
                AddMissingDates_Exception = 1
                Exit Sub
            End Try
        End If

        'Close the file
        DataInput.Close()
        FileClose(1)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' Errors not caught inside DoWork, such as a failed file open, arrive here and count as
        ' failure.
        If e.Error IsNot Nothing Then
            AddMissingDates_Exception = 1
        End If
        Select Case AddMissingDates_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        Run.Enabled = True
        ' The bar is reset and Run re-enabled whether the run succeeded or failed.
        ProgressBar.Value = 0
    End Sub

    Private Sub AddMissingDates_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        AddMissingDatesDisp = 0
    End Sub
End Class
