' Extracts the monthly records of one station from a fixed-width GHCN monthly text file and writes
' them as a tab-separated Year, Month and value table under a user header. The form's event
' handlers keep the chosen paths, start row, station number and header in private fields.
' Run_Click checks those fields, sets the data type and output unit codes, and starts
' BackgroundRun. DoWork reads the input twice: the first pass counts matching lines to size the
' arrays, and the second parses each matching line into twelve monthly values before units are
' converted and printed. Progress goes to ProgressChanged, and the shared
' ExtractGHCNMonthly_Exception flag tells RunWorkerCompleted whether to report success or failure.
Option Strict On

Public Class ExtractGHCNMonthly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Full path of the input file as last picked in the open dialog; Run_Click stops if it is
    ''' empty and refuses a run when it equals the output path.
    ''' </summary>
    Private ExtractGHCNMonthly_Input As String
    Private ExtractGHCNMonthly_Output As String
    ''' <summary>
    ''' DataType is 1 for temperature and 2 for precipitation. OutputUnits is 1 to 3, matching the
    ''' checked Output1 to Output3 button. Exception is reset to 0 per run and set to 1 by any
    ''' failure, then read by RunWorkerCompleted.
    ''' </summary>
    Private ExtractGHCNMonthly_RowStart, ExtractGHCNMonthly_DataType, ExtractGHCNMonthly_OutputUnits, ExtractGHCNMonthly_Exception As Integer
    ''' <summary>
    ''' Holds the parsed Long used by the loop-exit test in DoWork, while the Text field below feeds
    ''' the match test; both come from the same box.
    ''' </summary>
    Private ExtractGHCNMonthly_StationNumber As Long
    Private ExtractGHCNMonthly_StationNumberText, ExtractGHCNMonthly_Header As String
    ''' <summary>
    ''' Fills the whole client area with a diagonal white-to-slate-gray gradient after the base
    ''' painting; a new brush is made on each paint and disposed right after the fill.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' Paint a linear Gradient.
        Dim rectangleBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(rectangleBrush, Me.ClientRectangle)
        rectangleBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the unit labels to the same degree pair that TempInput_CheckedChanged uses for
    ''' temperature input.
    ''' </summary>
    Private Sub ExtractGHCNMonthly_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Output1.Text = Microsoft.VisualBasic.ChrW(176) + "C"
        Output2.Text = Microsoft.VisualBasic.ChrW(176) + "F"

        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' Both error marks are cleared because a new input can settle the "missing" or "same as
        ' output" message on either box.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim FileOpenDialog1 As New OpenFileDialog
        FileOpenDialog1.Title = "Select Input File"
        FileOpenDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' The dialog opens in the folder of the previous pick; the path comes from the field,
        ' which is only set by this dialog.
        If InputFileLocation.Text <> "" Then
            FileOpenDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractGHCNMonthly_Input)
        End If

        If FileOpenDialog1.ShowDialog() = DialogResult.OK Then
            ExtractGHCNMonthly_Input = FileOpenDialog1.FileName
            InputFileLocation.Text = ExtractGHCNMonthly_Input
            ' Puts the caret at the end so the file name stays visible in a narrow box.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Parses on every edit; if parsing fails the field keeps its last good value, and the error
    ''' mark left here is what Run_Click checks before it starts.
    ''' </summary>
    Private Sub DataRowStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        EntryError.SetError(DataRowStart, "")

        If DataRowStart.Text <> "" Then
            Try
                ExtractGHCNMonthly_RowStart = CType(DataRowStart.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StationNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StationNumber.TextChanged
        EntryError.SetError(StationNumber, "")

        ' The text is stored even when parsing fails, but the error mark then blocks Run_Click, so
        ' an unparsable station never reaches DoWork.
        If StationNumber.Text <> "" Then
            Try
                ExtractGHCNMonthly_StationNumber = CType(StationNumber.Text, Long)
            Catch ex As Exception
                EntryError.SetError(StationNumber, "Numerical values are the only valid characters.")
            End Try
            ExtractGHCNMonthly_StationNumberText = StationNumber.Text
        End If
    End Sub

    Private Sub TempInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempInput.CheckedChanged
        If TempInput.Checked = True Then
            Output1.Text = Microsoft.VisualBasic.ChrW(176) + "C"
            Output2.Text = Microsoft.VisualBasic.ChrW(176) + "F"
            ' Millimetres mean nothing for temperature, so a checked Output3 is moved to Output1
            ' before it is disabled; this keeps OutputUnits at 1 or 2 whenever DataType is 1.
            If Output3.Checked = True Then Output1.Checked = True
            Output3.Text = ""
            Output3.Enabled = False
        End If
    End Sub

    Private Sub PrecipInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrecipInput.CheckedChanged
        If PrecipInput.Checked = True Then
            ' For precipitation, Output1 to Output3 mean inches, centimetres and millimetres,
            ' matching the three conversions DoWork applies to its stored millimetre values.
            Output3.Enabled = True
            Output1.Text = "inches"
            Output2.Text = "cm"
            Output3.Text = "mm"
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")

        Dim FileSaveDialog1 As New SaveFileDialog
        FileSaveDialog1.Title = "Select Location and Enter Name for Output File"
        FileSaveDialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' As with the input dialog, the previous output path supplies the starting folder.
        If OutputFileLocation.Text <> "" Then
            FileSaveDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractGHCNMonthly_Output)
        End If

        If FileSaveDialog1.ShowDialog() = DialogResult.OK Then
            ExtractGHCNMonthly_Output = FileSaveDialog1.FileName
            OutputFileLocation.Text = ExtractGHCNMonthly_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        ExtractGHCNMonthly_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' Checks run in order and the first missing item gets an error mark and ends the click, so
        ' only one mark is shown at a time.
        If ExtractGHCNMonthly_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If

        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
            Exit Sub
        End If

        If StationNumber.Text = "" Then
            EntryError.SetError(StationNumber, "Required input data information missing.")
            Exit Sub
        End If

        If ExtractGHCNMonthly_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If
        ' Writing the output over the file still being read is refused; the comparison is on the
        ' path text as given.
        If ExtractGHCNMonthly_Input = ExtractGHCNMonthly_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If


        ' A box whose text failed to parse still carries its error mark, so the run is refused
        ' even though its field may hold an older valid value.
        For Each NumberBox As Control In New Control() {DataRowStart, StationNumber}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' The button stays disabled until RunWorkerCompleted, so RunWorkerAsync is not called
        ' again while the worker is busy.
        Run.Enabled = False
        ExtractGHCNMonthly_Exception = 0

        If TempInput.Checked = True Then ExtractGHCNMonthly_DataType = 1
        If PrecipInput.Checked = True Then ExtractGHCNMonthly_DataType = 2

        If Output1.Checked = True Then ExtractGHCNMonthly_OutputUnits = 1
        If Output2.Checked = True Then ExtractGHCNMonthly_OutputUnits = 2
        If Output3.Checked = True Then ExtractGHCNMonthly_OutputUnits = 3

        Status_Label.Text = "Status:  Running..."
        BackgroundRun.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only the fields set by the UI. Output goes through VB
    ''' file number 1 and input through a StreamReader, and each exit path that returns normally
    ''' closes both.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'String construction variables
        Dim i, YearS, Row, TotResults, SuccessCount, MonthS, StationCount As Integer
        Dim FileRead As IO.StreamReader
        Dim SearchText As String
        Dim YearArray(), MonthArray() As Integer
        Dim DataSTotsArr() As Double
        Dim AnnualTotalD As Double
        Dim TotLoops, PercentComplete As Integer

        'Open the output file
        FileOpen(1, ExtractGHCNMonthly_Output, OpenMode.Output)
        PrintLine(1, ExtractGHCNMonthly_Header)
        PrintLine(1, "")

        'Output Header
        Select Case ExtractGHCNMonthly_DataType
            Case 1
                PrintLine(1, "Year" + Microsoft.VisualBasic.Chr(9) + "Month" + Microsoft.VisualBasic.Chr(9) + "Temp")
            Case 2
                PrintLine(1, "Year" + Microsoft.VisualBasic.Chr(9) + "Month" + Microsoft.VisualBasic.Chr(9) + "Precip")
        End Select

        'Initialize the reader
        FileRead = New IO.StreamReader(ExtractGHCNMonthly_Input)
        'Skip the rows before the start of data
        If ExtractGHCNMonthly_RowStart <> 1 Then
            ' Reads and drops RowStart - 1 lines, e.g. a start row of 3 skips two header lines.
            For i = 0 To ExtractGHCNMonthly_RowStart - 2
                SearchText = FileRead.ReadLine
            Next i
        End If

        'Find the total amount of monthly stations
        SuccessCount = 0
        StationCount = 0
        'Loop through the records till there are no more
        Try
        ' Counts every line whose first 11 characters equal the station number; TotLoops only
        ' serves as a found flag here. A parse error, such as a line shorter than 11 characters,
        ' closes both files and is rethrown so RunWorkerCompleted sees e.Error.
        Do While FileRead.Peek <> -1
            'Read a whole record
            SearchText = FileRead.ReadLine
            Dim chars As Char() = SearchText.ToCharArray()
            Dim SearchTotalS As String = CStr(chars(0)) + CStr(chars(1)) + CStr(chars(2)) + CStr(chars(3)) + CStr(chars(4)) + CStr(chars(5)) + CStr(chars(6)) + CStr(chars(7)) + CStr(chars(8)) + CStr(chars(9)) + CStr(chars(10))
            Dim SearchTotalD As Long = CLng(SearchTotalS)

            ' Both sides are compared as numbers, so leading zeros do not matter: 00012345678
            ' matches 12345678.
            If SearchTotalD = CDbl(ExtractGHCNMonthly_StationNumberText) Then
                TotLoops = 1
                StationCount = StationCount + 1
            End If
        Loop
        Catch
            FileRead.Close()
            FileClose(1)
            Throw
        End Try
        If TotLoops = 0 Then
            MsgBox("Unable to locate station number.  Recheck the station number.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract GHCN Monthly Station Data")
            FileRead.Close()
            FileClose(1)
            ExtractGHCNMonthly_Exception = 1
            Exit Sub
        Else
            ' Reset so the second pass can reuse it as the "station already seen" flag.
            TotLoops = 0
        End If
        'Return to the start of data
        FileRead.DiscardBufferedData()
        FileRead.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        If ExtractGHCNMonthly_RowStart <> 1 Then
            For i = 0 To ExtractGHCNMonthly_RowStart - 2
                SearchText = FileRead.ReadLine
            Next i
        End If

        'Loop through the records till there are no more
        TotResults = StationCount * 12 - 1
        ReDim YearArray(TotResults)
        ReDim MonthArray(TotResults)
        ReDim DataSTotsArr(TotResults)
        Do While FileRead.Peek <> -1
            Try
                'Read a whole record
                SearchText = FileRead.ReadLine
                Dim chars As Char() = SearchText.ToCharArray()

                Dim SearchTotalS As String = CStr(chars(0)) + CStr(chars(1)) + CStr(chars(2)) + CStr(chars(3)) + CStr(chars(4)) + CStr(chars(5)) + CStr(chars(6)) + CStr(chars(7)) + CStr(chars(8)) + CStr(chars(9)) + CStr(chars(10))
                Dim SearchTotalD As Long = CLng(SearchTotalS)

                'Get the year of the station
                Select Case ExtractGHCNMonthly_DataType
                    Case 1
                        ' The year sits in columns 11-14 for temperature but 12-15 for
                        ' precipitation. It is parsed for every line read, so a bad year on any
                        ' line before the stop ends the run.
                        YearS = CInt(CStr(chars(11)) + CStr(chars(12)) + CStr(chars(13)) + CStr(chars(14)))
                    Case 2
                        YearS = CInt(CStr(chars(12)) + CStr(chars(13)) + CStr(chars(14)) + CStr(chars(15)))
                End Select


                'Check to see if the right station number was located
                If SearchTotalD = CDbl(ExtractGHCNMonthly_StationNumberText) Then
                    TotLoops = 1
                    Select Case ExtractGHCNMonthly_DataType
                        Case 1
                            'Start at the first character for the month and get the month and data out
                            i = 19
                            'Loop through every month till December
                            For MonthS = 1 To 12
                                YearArray(Row) = YearS
                                MonthArray(Row) = MonthS

                                SearchText = CStr(chars(i)) + CStr(chars(i + 1)) + CStr(chars(i + 2)) + CStr(chars(i + 3)) + CStr(chars(i + 4))
                                AnnualTotalD = CDbl(SearchText)

                                Select Case AnnualTotalD = -9999 'if exactly -9999, which is not a valid value it is changed to -99
                                    Case True
                                        DataSTotsArr(Row) = -99
                                    Case False
                                        AnnualTotalD = CDbl((CDbl(AnnualTotalD)) / 100)
                                        DataSTotsArr(Row) = AnnualTotalD
                                End Select

                                Row = Row + 1
                                'Add 8 to the search char to go from the last char grabbed to the start of the next month data
                                i = i + 8
                            Next MonthS
                        Case 2
                            'Start at the first character for the month and get the month and data out
                            i = 16
                            'Loop through every month till December
                            For MonthS = 1 To 12
                                YearArray(Row) = YearS
                                MonthArray(Row) = MonthS

                                SearchText = CStr(chars(i)) + CStr(chars(i + 1)) + CStr(chars(i + 2)) + CStr(chars(i + 3)) + CStr(chars(i + 4))
                                AnnualTotalD = CDbl(SearchText)

                                Select Case AnnualTotalD = -9999 'if exactly -9999, which is not a valid value it is changed to -99
                                    Case True
                                        DataSTotsArr(Row) = -99
                                    Case False
                                        Select Case AnnualTotalD = -8888 'if exactly -8888, which is data missing, traces of precip, it is changed to 0
                                            Case True
                                                DataSTotsArr(Row) = 0
                                            Case False
                                                AnnualTotalD = CDbl((CDbl(AnnualTotalD)) / 10)
                                                DataSTotsArr(Row) = AnnualTotalD
                                        End Select
                                End Select

                                Row = Row + 1
                                'Add 5 to the search char to go from the last char grabbed to the start of the next month data
                                i = i + 5
                            Next MonthS
                    End Select

                    SuccessCount = SuccessCount + 1
                    'Calculate the percentage complete
                    PercentComplete = CInt(((SuccessCount / StationCount) * 100))
                    BackgroundRun.ReportProgress(PercentComplete)
                End If

                'If there are more station data for the same station, exit out.
                If SearchTotalD <> ExtractGHCNMonthly_StationNumber And TotLoops = 1 Then
                    Exit Do
                End If

            Catch ex As Exception
                ' YearS stays 0 until a year has been parsed, which is how an error near the
                ' header is told apart from one inside the data.
                If YearS <> 0 Then
                    MsgBox("Error reading the temperature data file at or near the following Year:  " + CStr(YearS) + ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract GHCN Monthly Station Data")
                Else
                    MsgBox("Error reading the temperature data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract GHCN Monthly Station Data")
                End If

                FileRead.Close()
                FileClose(1)
                ExtractGHCNMonthly_Exception = 1
                Exit Sub
            End Try
        Loop

        ' Every conversion skips values stored as -99, so that marker is written unchanged in
        ' every unit; the 0 stored for -8888 also stays 0.
        Select Case ExtractGHCNMonthly_DataType
            Case 1
                Select Case ExtractGHCNMonthly_OutputUnits
                    Case 1
                        ' Degrees Celsius are the stored values rounded to one decimal.
                        For i = 0 To TotResults
                            PrintLine(1, CStr(YearArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(MonthArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(Math.Round(DataSTotsArr(i), 1)))
                        Next
                    Case 2
                        For i = 0 To TotResults
                            If DataSTotsArr(i) <> -99 Then
                                ' For degrees Fahrenheit each stored Celsius value goes through
                                ' DegCDegF before rounding.
                                DataSTotsArr(i) = DegCDegF(DataSTotsArr(i))
                            End If
                            PrintLine(1, CStr(YearArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(MonthArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(Math.Round(DataSTotsArr(i), 1)))
                        Next
                End Select
            Case 2
                Select Case ExtractGHCNMonthly_OutputUnits
                    Case 1
                        For i = 0 To TotResults
                            If DataSTotsArr(i) <> -99 Then
                                ' Stored millimetres are divided by 25.4 for inches: 25.4 mm
                                ' becomes 1, and the next case gives 2.54 cm.
                                DataSTotsArr(i) = DataSTotsArr(i) / 25.4
                            End If
                            PrintLine(1, CStr(YearArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(MonthArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(Math.Round(DataSTotsArr(i), 2)))
                        Next
                    Case 2
                        For i = 0 To TotResults
                            If DataSTotsArr(i) <> -99 Then
                                DataSTotsArr(i) = DataSTotsArr(i) / 10
                            End If
                            PrintLine(1, CStr(YearArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(MonthArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(Math.Round(DataSTotsArr(i), 2)))
                        Next
                    Case 3
                        ' Millimetres are written as stored, rounded to two decimals.
                        For i = 0 To TotResults
                            PrintLine(1, CStr(YearArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(MonthArray(i)) + Microsoft.VisualBasic.Chr(9) + CStr(Math.Round(DataSTotsArr(i), 2)))
                        Next
                End Select
        End Select

        FileRead.Close()
        FileClose(1)
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' A rethrown exception from DoWork arrives as e.Error rather than through the flag, so
        ' both paths end in "Run Failed"; the button and progress bar are reset either way.
        If e.Error IsNot Nothing Then ExtractGHCNMonthly_Exception = 1
        Select Case ExtractGHCNMonthly_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select

        Run.Enabled = True
        ProgressBar.Value = 0
    End Sub

    Private Sub ExtractGHCNMonthly_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ExtractGHCNMonthlyDisp = 0
    End Sub
End Class
