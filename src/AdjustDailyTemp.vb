Public Class AdjustDailyTemp

    Inherits System.Windows.Forms.Form
    Private AdjustDailyTemp_DailyTempInput As String
    Private AdjustDailyTemp_MonthlyTempInput As String
    Private AdjustDailyTemp_Output As String
    Private AdjustDailyTemp_OutputAdjustments As String
    Private AdjustDailyTemp_DailyTempRowStart As Integer
    Private AdjustDailyTemp_MonthlyTempRowStart As Integer
    Private AdjustDailyTemp_Header As String
    Private AdjustDailyTemp_Interpolate As Integer
    Private AdjustDailyTemp_Exception As Integer

    Protected Overloads Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The labels and group boxes have a Transparent BackColor, so this gradient shows behind
        ' them.
        Dim FormArt As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(FormArt, Me.ClientRectangle)
        FormArt.Dispose()
    End Sub

    Private Sub AdjustDailyTemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Sets the help namespace.
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub DailyTempSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyTempSelect_Button.Click

        'No daily temperature file name yet
        EntryError.SetError(DailyTempFileLocation, "")

        'No output file name yet
        EntryError.SetError(OutputFileLocation, "")

        'Define starting point for OpenFileDialog
        Dim objSelectOpenFileDialog As New OpenFileDialog

        'Define aspects of OpenFileDialog
        objSelectOpenFileDialog.Title = "Select Daily Temperature Data File"
        objSelectOpenFileDialog.Filter = "Text Files (*.txt)|*.txt|" & "Data Files (*.dat)|*.dat|" & "All Files (*.*)|*.*"

        'If there is a previous path, set the initial directory to that path
        If DailyTempFileLocation.Text <> "" Then
            objSelectOpenFileDialog.InitialDirectory = IO.Path.GetDirectoryName(AdjustDailyTemp_DailyTempInput)
        End If

        'Read chosen file path back to DailyTempInput()
        If objSelectOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The cursor is moved to the end below so a long path shows its file name.
            AdjustDailyTemp_DailyTempInput = objSelectOpenFileDialog.FileName

            'Write path to the text description next to the daily temperature input button
            DailyTempFileLocation.Text = AdjustDailyTemp_DailyTempInput

            'Move cursor to far right of textbox
            DailyTempFileLocation.SelectionStart = DailyTempFileLocation.Text.Length
        End If

    End Sub

    Private Sub DailyTempDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyTempDataRowStart.TextChanged

        'Reset error provider on input change
        EntryError.SetError(DailyTempDataRowStart, "")

        'Convert DailyTempDataRowStart to the global variable DailyTempRowStart as long as it is not blank
        If DailyTempDataRowStart.Text <> "" Then

            Try
                ' The text is converted to Integer implicitly; non-numeric text throws and the
                ' field keeps its previous value.
                AdjustDailyTemp_DailyTempRowStart = DailyTempDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(DailyTempDataRowStart, "Numerical values are the only valid characters.")
            End Try

        End If

    End Sub

    Private Sub MonthlyTempSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyTempSelect_Button.Click

        'No monthly temperature file name yet
        EntryError.SetError(MonthlyTempFileLocation, "")

        'No output file name yet
        EntryError.SetError(OutputFileLocation, "")

        'Define starting point for OpenFileDialog
        Dim objSelectOpenFileDialog As New OpenFileDialog

        'Define aspects of OpenFileDialog (filters, title, initial directory)
        objSelectOpenFileDialog.Title = "Select Monthly Temperature Data File"
        objSelectOpenFileDialog.Filter = "Text Files (*.txt)|*.txt|" & "Data Files (*.dat)|*.dat|" & "All Files (*.*)|*.*"

        'If there is a previous path, set the initial directory to that path
        If MonthlyTempFileLocation.Text <> "" Then
            objSelectOpenFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(AdjustDailyTemp_MonthlyTempInput)
        End If

        'Read chosen file path back to MonthlyTempInput 
        If objSelectOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AdjustDailyTemp_MonthlyTempInput = objSelectOpenFileDialog.FileName

            'Write path to the text description next to the monthly temperature input button
            MonthlyTempFileLocation.Text = AdjustDailyTemp_MonthlyTempInput

            'Move cursor to far right of textbox
            MonthlyTempFileLocation.SelectionStart = MonthlyTempFileLocation.Text.Length
        End If

    End Sub

    Private Sub MonthlyTempDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyTempDataRowStart.TextChanged

        'Reset error provider on input change
        EntryError.SetError(MonthlyTempDataRowStart, "")

        'Convert MonthlyTempDataRowStart to the global variable MonthlyTempRowStart as long as it is not blank
        If MonthlyTempDataRowStart.Text <> "" Then

            Try
                ' Same conversion and error handling as the daily start row.
                AdjustDailyTemp_MonthlyTempRowStart = MonthlyTempDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(MonthlyTempDataRowStart, "Numerical values are the only valid characters.")
            End Try

        End If

    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        'No output file name yet
        EntryError.SetError(OutputFileLocation, "")

        'Define starting point for SaveFileDialog
        Dim FileOutputSelection As New SaveFileDialog

        'Define title and filter for SaveFileDialog
        FileOutputSelection.Title = "Select Location and Enter Name for Output File"
        FileOutputSelection.Filter = "Text Files (*.txt)|*.txt|" & "Data Files (*.dat)|*.dat|" & "All Files (*.*)|*.*"

        'If there is a previous path, set the initial directory to that path
        If OutputFileLocation.Text <> "" Then
            FileOutputSelection.InitialDirectory = System.IO.Path.GetDirectoryName(AdjustDailyTemp_Output)
        End If

        'Read chosen file path back to FileOutputSelection()
        If FileOutputSelection.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AdjustDailyTemp_Output = FileOutputSelection.FileName

            'Write path to the text description next to the file output button
            OutputFileLocation.Text = AdjustDailyTemp_Output

            'Move cursor to far right of textbox
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If

    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        'Reset error provider on input change
        EntryError.SetError(HeaderInfo, "")

        'Sets the module-level variable AdjustDailyTemp_Header to the text box value "HeaderInfo"
        AdjustDailyTemp_Header = HeaderInfo.Text

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, flagging only that control. The Run
    ''' button stays disabled until RunWorkerCompleted, so RunWorkerAsync is not called while the
    ''' worker is busy.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        'Checks for the presence of an input daily temperature file name
        If AdjustDailyTemp_DailyTempInput = "" Then
            EntryError.SetError(DailyTempFileLocation, "Daily temperature dataset missing.")
            Exit Sub

            'Checks for the presence of a daily temperature start row
        ElseIf DailyTempDataRowStart.Text = "" OrElse Not IsNumeric(DailyTempDataRowStart.Text) Then
            EntryError.SetError(DailyTempDataRowStart, "Required daily temperature data information missing.")
            Exit Sub

            'Checks for the presence of an input monthly temperature file name
        ElseIf AdjustDailyTemp_MonthlyTempInput = "" Then
            EntryError.SetError(MonthlyTempFileLocation, "Monthly temperature dataset missing.")
            Exit Sub

            'Checks for the presence of a monthly temperature start row
        ElseIf MonthlyTempDataRowStart.Text = "" OrElse Not IsNumeric(MonthlyTempDataRowStart.Text) Then
            EntryError.SetError(MonthlyTempDataRowStart, "Required monthly temperature data information missing.")
            Exit Sub

            'Checks for the presence of an output file name
        ElseIf AdjustDailyTemp_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub

            'Checks that input and output files are different
        ElseIf AdjustDailyTemp_Output = AdjustDailyTemp_DailyTempInput Or AdjustDailyTemp_Output = AdjustDailyTemp_MonthlyTempInput Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub

            'Checks for the presence of header info
        ElseIf HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If

        'Disable run button
        Run.Enabled = False

        'Change status
        Status_Label.Text = "Status:  Running..."

        'Set interpolation status
        If Interpolate.Checked = True Then
            ' The radio button state is copied into a field because DoWork runs on a worker thread
            ' and reads the field, not the control.
            AdjustDailyTemp_Interpolate = 1
        Else
            AdjustDailyTemp_Interpolate = 0
        End If

        'Set model exception status to zero
        AdjustDailyTemp_Exception = 0

        'Run program
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Variable used for storing data
        Dim AdjustedTemp As Double
        Dim AdjustedTempData As Double
        Dim MonthlyAverage As Double
        Dim MonthlyAverageTemp(0) As Double
        Dim MonthlyDifference(0) As Double
        Dim RowCurrent As Integer
        Dim MonthlyRowCurrent As Integer
        Dim DayCurrent As Integer
        Dim MonthCurrent As Integer
        Dim MonthCounter As Integer
        Dim YearCounter As Integer
        Dim MonthlyCounter As Integer
        Dim MonthlyCounterMax As Integer
        Dim MonthlyCounterSwitch As Integer
        Dim Missing As Integer
        Dim MissingSwitch As Integer
        Dim InterTotalDays As Integer
        Dim InterCurrentMonth As Integer
        Dim MonthDailyDateCounter As Integer
        Dim MonthStartDate As Date
        Dim MonthEndDate As Date
        Dim PercentDone As Integer

        'Establish output file name
        Dim OutputPathLocation As Integer = AdjustDailyTemp_Output.Length - IO.Path.GetExtension(AdjustDailyTemp_Output).Length
        ' " Adjustments" goes before the extension: "out.txt" gives "out Adjustments.txt"; with no
        ' extension it is appended at the end.
        AdjustDailyTemp_OutputAdjustments = AdjustDailyTemp_Output.Insert(OutputPathLocation, " Adjustments")

        'Establish output file header
        Dim AdjustmentsHeader As String = AdjustDailyTemp_Header & " Adjustments"

        'Open output file daily temperatures data and print headers
        FileOpen(1, AdjustDailyTemp_Output, OpenMode.Output)
        ' File number 1 gets the adjusted daily values and number 2 the monthly adjustments. The
        ' numbers are fixed, so every exit path closes both. Both files are created or emptied
        ' before any input is read.
        PrintLine(1, AdjustDailyTemp_Header)
        PrintLine(1, "")
        PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Temp")

        'Open output file for temperature adjustments and print headers
        FileOpen(2, AdjustDailyTemp_OutputAdjustments, OpenMode.Output)
        PrintLine(2, AdjustmentsHeader)
        PrintLine(2, "")
        PrintLine(2, "Year" & vbTab & "Month" & vbTab & "Adjustment")

        'Open readers for the daily and monthly temperature datasets
        Dim objReadDailyTempFile As System.IO.StreamReader = Nothing
        Dim objReadMonthlyTempFile As System.IO.StreamReader = Nothing
        Try
            objReadDailyTempFile = New System.IO.StreamReader(AdjustDailyTemp_DailyTempInput)
            objReadMonthlyTempFile = New System.IO.StreamReader(AdjustDailyTemp_MonthlyTempInput)
        Catch ex As Exception
            FileClose(1)
            FileClose(2)
            If objReadDailyTempFile IsNot Nothing Then objReadDailyTempFile.Close()
            Throw
        End Try

        'Declare text variables for the daily and monthly temperature datasets
        Dim DailyTempFileLine As String
        Dim MonthlyTempFileLine As String

        'Set current row index values
        MonthCounter = 0
        RowCurrent = 0
        MonthlyRowCurrent = 0

        'Count the number of rows to be processed in the daily temperature dataset
        Do While objReadDailyTempFile.Peek <> -1
            DailyTempFileLine = objReadDailyTempFile.ReadLine
            RowCurrent = RowCurrent + 1
        Loop

        'Count the number of rows to be processed in the monthly temperature dataset
        Do While objReadMonthlyTempFile.Peek <> -1
            MonthlyTempFileLine = objReadMonthlyTempFile.ReadLine
            MonthlyRowCurrent = MonthlyRowCurrent + 1
        Loop

        'Return to top of daily temperature dataset
        objReadDailyTempFile.DiscardBufferedData()
        ' DiscardBufferedData must come with the Seek: the reader has already buffered text ahead,
        ' and without it the next ReadLine would return that text instead of the file start.
        objReadDailyTempFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)

        'Return to top of monthly temperature dataset
        objReadMonthlyTempFile.DiscardBufferedData()
        objReadMonthlyTempFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)

        'Fast forward to the daily temperature start row if start row is not 1
        If AdjustDailyTemp_DailyTempRowStart <> 1 Then
            ' Reads RowStart - 1 lines so the next ReadLine returns the start row; a start row of
            ' 3 skips two lines.
            For RowFastForward As Integer = 0 To AdjustDailyTemp_DailyTempRowStart - 2
                DailyTempFileLine = objReadDailyTempFile.ReadLine
            Next
            ' RowCurrent then counts only the lines from the start row on: 400 lines with start
            ' row 3 leaves 398.
            RowCurrent = RowCurrent - (AdjustDailyTemp_DailyTempRowStart - 1)
        End If

        'Fast forward to the monthly temperature start row if start row is not 1
        If AdjustDailyTemp_MonthlyTempRowStart <> 1 Then
            For RowFastForward As Integer = 0 To AdjustDailyTemp_MonthlyTempRowStart - 2
                MonthlyTempFileLine = objReadMonthlyTempFile.ReadLine
            Next
            MonthlyRowCurrent = MonthlyRowCurrent - (AdjustDailyTemp_MonthlyTempRowStart - 1)
        End If

        'Count the total number of rows to be processed
        Dim TotalRows As Integer = RowCurrent * 2 + MonthlyRowCurrent

        'Read in first line of the daily temperature dataset
        DailyTempFileLine = objReadDailyTempFile.ReadLine
        MonthCounter = MonthCounter + 1

        Try

            'Start looping through the daily temperature dataset
            Do While objReadDailyTempFile.Peek <> -1

                'Read in next line of the daily temperature dataset
                DailyTempFileLine = objReadDailyTempFile.ReadLine

                'Split the daily temperature dataset into an array comprised of the year, month, day, temperature
                Dim DailyTempSplit() As String = DailyTempFileLine.Split(vbTab)

                'Read the year, month, day, temperature from the split buffer array
                YearCounter = DailyTempSplit(0)
                MonthCurrent = DailyTempSplit(1)
                DayCurrent = DailyTempSplit(2)
                AdjustedTempData = DailyTempSplit(3)

                'Calculate the average daily temperature for each month as well as checking for missing data
                'On the first row, set the month to the current month and initialize the MonthlyAverage to the current temperature for that day
                Select Case MonthlyCounterSwitch

                    Case 0
                        MonthlyCounterSwitch = 1
                        InterCurrentMonth = MonthCurrent
                        MonthlyAverage = AdjustedTempData
                        Missing = 1

                        'If the month matches what is stored, then add to the average and increment Missing by 1
                    Case 1

                        'If the data changes to a new month, calculate average daily temperature and store into MonthlyAverageTemp
                        If InterCurrentMonth <> MonthCurrent Then

                            ' A month ends when the month number differs from the previous row's,
                            ' so daily rows must be in date order. Missing holds the number of
                            ' days summed, so 31 days totalling 310.0 give a mean of 10.0.
                            If MissingSwitch = 0 Then
                                MonthlyAverageTemp(MonthlyCounter) = MonthlyAverage / Missing
                            Else
                                MonthlyAverageTemp(MonthlyCounter) = -99
                            End If

                            MonthlyCounter = MonthlyCounter + 1
                            ' One slot is added per month change, so MonthlyCounter always indexes
                            ' a slot for the month now being summed.
                            ReDim Preserve MonthlyAverageTemp(MonthlyCounter)
                            InterCurrentMonth = MonthCurrent
                            MonthlyAverage = AdjustedTempData
                            Missing = 1
                            MissingSwitch = 0

                        Else
                            MonthlyAverage = MonthlyAverage + AdjustedTempData
                            Missing = Missing + 1
                        End If

                End Select

                'Check for missing data, sets switch to 1 if missing; the month change above has
                'already closed the previous month, so the flag is charged to this day's month
                If AdjustedTempData = -99 Then
                    MissingSwitch = 1
                End If

                'Keeps track of the percentage for the progress bar
                MonthCounter = MonthCounter + 1
                PercentDone = CInt((MonthCounter / TotalRows) * 100)
                BackgroundRun.ReportProgress(PercentDone)

            Loop

            'Calculate the average for the last month in the dataset
            If MissingSwitch = 0 Then
                MonthlyAverageTemp(MonthlyCounter) = MonthlyAverage / Missing
            Else
                MonthlyAverageTemp(MonthlyCounter) = -99
            End If

        Catch ex As Exception

            ' YearCounter is 0 only while no year field has been converted, so the message then
            ' points at the start row setting.
            If YearCounter <> 0 Then
                MsgBox("Error reading the daily temperature data at or near the following Year/Month/Day:  " & YearCounter & "/" & MonthCurrent & "/" & DayCurrent & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Daily Temperature Data")
            Else
                MsgBox("Error reading the daily temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Daily Temperature Data")
            End If

            'Close files
            FileClose(1)
            FileClose(2)
            objReadDailyTempFile.Close()
            objReadMonthlyTempFile.Close()

            'Set model exception status to one
            AdjustDailyTemp_Exception = 1
            ' RunWorkerCompleted reads AdjustDailyTemp_Exception to show the failure.
            Exit Sub

        End Try

        'Calculate the monthly adjustments
        MonthlyCounter = 0

        'Read the first line of the monthly temperature dataset
        MonthlyTempFileLine = objReadMonthlyTempFile.ReadLine
        MonthCounter = MonthCounter + 1

        Try

            'Start looping through the monthly temperature dataset
            Do While objReadMonthlyTempFile.Peek <> -1

                'Read in next line of the monthly temperature dataset
                MonthlyTempFileLine = objReadMonthlyTempFile.ReadLine

                'Split the monthly temperature dataset into an array comprised of the year, month, temperature
                Dim MonthlyTempSplit() As String = MonthlyTempFileLine.Split(vbTab)

                'Read the year, month, temperature from the split buffer array
                YearCounter = MonthlyTempSplit(0)
                MonthCurrent = MonthlyTempSplit(1)
                AdjustedTempData = MonthlyTempSplit(2)

                'Calculate difference between monthly and daily average temperature
                If MonthlyAverageTemp(MonthlyCounter) = -99 Or AdjustedTempData = -99 Then
                    MonthlyDifference(MonthlyCounter) = -99
                Else
                    MonthlyDifference(MonthlyCounter) = AdjustedTempData - MonthlyAverageTemp(MonthlyCounter)
                End If

                'Write the adjustments to a file
                PrintLine(2, YearCounter & vbTab & MonthCurrent & vbTab & Math.Round(MonthlyDifference(MonthlyCounter), 4))

                ' The array is kept one slot ahead of the row just written, so after the loop
                ' MonthlyCounter equals the number of monthly rows processed and the extra last
                ' slot holds 0.
                MonthlyCounter = MonthlyCounter + 1
                ReDim Preserve MonthlyDifference(MonthlyCounter)

                'Keeps track of the percentage for the progress bar
                MonthCounter = MonthCounter + 1
                PercentDone = CInt((MonthCounter / TotalRows) * 100)
                BackgroundRun.ReportProgress(PercentDone)

            Loop

        Catch ex As Exception

            If YearCounter <> 0 Then
                MsgBox("Error reading the monthly temperature data at or near the following Year/Month:  " & YearCounter & "/" & MonthCurrent & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Daily Temperature Data")
            Else
                MsgBox("Error reading the monthly temperature data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Daily Temperature Data")
            End If

            'Close files
            FileClose(1)
            FileClose(2)
            objReadDailyTempFile.Close()
            objReadMonthlyTempFile.Close()

            'Set model exception status to one
            AdjustDailyTemp_Exception = 1
            Exit Sub

        End Try

        'Determines the maximum number of months included in the dataset
        MonthlyCounterMax = MonthlyCounter

        'Return to top of daily temperature dataset
        objReadDailyTempFile.DiscardBufferedData()
        ' Rewound the same way so the second daily pass sees the same rows as the first.
        objReadDailyTempFile.BaseStream.Seek(0, IO.SeekOrigin.Begin)

        'Fast forward to the daily temperature start row if start row is not 1
        If AdjustDailyTemp_DailyTempRowStart <> 1 Then
            ' Skips the same leading lines again before the second daily pass.
            For RowFastForward As Integer = 0 To AdjustDailyTemp_DailyTempRowStart - 2
                DailyTempFileLine = objReadDailyTempFile.ReadLine
            Next
        End If

        'Read the first row of the input file into the buffer
        MonthlyCounterSwitch = 0
        DailyTempFileLine = objReadDailyTempFile.ReadLine
        MonthCounter = MonthCounter + 1

        Try

        'Start looping through the daily temperature dataset
        Do While objReadDailyTempFile.Peek <> -1
            DailyTempFileLine = objReadDailyTempFile.ReadLine

            'Split the daily temperature dataset into an array comprised of the year, month, day, temperature
            Dim DailyTempSplit() As String = DailyTempFileLine.Split(vbTab)

            'Read the year, month, day, temperature from the split buffer array
            YearCounter = DailyTempSplit(0)
            MonthCurrent = DailyTempSplit(1)
            DayCurrent = DailyTempSplit(2)
            AdjustedTempData = DailyTempSplit(3)

            'Set initial month in the data series
            If MonthlyCounterSwitch = 0 Then
                MonthlyCounter = 0
                MonthlyCounterSwitch = 1
                InterCurrentMonth = MonthCurrent
            End If

            'When a change in month is detected from the previous row, increment the monthly counter by 1
            If MonthCurrent <> InterCurrentMonth Then
                MonthlyCounter = MonthlyCounter + 1
                InterCurrentMonth = MonthCurrent
            End If

            'Set the adjusted temperature data based on interpolation settings
            Select Case AdjustDailyTemp_Interpolate

                    'No interpolation
                Case 0

                    'Monthly adjustment applied to all days in that month
                    If AdjustedTempData = -99 Or MonthlyDifference(MonthlyCounter) = -99 Then
                        ' A missing day or a missing monthly adjustment makes the adjusted day
                        ' -99.
                        AdjustedTemp = -99
                    Else
                        AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                        AdjustedTemp = Math.Round(AdjustedTemp, 1)
                    End If

                    'Interpolation of monthly adjustments
                Case 1

                    'Test to see if missing daily or monthly adjustments occur on that day
                    If AdjustedTempData = -99 Or MonthlyDifference(MonthlyCounter) = -99 Then
                        AdjustedTemp = -99
                    Else

                        'First month
                        If MonthlyCounter = 0 Then

                            'First month interpolation switches
                            Select Case DayCurrent

                                    'Days before the fifteenth, constant adjustment applied
                                Case Is < 15
                                    ' Before the first 15th there is no earlier point to ramp
                                    ' from, so the first month's adjustment is applied flat.
                                    AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)

                                    'Fifteenth day, adjustment is calculated then one day added to the count. Interpolation period calculated.
                                Case 15
                                    AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                                    ' The date is built from its year, month and day numbers,
                                    ' independent of the current culture's date settings.
                                    MonthStartDate = New Date(YearCounter, MonthCurrent, DayCurrent)
                                    MonthEndDate = MonthStartDate.AddMonths(1)
                                    ' Days from this 15th to the next month's 15th, less one: 15
                                    ' January gives 31 - 1 = 30. The ramp then runs from the 16th
                                    ' through the 14th of the next month, reaching the full
                                    ' next-month adjustment on the 14th at counter 30 of 30.
                                    InterTotalDays = DateDiff(DateInterval.Day, MonthStartDate, MonthEndDate)
                                    InterTotalDays = InterTotalDays - 1
                                    ' InterTotalDays and MonthDailyDateCounter are set only on a
                                    ' day-15 row and carry over into the next month's days before
                                    ' the 15th, so the ramp relies on each month having a day-15
                                    ' row.
                                    MonthDailyDateCounter = 1

                                    'Days after the fifteenth, adjustments interpolated between monthly adjustments
                                Case Is > 15
                                    ' If the next month's adjustment is -99 the day keeps this
                                    ' month's flat adjustment and the counter does not advance.
                                    If MonthlyDifference(MonthlyCounter + 1) <> -99 Then
                                        ' With this month at 0.5, next month at 1.1,
                                        ' InterTotalDays 30 and counter 10, the day gets 0.5 +
                                        ' 10/30 × 0.6 = 0.7 added.
                                        AdjustedTemp = AdjustedTempData + (MonthlyDifference(MonthlyCounter) + CDbl(MonthDailyDateCounter) / CDbl(InterTotalDays) * (MonthlyDifference(MonthlyCounter + 1) - MonthlyDifference(MonthlyCounter)))
                                        MonthDailyDateCounter = MonthDailyDateCounter + 1
                                    Else
                                        AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                                    End If

                            End Select
                        End If

                        'Middle months
                        If MonthlyCounter <> 0 And MonthlyCounter <> MonthlyCounterMax - 1 Then

                            'Middle month interpolation switches
                            Select Case DayCurrent

                                    'Days before the fifteenth, adjustments interpolated between monthly adjustments
                                Case Is < 15
                                    ' Continues the ramp begun on the previous month's 15th with
                                    ' its counter and InterTotalDays. If the previous month's
                                    ' adjustment is -99, this month's flat adjustment is used.
                                    If MonthlyDifference(MonthlyCounter - 1) <> -99 Then
                                        AdjustedTemp = AdjustedTempData + (MonthlyDifference(MonthlyCounter - 1) + CDbl(MonthDailyDateCounter) / CDbl(InterTotalDays) * (MonthlyDifference(MonthlyCounter) - MonthlyDifference(MonthlyCounter - 1)))
                                        MonthDailyDateCounter = MonthDailyDateCounter + 1
                                    Else
                                        AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                                    End If

                                    'Fifteenth day of the monthly adjustment, daily temperature data adjusted according to the given monthly adjustment and add one day to the count. Interpolation period calculated.
                                Case 15
                                    AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                                    MonthStartDate = New Date(YearCounter, MonthCurrent, DayCurrent)
                                    MonthEndDate = MonthStartDate.AddMonths(1)
                                    InterTotalDays = DateDiff(DateInterval.Day, MonthStartDate, MonthEndDate)
                                    InterTotalDays = InterTotalDays - 1
                                    MonthDailyDateCounter = 1

                                    'All other days
                                Case Is > 15
                                    If MonthlyDifference(MonthlyCounter + 1) <> -99 Then
                                        AdjustedTemp = AdjustedTempData + (MonthlyDifference(MonthlyCounter) + CDbl(MonthDailyDateCounter) / CDbl(InterTotalDays) * (MonthlyDifference(MonthlyCounter + 1) - MonthlyDifference(MonthlyCounter)))
                                        MonthDailyDateCounter = MonthDailyDateCounter + 1
                                    Else
                                        AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                                    End If

                            End Select
                        End If

                        'Last month
                        If MonthlyCounter = MonthlyCounterMax - 1 Then

                            'Last month interpolation switches
                            Select Case DayCurrent

                                'Days before the fifteenth, adjustments interpolated between monthly adjustments
                                Case Is < 15
                                    If MonthlyDifference(MonthlyCounter - 1) <> -99 Then
                                        AdjustedTemp = AdjustedTempData + (MonthlyDifference(MonthlyCounter - 1) + CDbl(MonthDailyDateCounter) / CDbl(InterTotalDays) * (MonthlyDifference(MonthlyCounter) - MonthlyDifference(MonthlyCounter - 1)))
                                        MonthDailyDateCounter = MonthDailyDateCounter + 1
                                    Else
                                        AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)
                                    End If

                                    'Fifteenth day, constant adjustment applied
                                Case 15
                                    ' From the last month's 15th on there is no later adjustment,
                                    ' so the flat adjustment holds to the end of the data.
                                    AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)

                                    'Days after the fifteenth, constant adjustment applied
                                Case Is > 15
                                    AdjustedTemp = AdjustedTempData + MonthlyDifference(MonthlyCounter)

                            End Select

                        End If

                        'Round adjusted temperature to one digit after the decimal
                        AdjustedTemp = Math.Round(AdjustedTemp, 1)

                    End If

            End Select

            'Prints the corrected temperature data to a file
            PrintLine(1, YearCounter & vbTab & MonthCurrent & vbTab & DayCurrent & vbTab & AdjustedTemp)

            'Keeps track of the percentage for the progress bar
            MonthCounter = MonthCounter + 1
            PercentDone = CInt((MonthCounter / TotalRows) * 100)
            BackgroundRun.ReportProgress(PercentDone)

        Loop

        Catch ex As Exception

            MsgBox("Error adjusting the daily temperature data at or near the following Year/Month/Day:  " & YearCounter & "/" & MonthCurrent & "/" & DayCurrent & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Adjust Daily Temperature Data")

            'Close files
            FileClose(1)
            FileClose(2)
            objReadDailyTempFile.Close()
            objReadMonthlyTempFile.Close()

            'Set model exception status to one
            AdjustDailyTemp_Exception = 1
            Exit Sub

        End Try

        'Close the output files
        FileClose(1)
        FileClose(2)
        objReadDailyTempFile.Close()
        objReadMonthlyTempFile.Close()

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' ReportProgress raises this on the UI thread, so the bar is set directly; it accepts only
        ' values from 0 to 100.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' AdjustDailyTemp_Exception is set to 1 by the Catch blocks in DoWork or when DoWork ends with
    ''' an error, and Run_Click resets it to 0 before each run.
    ''' </summary>
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        'Show run has completed or failed
        If e.Error IsNot Nothing Then AdjustDailyTemp_Exception = 1
        Select Case AdjustDailyTemp_Exception

            Case 0 'Successful completion
                Status_Label.Text = "Status:  Run Completed Successfully"

            Case 1 'Did not complete
                Status_Label.Text = "Status:  Run Failed"

        End Select

        'Re-enable run button
        Run.Enabled = True

        'Reset progress bar
        ProgressBar.Value = 0

    End Sub

    Private Sub AdjustDailyTemp_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        AdjustDailyTempDisp = 0
    End Sub

End Class
