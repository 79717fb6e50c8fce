' Converts a fixed-width daily station file into a tab-delimited table with one line per calendar
' day. The form's handlers gather the input path, output path, first data row and header text into
' module-level fields. Run_Click validates those fields, turns the option buttons into numeric
' codes and starts the BackgroundRun worker. BackgroundRun_DoWork reads the input on the worker
' thread and keeps one month of minimum temperature, maximum temperature and precipitation in
' arrays. It writes that month whenever the year or month changes, and once more at the end.
' Progress and the failure flag return to the form through the worker's ProgressChanged and
' RunWorkerCompleted events.
Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class ExtractCDODaily

    'Module level variables
    Dim ExtractCDODaily_ModernInput As String
    ''' <summary>
    ''' Full path picked in the save dialog; DoWork creates or overwrites this file through file
    ''' number 1.
    ''' </summary>
    Dim ExtractCDODaily_ModernOutput As String
    ''' <summary>
    ''' One-based line number of the first data record, so lines before it are skipped. It changes
    ''' only when the box text converts with CInt, so an invalid entry leaves the previous value in
    ''' place.
    ''' </summary>
    Dim ExtractCDODaily_RowStart As Integer
    ''' <summary>
    ''' 1 writes separate Min and Max columns, 2 writes their mean; DoWork writes a column header
    ''' and day rows only for these two codes.
    ''' </summary>
    Dim ExtractCDODaily_TempType As Integer
    ''' <summary>
    ''' 1 passes temperatures through DegFDegC, 2 keeps the values as read from the file.
    ''' </summary>
    Dim ExtractCDODaily_TempUnits As Integer
    ''' <summary>
    ''' 1 keeps precipitation as value/100, 2 multiplies that by 2.54, 3 multiplies it by 25.4.
    ''' </summary>
    Dim ExtractCDODaily_PrecipUnits As Integer
    ''' <summary>
    ''' Written as the first line of the output, followed by a blank line.
    ''' </summary>
    Dim ExtractCDODaily_Header As String
    ''' <summary>
    ''' 0 for a successful run, 1 for a failed one; Run_Click resets it, DoWork's catch or a
    ''' non-null e.Error sets it, and RunWorkerCompleted reads it to pick the status text.
    ''' </summary>
    Dim ExtractCDODaily_Exception As Integer

    ''' <summary>
    ''' Builds the labels of the temperature option buttons from the degree sign (character 176)
    ''' plus the unit letter.
    ''' </summary>
    Private Sub ExtractCDODaily_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set up the file dialog degree c and degree f option labels
        OutputDegC.Text = ChrW(176) & "C"
        OutputDegF.Text = ChrW(176) & "F"

        'Set the help file
        Me.SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

    ''' <summary>
    ''' Clears the error marks on both path boxes, so a "same dataset" mark on the output box goes
    ''' away once a new input file is chosen.
    ''' </summary>
    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click

        'Reset any file location errors
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        'Create new instance of an OpenFileDialog and set initial options
        Dim OpenDataFileDialog As New OpenFileDialog
        OpenDataFileDialog.Title = "Select Input File"
        OpenDataFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        'Set the initial directory to the last location opened
        If InputFileLocation.Text <> "" Then
            ' The directory comes from the stored path, not the box text, so the dialog reopens
            ' where the last file was picked through it.
            OpenDataFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractCDODaily_ModernInput)
        End If

        'Show the OpenDataFileDialog and set the name of the textbox to the result
        If OpenDataFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            'Set the ExtractCDODaily_ModernInput variable for the initial directory listing when the dialog is opened
            ExtractCDODaily_ModernInput = OpenDataFileDialog.FileName
            InputFileLocation.Text = ExtractCDODaily_ModernInput
            ' Placing the caret at the end keeps the file name, not the start of a long path, in
            ' view.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length

        End If

    End Sub

    ''' <summary>
    ''' Keeps ExtractCDODaily_RowStart in step with the box while the user types; Run_Click checks
    ''' the box again before a run.
    ''' </summary>
    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged

        'Reset entry errors
        EntryError.SetError(DataRowStart, "")

        'Test data entry and reset data error on error
        If DataRowStart.Text <> "" Then
            Try 'to convert value to integer
                ' CInt rounds a decimal entry, so "2.5" becomes 2, and text that is not a number
                ' throws and leaves the old value in place.
                ExtractCDODaily_RowStart = CInt(DataRowStart.Text)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Picks only the output name; the file itself is created later by FileOpen in DoWork, which
    ''' replaces any existing content.
    ''' </summary>
    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        'Reset errors
        EntryError.SetError(OutputFileLocation, "")

        'Create new instance of a SaveFileDialog and set initial options
        Dim SaveDataFileDialog As New SaveFileDialog
        SaveDataFileDialog.Title = "Select Location and Enter Name for Output File"
        SaveDataFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        'Set the initial directory to the last location opened
        If OutputFileLocation.Text <> "" Then
            SaveDataFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractCDODaily_ModernOutput)
        End If

        'Show the OpenDataFileDialog and set the name of the textbox to the result
        If SaveDataFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            'Set the ExtractCDODaily_ModernOutput variable for the initial directory listing when the dialog is opened
            ExtractCDODaily_ModernOutput = SaveDataFileDialog.FileName
            OutputFileLocation.Text = ExtractCDODaily_ModernOutput
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length

        End If

    End Sub

    ''' <summary>
    ''' Mirrors the box into the header field, which DoWork writes as the first output line.
    ''' </summary>
    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        'Reset data errors
        EntryError.SetError(HeaderInfo, "")

        'Set value to module level variable
        ExtractCDODaily_Header = HeaderInfo.Text

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first problem, marking only that control, so
    ''' several missing entries come to light one at a time.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        'Test to make sure all data has been entered
        'Data file location
        If ExtractCDODaily_ModernInput = "" Then
            EntryError.SetError(InputFileLocation, _
                "Input dataset missing.")
            Exit Sub
        End If

        ' IsNumeric also accepts decimals, which the TextChanged handler has already rounded
        ' through CInt.
        If DataRowStart.Text = "" Or Not IsNumeric(DataRowStart.Text) Then
            EntryError.SetError(DataRowStart, _
                "Required input data information missing.")
            Exit Sub
        End If

        If ExtractCDODaily_ModernOutput = "" Then
            EntryError.SetError(OutputFileLocation, _
                "Output dataset missing.")
            Exit Sub
        End If

        ' Plain string comparison, so it rejects the run only when both stored paths are
        ' character-for-character equal.
        If ExtractCDODaily_ModernInput = ExtractCDODaily_ModernOutput Then
            EntryError.SetError(OutputFileLocation, _
                "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, _
                "Required output header information missing.")
            Exit Sub
        End If

        'Disable run button
        Run.Enabled = False

        'Set variable values
        ExtractCDODaily_Exception = 0
        ' Each check maps one option group to its code; if no button in a group is checked, the
        ' code left from the previous run stays.
        If OutputMinMax.Checked = True Then
            ExtractCDODaily_TempType = 1
        End If
        If OutputMean.Checked = True Then
            ExtractCDODaily_TempType = 2
        End If
        If OutputDegC.Checked = True Then
            ExtractCDODaily_TempUnits = 1
        End If
        If OutputDegF.Checked = True Then
            ExtractCDODaily_TempUnits = 2
        End If
        If Outputinches.Checked = True Then
            ExtractCDODaily_PrecipUnits = 1
        End If
        If Outputcm.Checked = True Then
            ExtractCDODaily_PrecipUnits = 2
        End If
        If Outputmm.Checked = True Then
            ExtractCDODaily_PrecipUnits = 3
        End If

        'Set run status
        Status_Label.Text = "Status:  Running..."

        'Start BackgroundWorker to begin execution
        BackgroundRun.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Reads fixed-column records of one observation type per station month and fills 31 day slots
    ''' per type. When the year or month changes, it writes the buffered month with as many rows as
    ''' that month has days, then clears the slots. Errors while parsing are caught here and shown
    ''' in a message box, while a failure to open the input is rethrown to the worker.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'Set temporary variables
        Dim Row, TotalRows, i, Counter, Year, Month, MonthTest, YearTest, FieldStart As Integer
        Dim ValueTest As Double
        Dim ObservationType As String
        Dim DataInput As StreamReader
        Dim DataRecord As String
        ' Each array has 31 slots, 0 to 30, holding days 1 to 31; -99.0 marks a day with no value.
        Dim TempMax(30), TempMin(30), Precip(30) As Double
        Dim TempValue As Double
        Dim Percent As Integer

        'Set initial values
        Row = 0

        'Open the data output file and write header information
        FileOpen(1, ExtractCDODaily_ModernOutput, OpenMode.Output)
        PrintLine(1, ExtractCDODaily_Header)
        PrintLine(1, "")

        'Write column headers
        Select Case ExtractCDODaily_TempType
            Case 1
                ' Min comes before Max here, matching the order of the day rows written below.
                PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Day" & Chr(9) & "Min" & Chr(9) & "Max" & Chr(9) & "Precip")
            Case 2
                PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Day" & Chr(9) & "Mean" & Chr(9) & "Precip")
        End Select

        'Open the data input file
        For i = 0 To 30
            TempMax(i) = -99.0
            TempMin(i) = -99.0
            Precip(i) = -99.0
        Next
        ' If the input cannot be opened, the output file is closed and the exception rethrown, so
        ' RunWorkerCompleted receives it in e.Error and reports a failed run.
        Try
            DataInput = New StreamReader(ExtractCDODaily_ModernInput)
        Catch
            FileClose(1)
            Throw
        End Try

        'Initialize variables
        Counter = 0
        TotalRows = 0

        'Count the total number of rows in the file.
        Do While DataInput.Peek() <> -1
            DataRecord = DataInput.ReadLine
            TotalRows = TotalRows + 1
        Loop

        'Reader to the top of the data file
        DataInput.DiscardBufferedData()
        DataInput.BaseStream.Seek(0, SeekOrigin.Begin)

        'Skip over the data rows until on the first full data row
        If ExtractCDODaily_RowStart <> 1 Then 'If data doesn't start on the first row...
            ' For a start row of 3, the loop runs for i = 0 and 1, skipping two lines and taking
            ' two off TotalRows; values below 2 skip nothing.
            For i = 0 To ExtractCDODaily_RowStart - 2
                DataRecord = DataInput.ReadLine
            Next
            TotalRows = TotalRows - (ExtractCDODaily_RowStart - 1)
        End If

        'Read the data rows and extract data
        Try
            Do While DataInput.Peek() <> -1
                DataRecord = DataInput.ReadLine
                DataRecord.ToCharArray()

                'Store data from the current row into temporary fields
                ObservationType = CStr(DataRecord(21)) & CStr(DataRecord(22)) & CStr(DataRecord(23)) & CStr(DataRecord(24))
                YearTest = CInt(CStr(DataRecord(29)) & CStr(DataRecord(30)) & CStr(DataRecord(31)) & CStr(DataRecord(32)))
                MonthTest = CInt(CStr(DataRecord(33)) & CStr(DataRecord(34)))

                'For the first read set the month and year values
                If Row = 0 Then
                    ' The first record sets the current month, so the change test below does not
                    ' flush empty arrays before any data is read.
                    Row = 1
                    Year = YearTest
                    Month = MonthTest
                End If

                'If month is changing, write output and reset temporary data storage fields
                If YearTest <> Year Or MonthTest <> Month Then
                    ' Only the first 31, 30, 29 or 28 slots are written, so slots past the end of
                    ' a short month are dropped; a month outside 1 to 12 matches no case and
                    ' writes nothing.
                    Select Case Month
                        Case 1, 3, 5, 7, 8, 10, 12 '31 days in month
                            For i = 0 To 30
                                Select Case ExtractCDODaily_TempType
                                    Case 1
                                        PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                    Case 2
                                        ' The mean is written only when both values exist; for
                                        ' example, a min of 40 and a max of 60 give 50, and a
                                        ' missing min or max gives "-99".
                                        If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                            TempValue = (TempMin(i) + TempMax(i)) / 2
                                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                        Else
                                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                        End If
                                End Select
                            Next
                        Case 4, 6, 9, 11 '30 days in month
                            For i = 0 To 29
                                Select Case ExtractCDODaily_TempType
                                    Case 1
                                        PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                    Case 2
                                        If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                            TempValue = (TempMin(i) + TempMax(i)) / 2
                                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                        Else
                                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                        End If
                                End Select
                            Next
                        Case 2 '28 days in month
                            ' Date.IsLeapYear decides between 29 and 28 rows, so February 2000
                            ' gets 29 rows and February 1900 gets 28.
                            If Date.IsLeapYear(Year) = True Then '29 days in month
                                For i = 0 To 28
                                    Select Case ExtractCDODaily_TempType
                                        Case 1
                                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                        Case 2
                                            If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                                TempValue = (TempMin(i) + TempMax(i)) / 2
                                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                            Else
                                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                            End If
                                    End Select
                                Next
                            Else
                                For i = 0 To 27
                                    Select Case ExtractCDODaily_TempType
                                        Case 1
                                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                        Case 2
                                            If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                                TempValue = (TempMin(i) + TempMax(i)) / 2
                                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                            Else
                                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                            End If
                                    End Select
                                Next
                            End If
                    End Select

                    'Set Year and Month values
                    Year = YearTest
                    Month = MonthTest

                    'Reset daily temperature and precipitation values for next month
                    For i = 0 To 30
                        TempMax(i) = -99.0
                        TempMin(i) = -99.0
                        Precip(i) = -99.0
                    Next
                End If

                'Parse out the daily values in the current row
                FieldStart = 41
                Select Case ObservationType
                    Case "PRCP"
                        For i = 0 To 30
                            ValueTest = CDbl(CStr(DataRecord(FieldStart)) & CStr(DataRecord(FieldStart + 1)) & CStr(DataRecord(FieldStart + 2)) & CStr(DataRecord(FieldStart + 3)) & CStr(DataRecord(FieldStart + 4)) & CStr(DataRecord(FieldStart + 5)))
                            ' Either sentinel becomes -99.0, the same missing marker the output
                            ' uses.
                            If ValueTest = -99999 Or ValueTest = 99999 Then
                                Precip(i) = -99.0
                            Else
                                ' A raw 125 becomes 1.25, which is 3.175 for centimetres or 31.75
                                ' for millimetres; the output rounds it to two places.
                                ValueTest = ValueTest / 100
                                If ExtractCDODaily_PrecipUnits = 2 Then 'If cm...
                                    ValueTest = ValueTest * 2.54
                                End If
                                If ExtractCDODaily_PrecipUnits = 3 Then 'If mm...
                                    ValueTest = ValueTest * 25.4
                                End If
                                Precip(i) = ValueTest
                            End If
                            FieldStart = FieldStart + 16
                        Next
                    Case "TMAX"
                        For i = 0 To 30
                            ValueTest = CDbl(CStr(DataRecord(FieldStart)) & CStr(DataRecord(FieldStart + 1)) & CStr(DataRecord(FieldStart + 2)) & CStr(DataRecord(FieldStart + 3)) & CStr(DataRecord(FieldStart + 4)) & CStr(DataRecord(FieldStart + 5)))
                            If ValueTest = -99999 Or ValueTest = 99999 Then
                                TempMax(i) = -99.0
                            Else
                                ' Temperatures are converted by DegFDegC only when the first
                                ' temperature unit option was chosen; otherwise the raw value is
                                ' stored and later rounded to one place.
                                If ExtractCDODaily_TempUnits = 1 Then 'If degC...
                                    ValueTest = DegFDegC(ValueTest)
                                End If
                                TempMax(i) = ValueTest
                            End If
                            FieldStart = FieldStart + 16
                        Next
                    Case "TMIN"
                        For i = 0 To 30
                            ValueTest = CDbl(CStr(DataRecord(FieldStart)) & CStr(DataRecord(FieldStart + 1)) & CStr(DataRecord(FieldStart + 2)) & CStr(DataRecord(FieldStart + 3)) & CStr(DataRecord(FieldStart + 4)) & CStr(DataRecord(FieldStart + 5)))
                            If ValueTest = -99999 Or ValueTest = 99999 Then
                                TempMin(i) = -99.0
                            Else
                                If ExtractCDODaily_TempUnits = 1 Then 'If degC...
                                    ValueTest = DegFDegC(ValueTest)
                                End If
                                TempMin(i) = ValueTest
                            End If
                            FieldStart = FieldStart + 16
                        Next
                End Select

                'Increment row counter and percent complete
                Counter = Counter + 1
                ' Counter counts every line after the start row, matching how TotalRows was
                ' reduced, so the last line gives 100; for example, 1 of 3 lines gives 33.33,
                ' which is stored as 33.
                Percent = (Counter / TotalRows) * 100
                BackgroundRun.ReportProgress(Percent)

            Loop
        Catch ex As Exception
            ' If the observation type was already read from a known type, the failure happened
            ' inside a data record, so the type, year and month are shown. Any other type points
            ' to a header line being read as data, which usually means the start row is wrong.
            If ObservationType = "PRCP" Or ObservationType = "TMAX" Or ObservationType = "TMIN" Then
                MsgBox("Error reading the input data file at or near the following Observation Type/Year/Month:  " & ObservationType & "/" & CStr(YearTest) & "/" & CStr(MonthTest) & ".", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract CDO Daily Station Data")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract CDO Daily Station Data")
            End If

            'Close the file
            FileClose(1)
            DataInput.Close()
            ' Exit Sub skips the final flush, so a failed run leaves only the months written
            ' before the error.
            ExtractCDODaily_Exception = 1
            Exit Sub
        End Try

        'Write last row of temperature and precipitation data
        Select Case Month
            Case 1, 3, 5, 7, 8, 10, 12 '31 days in month
                For i = 0 To 30
                    Select Case ExtractCDODaily_TempType
                        Case 1
                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                        Case 2
                            If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                TempValue = (TempMin(i) + TempMax(i)) / 2
                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                            Else
                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                            End If
                    End Select
                Next
            Case 4, 6, 9, 11 '30 days in month
                For i = 0 To 29
                    Select Case ExtractCDODaily_TempType
                        Case 1
                            PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                        Case 2
                            If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                TempValue = (TempMin(i) + TempMax(i)) / 2
                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                            Else
                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                            End If
                    End Select
                Next
            Case 2 '28 days in month
                If Date.IsLeapYear(Year) = True Then '29 days in month
                    For i = 0 To 28
                        Select Case ExtractCDODaily_TempType
                            Case 1
                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                            Case 2
                                If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                    TempValue = (TempMin(i) + TempMax(i)) / 2
                                    PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                Else
                                    PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                End If
                        End Select
                    Next
                Else
                    For i = 0 To 27
                        Select Case ExtractCDODaily_TempType
                            Case 1
                                PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempMin(i), 1)) & Chr(9) & CStr(Math.Round(TempMax(i), 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                            Case 2
                                If TempMin(i) <> -99.0 And TempMax(i) <> -99.0 Then
                                    TempValue = (TempMin(i) + TempMax(i)) / 2
                                    PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & CStr(Math.Round(TempValue, 1)) & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                Else
                                    PrintLine(1, CStr(Year) & Chr(9) & CStr(Month) & Chr(9) & CStr(i + 1) & Chr(9) & "-99" & Chr(9) & CStr(Math.Round(Precip(i), 2)))
                                End If
                        End Select
                    Next
                End If
        End Select

        'Close the file
        FileClose(1)
        DataInput.Close()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so setting the progress bar here is allowed, unlike from DoWork.
    ''' </summary>
    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        'Update ProgressBar
        ProgressBar.Value = e.ProgressPercentage

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it returned normally or threw. An exception
    ''' that escaped DoWork shows up in e.Error and is turned into the failure code before the
    ''' status text is chosen.
    ''' </summary>
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        'Set status label and reset for next run
        If e.Error IsNot Nothing Then
            ExtractCDODaily_Exception = 1
        End If
        Select Case ExtractCDODaily_Exception
            Case 0 'Succesful run
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1 'Run failed
                Status_Label.Text = "Status:  Run Failed"
        End Select
        Run.Enabled = True
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Sets the shared ExtractCDODailyDisp value back to 0 when the form closes.
    ''' </summary>
    Private Sub ExtractCDODaily_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        'Reset form counter
        ExtractCDODailyDisp = 0

    End Sub

End Class
