' Converts a fixed-width daily station file into a tab-delimited table with one row per calendar
' day, using this form to collect the paths, the row where data begin, header text and unit
' choices. The picker and text handlers store their values in the form's fields and clear stale
' error marks; Run_Click validates them in a fixed order, turns the radio-button choices into
' integer codes and starts the background worker. The worker reads every input line, gathers each
' month's values in 31-slot arrays, and writes that month out when the year or month changes and
' once more after the last line. Progress and the outcome come back through the worker's events,
' which reset the progress bar, the Run button and the status text.
Imports System.IO
Public Class ExtractGHCNDaily
    ''' <summary>
    ''' Only the file dialogs set these paths, not typing into the text boxes; the worker reads
    ''' them.
    ''' </summary>
    Dim ExtractGHCNDaily_Input, ExtractGHCNDaily_Output As String
    ''' <summary>
    ''' 1-based line number where data begin; the worker skips every line before it.
    ''' </summary>
    Dim ExtractGHCNDaily_RowStart As Integer
    Dim ExtractGHCNDaily_Header As String
    ''' <summary>
    ''' Codes set in Run_Click: TempType 1 gives Min and Max columns and 2 gives one Mean column;
    ''' TempUnits 2 converts to °F; PrecipUnits 1 is inches, 2 is cm and 3 leaves mm.
    ''' </summary>
    Dim ExtractGHCNDaily_TempType, ExtractGHCNDaily_TempUnits, ExtractGHCNDaily_PrecipUnits As Integer
    ''' <summary>
    ''' 0 for success and 1 for failure; set by the worker's catch, or by RunWorkerCompleted when
    ''' the worker threw, and read to choose the status text.
    ''' </summary>
    Dim ExtractGHCNDaily_Exception As Integer
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' The gradient runs diagonally from the top-left to the bottom-right corner and is rebuilt
        ' on each paint, so it follows the current client size.
        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
           New Point(0, 0), _
           New Point(ClientSize.Width, ClientSize.Height), _
           Color.White, Color.LightSlateGray)

        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        ' The brush holds GDI+ resources, so it is released after each paint rather than left to
        ' the finalizer.
        brush.Dispose()
    End Sub

    Private Sub ExtractGHCNDaily_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The degree sign is added in code with ChrW(176) rather than in the designer text.
        OutputDegC.Text = ChrW(176) & "C"
        OutputDegF.Text = ChrW(176) & "F"
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' Choosing a new input clears marks on both path boxes, including the same-path error that
        ' Run_Click puts on the output box.
        EntryError.SetError(InputFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim dlg As New OpenFileDialog()
        dlg.Title = "Select Input File"
        dlg.Filter = "Daily Files (*.dly)|*.dly|Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens in the folder of the input chosen earlier, taken from the stored path that only
        ' this dialog sets.
        If Not InputFileLocation.Text = "" Then dlg.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractGHCNDaily_Input)
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ExtractGHCNDaily_Input = dlg.FileName
            InputFileLocation.Text = ExtractGHCNDaily_Input
            ' Puts the caret after the last character so the end of a long path shows.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If
    End Sub

    Private Sub DataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStart.TextChanged
        EntryError.SetError(DataRowStart, "")
        ' An empty box leaves the stored row start unchanged and shows no error; Run_Click reports
        ' the empty case itself.
        If Not DataRowStart.Text = "" Then
            Try
                ' If parsing fails, ExtractGHCNDaily_RowStart keeps its last valid value. Run does
                ' not start while this error is shown.
                ExtractGHCNDaily_RowStart = CType(DataRowStart.Text, Integer)
            Catch ex As Exception
                EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")
        Dim dlg As New SaveFileDialog()
        dlg.Title = "Select Location and Enter Name for Output File"
        dlg.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens in the folder of the output chosen earlier, taken from the stored path that only
        ' this dialog sets.
        If Not OutputFileLocation.Text = "" Then dlg.InitialDirectory = System.IO.Path.GetDirectoryName(ExtractGHCNDaily_Output)
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ExtractGHCNDaily_Output = dlg.FileName
            OutputFileLocation.Text = ExtractGHCNDaily_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        ' The header is copied on every change, so the field always matches the box when Run is
        ' clicked.
        ExtractGHCNDaily_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' The checks run in this order and only the first failure gets marked, so the user sees
        ' one error at a time. For example, when no input is chosen, the output checks are not
        ' reached.
        If ExtractGHCNDaily_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
        ElseIf (DataRowStart.Text = "") Then
            EntryError.SetError(DataRowStart, "Required input data information missing.")
        ElseIf EntryError.GetError(DataRowStart) <> "" Then
            EntryError.SetError(DataRowStart, "Numerical values are the only valid characters.")
        ElseIf ExtractGHCNDaily_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
        ElseIf ExtractGHCNDaily_Input = ExtractGHCNDaily_Output Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
        ElseIf (HeaderInfo.Text = "") Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
        Else
            ' The button is disabled before RunWorkerAsync so a second click cannot start the
            ' worker while it is busy; RunWorkerCompleted enables it again.
            Run.Enabled = False
            ExtractGHCNDaily_Exception = 0
            ' Radio groups are turned into codes here on the UI thread, so the worker reads plain
            ' fields and never touches controls. If no button in a group is checked, that code
            ' keeps its earlier value.
            If OutputMinMax.Checked = True Then ExtractGHCNDaily_TempType = 1
            If OutputMean.Checked = True Then ExtractGHCNDaily_TempType = 2
            If OutputDegC.Checked = True Then ExtractGHCNDaily_TempUnits = 1
            If OutputDegF.Checked = True Then ExtractGHCNDaily_TempUnits = 2
            If Outputinches.Checked = True Then ExtractGHCNDaily_PrecipUnits = 1
            If Outputcm.Checked = True Then ExtractGHCNDaily_PrecipUnits = 2
            If Outputmm.Checked = True Then ExtractGHCNDaily_PrecipUnits = 3
            Status_Label.Text = "Status:  Running..."
            ' DoWork runs on a pool thread; results return through ProgressChanged and
            ' RunWorkerCompleted.
            BackgroundRun.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Makes two passes over the input: the first counts lines for the progress percentage, and the
    ''' second parses each data line by fixed character positions. A month's values collect in
    ''' arrays indexed by day minus one and are written out when a line with a new year or month
    ''' appears.
    ''' </summary>
    Private Sub BackgroundRun_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundRun.DoWork
        'Create variables
        Dim MinT(30), MaxT(30), MinMaxT, MeanT As Double
        Dim Month, Year, PrevMonth, STBIdx, Idx, HeaderIdx As Integer
        Dim Precip(30), SnowFall(30), SnowDepth(30) As Double
        Dim DataStream As System.IO.StreamReader
        Dim LineCount, Count As Integer
        Dim Line As String
        Dim ObsType As String
        Dim PrevYear As Integer
        ' Stays 0 until the first data line sets PrevYear and PrevMonth, so that line does not
        ' trigger a write of empty arrays.
        Dim FirstRecord As Integer = 0
        Dim PercentComplete As Integer

        'Create output file
        FileOpen(1, ExtractGHCNDaily_Output, OpenMode.Output)
        ' The output holds the user's header, a blank line, then a column heading row that matches
        ' TempType.
        PrintLine(1, ExtractGHCNDaily_Header)
        PrintLine(1, "")
        Select Case ExtractGHCNDaily_TempType
            Case 1 : PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Min" & vbTab & "Max" & vbTab & "Precip" & vbTab & "Snow" & vbTab & "SnowDepth")
            Case 2 : PrintLine(1, "Year" & vbTab & "Month" & vbTab & "Day" & vbTab & "Mean" & vbTab & "Precip" & vbTab & "Snow" & vbTab & "Snow Depth")
        End Select

        'Initialize counter that indicates when a day has data
        For Idx = 0 To 30
            ' Every day starts as -99, so days with no line for an element print as -99.
            MinT(Idx) = -99 : MaxT(Idx) = -99 : Precip(Idx) = -99 : SnowFall(Idx) = -99 : SnowDepth(Idx) = -99
        Next Idx
        'Open input file
        Try
            ' If the input cannot be opened, the output file, already created with its header, is
            ' closed and the error is rethrown. It then reaches RunWorkerCompleted through
            ' e.Error, which marks the run failed.
            DataStream = New StreamReader(ExtractGHCNDaily_Input)
        Catch
            FileClose(1)
            Throw
        End Try
        Count = 0 : LineCount = 0
        ' The first pass only counts lines, to give the progress denominator.
        Do Until DataStream.Peek() = -1
            Line = DataStream.ReadLine
            LineCount = LineCount + 1
        Loop
        ' StreamReader reads ahead of the stream position, so its buffer is discarded along with
        ' the seek. Without that, the second pass would continue from stale buffered text instead
        ' of starting at the file's beginning.
        DataStream.DiscardBufferedData()
        DataStream.BaseStream.Seek(0, SeekOrigin.Begin)
        If Not ExtractGHCNDaily_RowStart = 1 Then
            ' Skips RowStart - 1 lines. Example: RowStart 4 reads and drops 3 lines, and LineCount
            ' falls by 3, so progress reaches 100% on the last data line.
            For HeaderIdx = 0 To ExtractGHCNDaily_RowStart - 2
                Line = DataStream.ReadLine
            Next HeaderIdx
            LineCount = LineCount - (ExtractGHCNDaily_RowStart - 1)
        End If

        'Compute results and fill in output file
        Try
            Do Until DataStream.Peek() = -1
                Line = DataStream.ReadLine
                ' Fixed-width layout: characters 0 to 10 are not read, 11 to 14 hold the year, 15
                ' and 16 the month, 17 to 20 the element code, and from 21 on come 31 fields of 8
                ' characters each, a 5-character value followed by 3 characters the code skips. A
                ' line too short for a position read here raises an index error, which the catch
                ' below handles.
                Dim LineSplit() As Char = Line.ToCharArray
                Year = CType(LineSplit(11) & LineSplit(12) & LineSplit(13) & LineSplit(14), Integer)
                Month = CType(LineSplit(15) & LineSplit(16), Integer)
                ObsType = (LineSplit(17) & LineSplit(18) & LineSplit(19) & LineSplit(20))
                ' In this single-line If, all three assignments run only on the first data line.
                If FirstRecord = 0 Then FirstRecord = 1 : PrevYear = Year : PrevMonth = Month
                ' The check runs before this line's values are stored, so the arrays still hold
                ' only the previous month when they are written.
                If Year <> PrevYear Or Month <> PrevMonth Then
                    ' Only as many rows as the month has days are written. Slots beyond that, such
                    ' as days 29 to 31 of a non-leap February, are ignored; the day written is Idx
                    ' + 1.
                    Select Case PrevMonth
                        Case 1, 3, 5, 7, 8, 10, 12
                            For Idx = 0 To 30
                                If ExtractGHCNDaily_TempType = 1 Then
                                    PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                              Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                Else
                                    ' The mean is taken only when both extremes exist. Example:
                                    ' min 10.0 and max 20.0 give 15.0; if either is -99 the mean
                                    ' is -99, not an average that includes the marker.
                                    If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                                    PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                End If
                            Next Idx
                        Case 4, 6, 9, 11
                            For Idx = 0 To 29
                                If ExtractGHCNDaily_TempType = 1 Then
                                    PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                              Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                Else
                                    If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                                    PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                End If
                            Next Idx
                        Case 2
                            ' Date.IsLeapYear follows Gregorian rules, so February gets 29 rows in
                            ' 2000 and 28 in 1900.
                            If Date.IsLeapYear(PrevYear) Then
                                For Idx = 0 To 28
                                    If ExtractGHCNDaily_TempType = 1 Then
                                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                                  Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                    Else
                                        If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                    End If
                                Next Idx
                            Else
                                For Idx = 0 To 27
                                    If ExtractGHCNDaily_TempType = 1 Then
                                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                                  Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                    Else
                                        If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                                    End If
                                Next Idx
                            End If
                    End Select
                    PrevYear = Year : PrevMonth = Month
                    For Idx = 0 To 30
                        ' The reset keeps one month's values from appearing in days the next month
                        ' has no data for.
                        MinT(Idx) = -99 : MaxT(Idx) = -99 : Precip(Idx) = -99 : SnowFall(Idx) = -99 : SnowDepth(Idx) = -99
                    Next Idx
                End If
                ' Offset of day 1's value; each later day's value starts 8 characters further on.
                STBIdx = 21
                ' Element codes other than these five match no case and store nothing, but the
                ' line still counts toward progress.
                Select Case ObsType
                    Case "TMAX"
                        For Idx = 0 To 30
                            ' The 5 characters are parsed as a number; -9999 is the missing-value
                            ' marker and is stored as -99, the same as an untouched slot.
                            Select Case CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                Case -9999 : MaxT(Idx) = -99
                                Case Else
                                    MinMaxT = CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                    ' Temperatures are stored in tenths of °C. Example: "  123"
                                    ' becomes 12.3 before DegCDegF is applied for TempUnits 2.
                                    MinMaxT = MinMaxT / 10
                                    If ExtractGHCNDaily_TempUnits = 2 Then MinMaxT = DegCDegF(MinMaxT)
                                    MaxT(Idx) = MinMaxT
                            End Select
                            'Increment to the start of the next data value
                            STBIdx = STBIdx + 8
                        Next Idx
                    Case "TMIN"
                        For Idx = 0 To 30
                            Select Case CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                Case -9999 : MinT(Idx) = -99
                                Case Else
                                    MinMaxT = CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                    MinMaxT = MinMaxT / 10
                                    If ExtractGHCNDaily_TempUnits = 2 Then MinMaxT = DegCDegF(MinMaxT)
                                    MinT(Idx) = MinMaxT
                            End Select
                            'Increment to the start of the next data value
                            STBIdx = STBIdx + 8
                        Next Idx
                    Case "PRCP"
                        For Idx = 0 To 30
                            Select Case CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                Case -9999 : Precip(Idx) = -99
                                Case Else
                                    MinMaxT = CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                    ' Precipitation is stored in tenths of mm. Example: 254
                                    ' becomes 25.4 mm, then 1.0 inch for code 1 or 2.54 cm for
                                    ' code 2; code 3 keeps mm.
                                    MinMaxT = MinMaxT / 10
                                    If ExtractGHCNDaily_PrecipUnits = 1 Then MinMaxT = MinMaxT / 25.4
                                    If ExtractGHCNDaily_PrecipUnits = 2 Then MinMaxT = MinMaxT / 10
                                    Precip(Idx) = MinMaxT
                            End Select
                            'Increment to the start of the next data value
                            STBIdx = STBIdx + 8
                        Next Idx
                    Case "SNOW"
                        For Idx = 0 To 30
                            Select Case CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                Case -9999 : SnowFall(Idx) = -99
                                Case Else
                                    ' Snowfall and snow depth are stored in whole mm, so no tenths
                                    ' scaling applies; the unit choice is as for precipitation.
                                    MinMaxT = CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                    ' Example: 50 mm of snowfall becomes about 1.97 inches under
                                    ' code 1 or 5 cm under code 2.
                                    If ExtractGHCNDaily_PrecipUnits = 1 Then MinMaxT = MinMaxT / 25.4
                                    If ExtractGHCNDaily_PrecipUnits = 2 Then MinMaxT = MinMaxT / 10
                                    SnowFall(Idx) = MinMaxT
                            End Select
                            'Increment to the start of the next data value
                            STBIdx = STBIdx + 8
                        Next Idx
                    Case "SNWD"
                        For Idx = 0 To 30
                            Select Case CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                Case -9999 : SnowDepth(Idx) = -99
                                Case Else
                                    MinMaxT = CType(LineSplit(STBIdx) & LineSplit(STBIdx + 1) & LineSplit(STBIdx + 2) & LineSplit(STBIdx + 3) & LineSplit(STBIdx + 4), Double)
                                    If ExtractGHCNDaily_PrecipUnits = 1 Then MinMaxT = MinMaxT / 25.4
                                    If ExtractGHCNDaily_PrecipUnits = 2 Then MinMaxT = MinMaxT / 10
                                    SnowDepth(Idx) = MinMaxT
                            End Select
                            'Increment to the start of the next data value
                            STBIdx = STBIdx + 8
                        Next Idx
                End Select
                Count = Count + 1
                ' Example: after 50 of 200 data lines the percentage is 25.
                PercentComplete = CInt((Count / LineCount) * 100)
                BackgroundRun.ReportProgress(PercentComplete)
            Loop
        Catch ex As Exception
            ' ObsType holds the element code of the last line parsed far enough to set it. When it
            ' is none of these codes, or still unset because the first data line failed early, the
            ' message points at the data-start setting instead.
            If ObsType = "PRCP" Or ObsType = "TMAX" Or ObsType = "TMIN" Or ObsType = "SNOW" Or ObsType = "SNWD" Or ObsType = "TOBS" Then
                MsgBox("Error reading the input data file at or near the following Observation Type/Year/Month:  " & ObsType & "/" & Year & "/" & Month & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract GHCN Daily Station Data")
            Else
                MsgBox("Error reading the input data file near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Extract GHCN Daily Station Data")
            End If
            FileClose(1)
            DataStream.Close()
            ' The error is handled here and not rethrown, so e.Error is Nothing in
            ' RunWorkerCompleted and this flag is what marks the run failed. The rows written so
            ' far stay in the closed output file.
            ExtractGHCNDaily_Exception = 1
            Exit Sub
        End Try

        'Output the last month of data
        Select Case PrevMonth
            ' After the loop the arrays still hold the last month, which no month change has
            ' written out. With no data lines, PrevMonth stays 0, no case matches, and only the
            ' header lines are written.
            Case 1, 3, 5, 7, 8, 10, 12
                For Idx = 0 To 30
                    If ExtractGHCNDaily_TempType = 1 Then
                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                  Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                    Else
                        If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                    End If
                Next Idx
            Case 4, 6, 9, 11
                For Idx = 0 To 29
                    If ExtractGHCNDaily_TempType = 1 Then
                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                  Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                    Else
                        If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                        PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                    End If
                Next Idx
            Case 2
                If Date.IsLeapYear(PrevYear) Then
                    For Idx = 0 To 28
                        If ExtractGHCNDaily_TempType = 1 Then
                            PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                      Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                        Else
                            If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                            PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                        End If
                    Next Idx
                Else
                    For Idx = 0 To 27
                        If ExtractGHCNDaily_TempType = 1 Then
                            PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MinT(Idx), 1) & vbTab & _
                                      Math.Round(MaxT(Idx), 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                        Else
                            If MinT(Idx) = -99 Or MaxT(Idx) = -99 Then MeanT = -99 Else MeanT = (MinT(Idx) + MaxT(Idx)) / 2
                            PrintLine(1, PrevYear & vbTab & PrevMonth & vbTab & Idx + 1 & vbTab & Math.Round(MeanT, 1) & vbTab & Math.Round(Precip(Idx), 2) & vbTab & Math.Round(SnowFall(Idx), 2) & vbTab & Math.Round(SnowDepth(Idx), 2))
                        End If
                    Next Idx
                End If
        End Select

        'Close the files
        FileClose(1)
        DataStream.Close()
    End Sub

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' This handler runs on the thread that started the worker, here the form's UI thread, so
        ' setting the bar is allowed; the values come from the percentage computed in DoWork.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' A thrown exception, such as failing to open the input, arrives in e.Error; read errors
        ' handled inside DoWork set the flag directly instead.
        If e.Error IsNot Nothing Then ExtractGHCNDaily_Exception = 1
        Select Case ExtractGHCNDaily_Exception
            Case 0 : Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1 : Status_Label.Text = "Status:  Run Failed"
        End Select
        Run.Enabled = True
        ' Clears the bar so the next run starts from zero.
        ProgressBar.Value = 0
    End Sub

    Private Sub ExtractGHCNDaily_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ExtractGHCNDailyDisp = 0
    End Sub

End Class
