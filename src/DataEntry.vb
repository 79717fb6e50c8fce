' Lets the user choose a tab-separated data file, the row where its data start and the number of
' data columns after the date, then checks that file for gaps between consecutive days and for
' rows whose data repeat the row before. The file path, start row and column count are stored in
' fields on the UI thread, and Run_Click starts the BackgroundRun worker only when no field shows
' an EntryError message. BackgroundRun_DoWork reads those fields and fills the count, detail and
' exception fields. BackgroundRun_RunWorkerCompleted then copies them to the labels and enables
' the Run button again.
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class DataEntry

    ''' <summary>
    ''' Paints a diagonal gradient across the whole client area, from white at the top-left corner
    ''' to light slate gray at the bottom-right. The Using block disposes the brush after each
    ''' paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        Using EntryWindow As LinearGradientBrush = New LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(EntryWindow, Me.ClientRectangle)
        End Using

    End Sub

#Region " Code that is run when form loads "

    Private Sub DataEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

#End Region

#Region " Text Entry Controls "

    '-------------------------------------------------------------------------------
    Private DataEntry_DataInput As String

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click

        EntryError.SetError(Me.InputFileLocation, "")

        Dim OpenFileSelect As New OpenFileDialog
        With OpenFileSelect
            .Title = "Select Input File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            ' The folder is taken from the stored path, not from the textbox, so it follows the
            ' last file picked in the dialog.
            If Me.InputFileLocation.Text <> "" Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(Me.DataEntry_DataInput)
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DataEntry_DataInput = .FileName
                Me.InputFileLocation.Text = Me.DataEntry_DataInput
                ' Moves the caret to the end so the file name, not the start of a long path, stays
                ' in view.
                Me.InputFileLocation.SelectionStart = Me.InputFileLocation.Text.Length
            End If
        End With

    End Sub

    '-------------------------------------------------------------------------------
    Private DataEntry_RowStart As Integer

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged

        EntryError.SetError(Me.DataRowStart, "")

        ' The string is assigned straight to an Integer, so any text that does not convert throws.
        ' The catch turns that into an error icon, which Run_Click later checks. Clearing the box
        ' clears the error but leaves the last number stored.
        If Me.DataRowStart.Text <> "" Then
            Try
                Me.DataEntry_RowStart = Me.DataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(Me.DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    '-------------------------------------------------------------------------------
    Private DataEntry_DataColumns As Integer

    Private Sub DataColumnsEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataColumnsEntry.TextChanged

        EntryError.SetError(Me.DataColumnsEntry, "")

        If Me.DataColumnsEntry.Text <> "" Then
            Try
                ' Same conversion rule as the start row. This value sizes the comparison arrays in
                ' the worker, and it sets how many fields after the three date fields are read
                ' from each row.
                Me.DataEntry_DataColumns = Me.DataColumnsEntry.Text
            Catch ex As Exception
                EntryError.SetError(Me.DataColumnsEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

#End Region

#Region " Code that is run when Run button is clicked by the user "

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        '-------------------------------------------------------------------------------
        ' *** Check for missing input file ***
        If Me.DataEntry_DataInput = "" Then
            EntryError.SetError(Me.InputFileLocation, "Input dataset missing.")
            Return
        End If

        '-------------------------------------------------------------------------------
        ' *** Check for missing entries ***
        If Me.DataRowStart.Text = "" Then
            EntryError.SetError(Me.DataRowStart, "Required input data information missing.")
            Return
        ElseIf EntryError.GetError(Me.DataRowStart) <> "" Then
            Return
        End If
        If Me.DataColumnsEntry.Text = "" Then
            EntryError.SetError(Me.DataColumnsEntry, "Required input data information missing.")
            Return
        ElseIf EntryError.GetError(Me.DataColumnsEntry) <> "" Then
            Return
        End If

        Me.Run.Enabled = False
        Me.Status_Label.Text = "Status:  Running..."
        ' The flag is cleared before each run, because the worker only ever sets it to 1.
        Me.DataEntry_Exception = 0
        Me.MissingDays_Label.Text = ""
        Me.MissingDaysDetailsDisplay.Text = ""
        Me.DuplicateEntry_Label.Text = ""
        Me.DuplicateEntryDetailsDisplay.Text = ""
        Me.BackgroundRun.RunWorkerAsync()

    End Sub

#End Region

#Region " Code run in the background while the application continues to operate "

    '-------------------------------------------------------------------------------
    Private DataEntry_MissingDays As Integer
    Private DataEntry_MissingDaysDetails As String
    Private DataEntry_DuplicateEntries As Integer
    Private DataEntry_DuplicateEntriesDetails As String
    '-------------------------------------------------------------------------------
    Private DataEntry_Exception As Integer

    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        '-------------------------------------------------------------------------------
        ' *** Check for missing Days ***

        Dim CheckInputFile As New System.IO.StreamReader(Me.DataEntry_DataInput)

        '-------------------------------------------------------------------------------
        ' *** Count the number of file rows and provide as a count to check the progress of read ***
        ' *** Compile the list of missing days ***
        Dim InputRow As String
        Dim ProgressCount As Integer

        ' strArray keeps the data fields of the last row that was not a duplicate, and
        ' stringholder keeps the current row's fields. Both hold DataEntry_DataColumns entries.
        Dim strArray(DataEntry_DataColumns - 1) As String
        Dim stringholder(DataEntry_DataColumns - 1) As String
        Me.DataEntry_MissingDays = 0
        Me.DataEntry_MissingDaysDetails = ""
        Me.DataEntry_DuplicateEntries = 0
        Me.DataEntry_DuplicateEntriesDetails = ""
        Dim DataArray() As String
        Dim DateSpr As Date
        Dim dateholder As Date
        Dim HolderDay, HolderMonth, HolderYear As Integer
        Dim FirstLine, DuplicateEntryFlag, i, ProgressDecimalCtrl, TotalRows As Integer
        FirstLine = 0
        DuplicateEntryFlag = 0
        ProgressCount = 0
        TotalRows = 0

        ' This first pass only counts lines. The buffer is discarded and the stream rewound so the
        ' second pass starts again at byte 0.
        While CheckInputFile.Peek <> -1
            InputRow = CheckInputFile.ReadLine
            TotalRows += 1
        End While
        CheckInputFile.DiscardBufferedData()
        CheckInputFile.BaseStream.Seek(0, SeekOrigin.Begin)

        ' With RowStart = 3, the loop reads rows 1 and 2, and TotalRows drops by 2. The ReadLine
        ' below then reads row 3 without parsing it, so parsing starts at row 4.
        If DataEntry_RowStart <> 1 Then
            For i = 0 To DataEntry_RowStart - 2
                InputRow = CheckInputFile.ReadLine
            Next i
            TotalRows = TotalRows - (DataEntry_RowStart - 1)
        End If

        InputRow = CheckInputFile.ReadLine
        ProgressCount += 1

        Try
            While CheckInputFile.Peek <> -1

                InputRow = CheckInputFile.ReadLine
                Dim A As String = InputRow
                Dim Seperator(0) As Char
                Seperator(0) = Chr(9)
                DataArray = A.Split(Seperator)

                ' Fields 0, 1 and 2 must be year, month and day. A bad value here, or an
                ' impossible date in the Date constructor, throws into the catch below.
                HolderYear = DataArray(0)
                HolderMonth = DataArray(1)
                HolderDay = DataArray(2)

                '*** Combine Date Elements ***
                DateSpr = New Date(HolderYear, HolderMonth, HolderDay)

                '*** Check for Entry Replications and Missing Days ***
                If FirstLine = 1 Then

                    '* Check for Entry Replications *
                    DuplicateEntryFlag = 1
                    For i = 0 To DataEntry_DataColumns - 1
                        stringholder(i) = DataArray(i + 3)
                    Next i
                    For i = 0 To DataEntry_DataColumns - 1
                        If stringholder(i) <> strArray(i) Then
                            DuplicateEntryFlag = 0
                        End If
                    Next i

                    If DuplicateEntryFlag = 1 Then

                        Me.DataEntry_DuplicateEntries += 1
                        If Me.DataEntry_DuplicateEntries = 1 Then
                            ' Each entry records the previous row's date and the current row's
                            ' date.
                            Me.DataEntry_DuplicateEntriesDetails = dateholder & " - " & DateSpr
                        Else
                            Me.DataEntry_DuplicateEntriesDetails = Me.DataEntry_DuplicateEntriesDetails & vbCrLf & _
                                dateholder & " - " & DateSpr
                        End If

                    Else

                        ' The stored copy is replaced only by a row that was not a duplicate, so a
                        ' run of repeats is always compared with the last distinct row.
                        For i = 0 To DataEntry_DataColumns - 1
                            strArray(i) = stringholder(i)
                        Next i

                    End If

                    '* Check for Missing Days *
                    If dateholder.AddDays(1) <> DateSpr Then
                        Me.DataEntry_MissingDays += 1
                        If Me.DataEntry_MissingDays = 1 Then
                            Me.DataEntry_MissingDaysDetails = dateholder & " > " & DateSpr
                        Else
                            Me.DataEntry_MissingDaysDetails = Me.DataEntry_MissingDaysDetails & vbCrLf & _
                                dateholder & " > " & DateSpr
                        End If
                        dateholder = DateSpr
                    Else
                        dateholder = DateSpr
                    End If

                End If

                '-------------------------------------------------------------------------------
                ' *** Set Entry Replication and Duplicate Day Variables ***
                If FirstLine = 0 Then
                    FirstLine = 1
                    dateholder = DateSpr
                    For i = 0 To DataEntry_DataColumns - 1
                        strArray(i) = DataArray(i + 3)
                    Next i
                End If

                ProgressCount += 1

                ' ProgressCount starts at 1 for the skipped start row and reaches TotalRows on the
                ' last line. For example, with 200 rows left after skipping, the 50th gives 25 and
                ' the last gives 100.
                ProgressDecimalCtrl = CInt(ProgressCount / TotalRows * 100)
                Me.BackgroundRun.ReportProgress(ProgressDecimalCtrl)
            End While
        Catch ex As Exception
            ' HolderYear stays 0 until a year field converts, so 0 means no data row was read
            ' before the failure. Otherwise the last year, month and day that were read are
            ' reported.
            If HolderYear <> 0 Then
                MsgBox("Error reading the file near the following Year/Month/Day:  " & HolderYear & "/" _
                    & HolderMonth & "/" & HolderDay & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Data Entry and Gap Quality Control")
            Else
                MsgBox("Error reading the file near the header.  Make sure the row where the data start is correct.", _
                MsgBoxStyle.Critical, "ZALVEBEX Tools - Data Entry and Gap Quality Control")
            End If
            CheckInputFile.Close()
            ' Marks the run as failed for RunWorkerCompleted. Errors thrown outside this Try, such
            ' as failing to open the file, arrive there through e.Error instead.
            Me.DataEntry_Exception = 1
            Exit Sub
        End Try

        CheckInputFile.Close()

    End Sub

    '-------------------------------------------------------------------------------
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ProgressBar.Value = e.ProgressPercentage

    End Sub

    '-------------------------------------------------------------------------------
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' Covers exceptions that escaped DoWork, so those also show the failed state.
        If e.Error IsNot Nothing Then
            Me.DataEntry_Exception = 1
        End If

        Select Case Me.DataEntry_Exception

            Case 0
                Me.MissingDays_Label.Text = "Missing Days Detected = " & Me.DataEntry_MissingDays
                Me.MissingDaysDetailsDisplay.Text = Me.DataEntry_MissingDaysDetails
                Me.DuplicateEntry_Label.Text = "Duplicate Entries Detected = " & Me.DataEntry_DuplicateEntries
                Me.DuplicateEntryDetailsDisplay.Text = Me.DataEntry_DuplicateEntriesDetails

                Me.Status_Label.Text = "Status:  Run Completed Successfully"

            Case 1

                ' A failed run shows no partial counts, even if some rows were checked before the
                ' error.
                Me.MissingDays_Label.Text = ""
                Me.MissingDaysDetailsDisplay.Text = ""
                Me.DuplicateEntry_Label.Text = ""
                Me.DuplicateEntryDetailsDisplay.Text = ""

                Me.Status_Label.Text = "Status:  Run Failed"

        End Select

        ' Enabled again in both cases, so a new run is possible after a failure. The progress bar
        ' is also reset to empty.
        Me.Run.Enabled = True
        Me.ProgressBar.Value = 0

    End Sub

#End Region

    Private Sub DataEntry_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The shared DataEntryDisp value is reset only here, once the form has closed.
        DataEntryDisp = 0
    End Sub

End Class
