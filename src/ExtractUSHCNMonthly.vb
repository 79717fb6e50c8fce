' Converts a fixed-width monthly station file into a tab-separated Year, Month, value table, for
' either temperature or precipitation. The dialog and text-change handlers store the chosen paths,
' first data row and header in private fields. Run validates those fields, fixes the data type and
' output units, then starts BackgroundRun. The worker parses every line after the skipped rows
' into twelve monthly values, converts the units, writes the output file and reports progress once
' per line. ExtractUSHCNMonthly_Exception carries failure from the worker to the completion
' handler, which sets the status label and re-enables Run.
Option Explicit On

Imports System.IO

Public Class ExtractUSHCNMonthly

    ''' <summary>
    ''' Input path. It is set only by the file dialog, so text typed into InputFileLocation is never
    ''' read.
    ''' </summary>
    Private ExtractUSHCNMonthly_Input As String
    Private ExtractUSHCNMonthly_Output As String
    ''' <summary>
    ''' One-based line number where the data rows start. It holds the last value that parsed, so a
    ''' bad or cleared entry leaves the old number here.
    ''' </summary>
    Private ExtractUSHCNMonthly_RowStart As Integer
    Private ExtractUSHCNMonthly_Header As String
    ''' <summary>
    ''' 1 for temperature, 2 for precipitation, set in Run from the radio buttons.
    ''' </summary>
    Private ExtractUSHCNMonthly_DataType As Integer
    ''' <summary>
    ''' 1, 2 or 3 for the first, second or third output button. For temperature these mean degrees C
    ''' and degrees F; for precipitation they mean inches, cm and mm.
    ''' </summary>
    Private ExtractUSHCNMonthly_OutputUnits As Integer
    ''' <summary>
    ''' 0 for a good run, 1 when the worker catches a read error or an unhandled error reaches
    ''' RunWorkerCompleted. Run resets it to 0 before each run.
    ''' </summary>
    Private ExtractUSHCNMonthly_Exception As Integer

    '----------------------------------------------------------------------------------------------------------------------------------------------------

    'Draws the background
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to light slate gray at
        ' the bottom-right of the client area.
        Dim oBrush As System.Drawing.Drawing2D.LinearGradientBrush = _
          New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Point(0, 0), _
            New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
            Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(oBrush, Me.ClientRectangle)
        ' The brush is built anew on every paint, so it is released right after the fill.
        oBrush.Dispose()
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------------    

    Private Sub ExtractUSHCNMonthly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The starting labels match the temperature units.
        Output1.Text = ChrW(176) & "C"
        Output2.Text = ChrW(176) & "F"
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles FileSelect_Button.Click

        'Stops a preexisting error sign if this button is clicked again
        EntryError.SetError(InputFileLocation, "") : _
        EntryError.SetError(OutputFileLocation, "")

        Dim ExtractUSHCNYearlySel_Input As New OpenFileDialog
        ExtractUSHCNYearlySel_Input.Title = "Select Input File"
        ExtractUSHCNYearlySel_Input.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' Reopens the dialog in the folder of the last chosen file. It checks the text box but
        ' takes the folder from the stored path.
        If Not InputFileLocation.Text = "" Then
            ExtractUSHCNYearlySel_Input.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractUSHCNMonthly_Input)
        End If

        If ExtractUSHCNYearlySel_Input.ShowDialog = Windows.Forms.DialogResult.OK Then : _
          ExtractUSHCNMonthly_Input = ExtractUSHCNYearlySel_Input.FileName : _
          InputFileLocation.Text = ExtractUSHCNMonthly_Input : _
          InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If

    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged

        'Stops a preexisitng error sign if this button is clicked again
        EntryError.SetError(DataRowStart, "")

        ' An empty box is not checked here because Run rejects it. CInt rounds, so "3.6" becomes
        ' 4.
        If Not DataRowStart.Text = "" Then

            Try

                ExtractUSHCNMonthly_RowStart = CInt(DataRowStart.Text)

            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only " & _
                                    "valid characters.")
            End Try

        End If

    End Sub

    Private Sub TempInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempInput.CheckedChanged
        ' Temperature has only two units. The third button is cleared and disabled, and its
        ' selection moves to the first button so that one unit stays chosen.
        If TempInput.Checked Then : Output1.Text = ChrW(176) & "C" : Output2.Text = ChrW(176) & "F"
            Output3.Text = "" : Output3.Enabled = False
            If Output3.Checked Then Output1.Checked = True : Output3.Checked = False
        End If
    End Sub

    Private Sub PrecipInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrecipInput.CheckedChanged
        ' Precipitation turns the third button back on, for millimetres.
        If PrecipInput.Checked Then : Output3.Enabled = True : Output1.Text = "inches" : Output2.Text = "cm" : Output3.Text = "mm"
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click

        'Stops a preexisting error sign if this button is clicked again
        EntryError.SetError(OutputFileLocation, "")

        Dim ExtractUSHCNYearlySel_Output As New SaveFileDialog
        ExtractUSHCNYearlySel_Output.Title = "Select Location and Enter Name for Output File"
        ExtractUSHCNYearlySel_Output.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If Not OutputFileLocation.Text = "" Then
            ExtractUSHCNYearlySel_Output.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractUSHCNMonthly_Output)
        End If

        If ExtractUSHCNYearlySel_Output.ShowDialog = Windows.Forms.DialogResult.OK Then : _
          ExtractUSHCNMonthly_Output = ExtractUSHCNYearlySel_Output.FileName : _
          OutputFileLocation.Text = ExtractUSHCNMonthly_Output : _
          OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If

    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        'Stops a preexisitng error sign if this button is clicked again
        EntryError.SetError(HeaderInfo, "")
        ' The header is stored as typed. Run refuses an empty header.
        ExtractUSHCNMonthly_Header = HeaderInfo.Text

    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        ' In VB, Nothing equals "", so a file that was never chosen is caught here. The checks
        ' stop at the first bad input and mark only that control.
        If ExtractUSHCNMonthly_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.") : Exit Sub
        End If

        If DataRowStart.Text = "" Then
            EntryError.SetError(DataRowStart, "Required input data information missing.") : Exit Sub
        End If

        ' A parse error left by DataRowStart_TextChanged blocks the run.
        If Not EntryError.GetError(DataRowStart) = "" Then
            Exit Sub
        End If

        If ExtractUSHCNMonthly_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.") : Exit Sub
        End If

        ' Compares the two path strings as given.
        If ExtractUSHCNMonthly_Input = ExtractUSHCNMonthly_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.") : Exit Sub
        End If

        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.") : Exit Sub
        End If

        ' Run stays disabled until RunWorkerCompleted, so a second run cannot start while the
        ' worker is busy.
        Run.Enabled = False : ExtractUSHCNMonthly_Exception = 0
        If TempInput.Checked = True Then
            ExtractUSHCNMonthly_DataType = 1
        End If
        If PrecipInput.Checked = True Then
            ExtractUSHCNMonthly_DataType = 2
        End If

        If Output1.Checked = True Then
            ExtractUSHCNMonthly_OutputUnits = 1 'Data values are computed in Celcius or inches and need not be converted
        End If
        If Output2.Checked = True Then
            ExtractUSHCNMonthly_OutputUnits = 2 'Data values are computed in Fahrenheit and cm
        End If
        If Output3.Checked = True Then
            ExtractUSHCNMonthly_OutputUnits = 3 'Data values are computed in milimeters
        End If

        Status_Label.Text = "Status:  Running..."
        BackgroundRun.RunWorkerAsync()

    End Sub

    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork

        'This part of the subroutine connects the program to the input and output files and establishes an output file name
        Dim inputDataset As StreamReader
        inputDataset = New StreamReader(ExtractUSHCNMonthly_Input)
        ' Every PrintLine and FileClose below uses file number 1. If the input can't be opened
        ' here or the output can't be created, the failure happens outside the Try and reaches
        ' RunWorkerCompleted as e.Error.
        FileOpen(1, ExtractUSHCNMonthly_Output, OpenMode.Output)

        ' The output starts with the user's header, a blank line, then the column headings for the
        ' data type.
        PrintLine(1, ExtractUSHCNMonthly_Header) : PrintLine(1, "")

        Select Case ExtractUSHCNMonthly_DataType

            Case 1
                PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Temp")

            Case 2
                PrintLine(1, "Year" & Chr(9) & "Month" & Chr(9) & "Precip")

        End Select

        Dim ADataLine As String
        Dim input As Double

        ' Skips RowStart - 1 lines. With RowStart 4 the loop runs for i = 0 to 2, which skips
        ' three lines. A RowStart of 1 or less skips nothing.
        If Not ExtractUSHCNMonthly_RowStart = 1 Then
            Dim i As Integer
            For i = 0 To ExtractUSHCNMonthly_RowStart - 2
                ADataLine = inputDataset.ReadLine
            Next i
        End If

        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim StationCount As Integer = 0

        'Determines the number of stations (provided only the number of years changes)
        Do Until inputDataset.Peek = -1
            ADataLine = inputDataset.ReadLine
            ' StationCount is the number of lines after the skipped rows. It sizes the arrays and
            ' is the divisor for progress.
            StationCount = StationCount + 1
        Loop
        ' The reader has already buffered up to the end of the file, so its buffer must be
        ' discarded before the seek. Otherwise Peek would still return -1. The header rows are
        ' then skipped a second time.
        inputDataset.DiscardBufferedData() : inputDataset.BaseStream.Seek(0, SeekOrigin.Begin)

        If Not ExtractUSHCNMonthly_RowStart = 1 Then
            Dim i As Integer
            For i = 0 To ExtractUSHCNMonthly_RowStart - 2
                ADataLine = inputDataset.ReadLine
            Next i
        End If

        ' There are twelve slots per line, so 10 lines give indices 0 to 119. With no data lines
        ' this is -1, which makes empty arrays and writes no rows.
        Dim StationCountMonthly As Integer = (StationCount * 12) - 1
        Dim Year(StationCountMonthly) As Integer
        Dim Month(StationCountMonthly) As Integer
        Dim Data(StationCountMonthly) As Double
        Dim CurrentYear As Integer
        Dim CountMonth As Integer
        Dim AVariable As String
        Dim CurrentStationYear As Integer = 0

        Try

            'Modifed this loop so that data is read to the end of the file rather than until the end of the last station year
            Do Until inputDataset.Peek = -1

                'This part of the subroutine identifies key data points and prepares the input rows for the data segregation
                ADataLine = inputDataset.ReadLine : ADataLine.ToCharArray

                ' Positions are zero-based. The year sits at 12 to 15, and each month value is
                ' five characters wide, starting at 17 with a step of 9. The twelfth value
                ' therefore ends at index 120. A shorter line or a non-numeric field throws and
                ' ends up in the Catch.
                CurrentYear = CInt(ADataLine.Chars(12) & ADataLine.Chars(13) & ADataLine.Chars(14) & ADataLine.Chars(15))

                'Computations for initial input setup for the first month
                k = 17
                CountMonth = 1

                ' j is not reset between lines, so line n fills indices 12n to 12n+11.
                Do While CountMonth <= 12

                    'Data segregation
                    Year(j) = CurrentYear : Month(j) = CountMonth

                    'Adjustment for temp or precip
                    AVariable = ADataLine.Chars(k) & ADataLine.Chars(k + 1) & ADataLine.Chars(k + 2) & _
                    ADataLine.Chars(k + 3) & ADataLine.Chars(k + 4)
                    input = CDbl(AVariable)

                    ' -9999 marks a missing value. It becomes -99.0, is left alone by every later
                    ' conversion, and is printed as -99.
                    If input = -9999 Then
                        Data(j) = -99.0
                    Else

                        Select Case ExtractUSHCNMonthly_DataType

                            Case 1
                                ' A raw temperature of 1234 gives 12.34 degrees C.
                                input /= 100
                                Data(j) = input

                            Case 2
                                ' A raw precipitation of 1234 gives 123.4. The output step treats
                                ' this as millimetres.
                                input /= 10
                                Data(j) = input

                        End Select

                    End If

                    'Post-run Housekeeping
                    j = j + 1 : k = k + 9 : CountMonth = CountMonth + 1

                Loop

                CurrentStationYear = CurrentStationYear + 1

                ' Progress is lines done over the line count, so 3 of 12 lines gives 25.
                BackgroundRun.ReportProgress(CInt((CurrentStationYear / StationCount) * 100))

            Loop

        Catch ex As Exception

            ' CurrentYear stays 0 until a year has parsed, so 0 means the first data line failed,
            ' and the message points at the start row.
            If Not CurrentYear = 0 Then
                MsgBox("Error reading the temperature data file at or near the following Year:  " & _
                                   CurrentYear & ".", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, _
                                   "ZALVEBEX Tools - Extract USHCN Monthly Station Data")
            Else
                MsgBox("Error reading the temperature data file near the header.  Make sure " & _
                       "the row where the data start is correct.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, _
                       "ZALVEBEX Tools - Extract USHCN Monthly Station Data")
            End If

            ' The Catch swallows the exception, so e.Error will be Nothing. The files are closed
            ' and the flag is set here so that the completion handler reports a failure.
            inputDataset.Close() : FileClose(1) : ExtractUSHCNMonthly_Exception = 1 : Exit Sub

        End Try

        Select Case ExtractUSHCNMonthly_DataType

            Case 1

                Select Case ExtractUSHCNMonthly_OutputUnits

                    Case 1
                        For j = 0 To StationCountMonthly
                            ' Values are rounded to one decimal, so 12.34 prints as 12.3.
                            PrintLine(1, Year(j) & Chr(9) & Month(j) & Chr(9) & Math.Round(Data(j), 1))
                        Next j

                    Case 2
                        For j = 0 To StationCountMonthly
                            If Not Data(j) = -99 Then
                                ' Missing values are skipped, so -99 is not passed to DegCDegF.
                                Data(j) = DegCDegF(Data(j))
                            End If
                            PrintLine(1, Year(j) & Chr(9) & Month(j) & Chr(9) & Math.Round(Data(j), 1))
                        Next j

                End Select

            Case 2

                Select Case ExtractUSHCNMonthly_OutputUnits

                    Case 1
                        For j = 0 To StationCountMonthly
                            If Not Data(j) = -99 Then
                                ' 123.4 mm divided by 25.4 gives 4.858, which prints as 4.86.
                                Data(j) = Data(j) / 25.4
                            End If
                            PrintLine(1, Year(j) & Chr(9) & Month(j) & Chr(9) & Math.Round(Data(j), 2))
                        Next j

                    Case 2
                        For j = 0 To StationCountMonthly
                            If Not Data(j) = -99 Then
                                ' 123.4 mm divided by 10 gives 12.34 cm.
                                Data(j) = Data(j) / 10
                            End If
                            PrintLine(1, Year(j) & Chr(9) & Month(j) & Chr(9) & Math.Round(Data(j), 2))
                        Next j

                    Case 3
                        For j = 0 To StationCountMonthly
                            ' Millimetres need no conversion and are only rounded to two decimals.
                            PrintLine(1, Year(j) & Chr(9) & Month(j) & Chr(9) & Math.Round(Data(j), 2))
                        Next j

                End Select

        End Select

        ' This close is reached only when parsing succeeded. The Catch path closes the files
        ' itself.
        inputDataset.Close() : FileClose(1)

    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' ReportProgress delivers this on the UI thread, so the progress bar can be set directly.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' Exceptions not caught inside DoWork, such as failing to open either file, arrive here.
        If e.Error IsNot Nothing Then
            ExtractUSHCNMonthly_Exception = 1
        End If

        Select Case ExtractUSHCNMonthly_Exception

            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"

            Case 1
                Status_Label.Text = "Status:  Run Failed"

        End Select

        ' Re-enables Run and clears the bar whether the run succeeded or failed.
        Run.Enabled = True : ProgressBar.Value = 0

    End Sub

    Private Sub ExtractUSHCNMonthly_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Resets the shared ExtractUSHCNMonthlyDisp value to 0 when the form closes.
        ExtractUSHCNMonthlyDisp = 0
    End Sub

End Class
