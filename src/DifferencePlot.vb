' Builds a difference series between two station columns of a tab-delimited data file over two
' date segments, plots both segments on one ZedGraph chart and reports a two-sample t-test on the
' gap between their mean differences. The entry-box handlers parse each box into the private
' fields and flag bad text through the EntryError provider. DrawDifferencePlot, run by the Plot
' button, stops while a required box is empty or any enabled box still carries an error, then
' reads the file once, collects each segment's differences, computes the statistics and draws. The
' format radio buttons decide which month and day boxes take part. The copy, save and print
' buttons are enabled by the first plot that reaches the end of DrawDifferencePlot.
Imports ZedGraph
Imports System.IO
Imports MathNet.Numerics.Distributions
Imports System.Drawing.Printing

Public Class DifferencePlot
    ''' <summary>
    ''' Full path of the chosen data file, set only by the file dialog. It starts as Nothing, which
    ''' the VB comparison with "" treats as empty, so plotting is refused until a file has been
    ''' picked.
    ''' </summary>
    Private DifferencePlot_Input As String
    ''' <summary>
    ''' RowStart is the 1-based line number of the header row. The station numbers are 1-based
    ''' column numbers, so 4 selects the fourth tab-separated field, array index 3, in both the
    ''' header and the data rows.
    ''' </summary>
    Private DifferencePlot_RowStart, DifferencePlot_Station1, DifferencePlot_Station2 As Integer
    Private DifferencePlot_YAxisLabel As String
    ''' <summary>
    ''' Segment 1 bounds as typed. A box that is emptied or disabled leaves its field at the last
    ''' parsed value, which is why DrawDifferencePlot checks the box text, not these fields, for
    ''' presence.
    ''' </summary>
    Private DifferencePlot_StartYear1, DifferencePlot_StartMonth1, DifferencePlot_StartDay1, DifferencePlot_EndYear1, DifferencePlot_EndMonth1, DifferencePlot_EndDay1 As Integer
    ''' <summary>
    ''' Segment 2 bounds under the same rules. DrawDifferencePlot refuses a segment 2 whose start
    ''' falls before segment 1's end.
    ''' </summary>
    Private DifferencePlot_StartYear2, DifferencePlot_StartMonth2, DifferencePlot_StartDay2, DifferencePlot_EndYear2, DifferencePlot_EndMonth2, DifferencePlot_EndDay2 As Integer

    ''' <summary>
    ''' Paints the form background on each repaint before child controls draw over it.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to light slate gray at
        ' the bottom-right corner of the current client area, so it rescales when the form is
        ' resized.
        Dim PlotGradient As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(PlotGradient, Me.ClientRectangle)
        ' A new brush is made on each paint, so it is disposed here rather than kept for the life
        ' of the form.
        PlotGradient.Dispose()
    End Sub

    Private Sub DifferencePlot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Points the form's help provider at SyriZaUG when the window loads.
        Me.SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    ''' <summary>
    ''' Lets the user pick the data file and shows the chosen path in InputFileLocation.
    ''' </summary>
    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' Clears any "Input dataset missing." flag left by an earlier Plot click, so the box shows
        ' no error while a new file is chosen.
        EntryError.SetError(InputFileLocation, "") 'Reset error provider block

        Dim OpenFile As New OpenFileDialog
        With OpenFile
            .Title = "Select Input Data File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            ' The dialog opens in the folder of the previously chosen file only when the path box
            ' is not empty; otherwise it uses the dialog's default folder.
            If InputFileLocation.Text <> "" Then .InitialDirectory = System.IO.Path.GetDirectoryName(DifferencePlot_Input)
            ' Cancelling the dialog leaves both the stored path and the path box unchanged.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                DifferencePlot_Input = .FileName
                InputFileLocation.Text = DifferencePlot_Input
                ' Moves the caret to the end so a long path in a narrow box shows its file name
                ' rather than its drive and folders.
                InputFileLocation.SelectionStart = InputFileLocation.Text.Length
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each numeric entry handler in this form follows the same pattern: clear the box's error,
    ''' skip an empty box, convert the text to an Integer and flag the box if the conversion throws.
    ''' </summary>
    Private Sub DataRowStartEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRowStartEntry.TextChanged
        EntryError.SetError(DataRowStartEntry, "") 'Reset error provider block
        ' An empty box raises no error here and leaves the previous value in the field;
        ' DrawDifferencePlot reports the empty box itself.
        If DataRowStartEntry.Text <> "" Then
            Try
                ' Assigning the text to an Integer field converts it implicitly, so "12a" throws
                ' and is caught below, while "3.6" is rounded and stored as 4 without any error.
                DifferencePlot_RowStart = DataRowStartEntry.Text
            Catch ex As Exception
                ' When the conversion fails the field keeps its previous value, but the flag set
                ' here stays on the box, and DrawDifferencePlot refuses to plot while any enabled
                ' box carries an error.
                EntryError.SetError(DataRowStartEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' No range check is made on the column number; 0 or a column beyond the end of the header line
    ''' fails when DrawDifferencePlot reads the header.
    ''' </summary>
    Private Sub Station1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Station1Entry.TextChanged
        EntryError.SetError(Station1Entry, "") 'Reset error provider block
        If Station1Entry.Text <> "" Then
            Try
                DifferencePlot_Station1 = Station1Entry.Text
            Catch ex As Exception
                EntryError.SetError(Station1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parsed like station 1. Entering the same column as station 1 is accepted and gives a
    ''' difference of zero on each row.
    ''' </summary>
    Private Sub Station2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Station2Entry.TextChanged
        EntryError.SetError(Station2Entry, "") 'Reset error provider block
        If Station2Entry.Text <> "" Then
            Try
                DifferencePlot_Station2 = Station2Entry.Text
            Catch ex As Exception
                EntryError.SetError(Station2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Any text is a valid label, so the value is stored without conversion; an empty box is
    ''' reported only when Plot is clicked.
    ''' </summary>
    Private Sub YAxisEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YAxisEntry.TextChanged
        EntryError.SetError(YAxisEntry, "") 'Reset error provider block
        DifferencePlot_YAxisLabel = YAxisEntry.Text
    End Sub

    ''' <summary>
    ''' Daily data use year, month and day for both segments, so all eight month and day boxes are
    ''' enabled. Only the Checked = True case acts, because the button being unchecked also raises
    ''' its own CheckedChanged event and the newly checked button's handler sets the state.
    ''' </summary>
    Private Sub DailyFormat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DailyFormat.CheckedChanged
        If DailyFormat.Checked = True Then
            StartMonth1Entry.Enabled = True
            StartDay1Entry.Enabled = True
            EndMonth1Entry.Enabled = True
            EndDay1Entry.Enabled = True
            StartMonth2Entry.Enabled = True
            StartDay2Entry.Enabled = True
            EndMonth2Entry.Enabled = True
            EndDay2Entry.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Monthly data use year and month only, so the day boxes are disabled and DrawDifferencePlot
    ''' builds each date with day 1.
    ''' </summary>
    Private Sub MonthlyFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyFormat.CheckedChanged
        If MonthlyFormat.Checked = True Then
            StartMonth1Entry.Enabled = True
            StartDay1Entry.Enabled = False
            EndMonth1Entry.Enabled = True
            EndDay1Entry.Enabled = False
            StartMonth2Entry.Enabled = True
            StartDay2Entry.Enabled = False
            EndMonth2Entry.Enabled = True
            EndDay2Entry.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Annual data use the year boxes alone, so every month and day box is disabled and
    ''' DrawDifferencePlot compares whole years.
    ''' </summary>
    Private Sub AnnualFormat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnnualFormat.CheckedChanged
        If AnnualFormat.Checked = True Then
            StartMonth1Entry.Enabled = False
            StartDay1Entry.Enabled = False
            EndMonth1Entry.Enabled = False
            EndDay1Entry.Enabled = False
            StartMonth2Entry.Enabled = False
            StartDay2Entry.Enabled = False
            EndMonth2Entry.Enabled = False
            EndDay2Entry.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' No range check is made on years here; the year is only required to be numeric.
    ''' </summary>
    Private Sub StartYear1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartYear1Entry.TextChanged
        EntryError.SetError(StartYear1Entry, "") 'Reset error provider block
        If StartYear1Entry.Text <> "" Then
            Try
                DifferencePlot_StartYear1 = StartYear1Entry.Text
            Catch ex As Exception
                EntryError.SetError(StartYear1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 1 start month and flags values outside 1 to 12.
    ''' </summary>
    Private Sub StartMonth1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartMonth1Entry.TextChanged
        EntryError.SetError(StartMonth1Entry, "") 'Reset error provider block
        If StartMonth1Entry.Text <> "" Then
            Try
                DifferencePlot_StartMonth1 = StartMonth1Entry.Text
                ' For example 13 or 0 is stored in the field but flagged, and the flag blocks
                ' plotting through the check in DrawDifferencePlot.
                If DifferencePlot_StartMonth1 > 12 Or DifferencePlot_StartMonth1 < 1 Then
                    EntryError.SetError(StartMonth1Entry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartMonth1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 1 start day.
    ''' </summary>
    Private Sub StartDay1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDay1Entry.TextChanged
        EntryError.SetError(StartDay1Entry, "") 'Reset error provider block
        If StartDay1Entry.Text <> "" Then
            Try
                DifferencePlot_StartDay1 = StartDay1Entry.Text
                ' Only the lower bound is checked here because the highest valid day depends on
                ' the month and, for February, on the year; DrawDifferencePlot applies that upper
                ' limit.
                If DifferencePlot_StartDay1 < 1 Then
                    EntryError.SetError(StartDay1Entry, "Day of the month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartDay1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 1 end year; numeric text only.
    ''' </summary>
    Private Sub EndYear1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndYear1Entry.TextChanged
        EntryError.SetError(EndYear1Entry, "") 'Reset error provider block
        If EndYear1Entry.Text <> "" Then
            Try
                DifferencePlot_EndYear1 = EndYear1Entry.Text
            Catch ex As Exception
                EntryError.SetError(EndYear1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 1 end month with the same 1 to 12 check as the start month.
    ''' </summary>
    Private Sub EndMonth1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndMonth1Entry.TextChanged
        EntryError.SetError(EndMonth1Entry, "") 'Reset error provider block
        If EndMonth1Entry.Text <> "" Then
            Try
                DifferencePlot_EndMonth1 = EndMonth1Entry.Text
                If DifferencePlot_EndMonth1 > 12 Or DifferencePlot_EndMonth1 < 1 Then
                    EntryError.SetError(EndMonth1Entry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndMonth1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 1 end day; the month-dependent upper bound is applied in
    ''' DrawDifferencePlot.
    ''' </summary>
    Private Sub EndDay1Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDay1Entry.TextChanged
        EntryError.SetError(EndDay1Entry, "") 'Reset error provider block
        If EndDay1Entry.Text <> "" Then
            Try
                DifferencePlot_EndDay1 = EndDay1Entry.Text
                If DifferencePlot_EndDay1 < 1 Then
                    EntryError.SetError(EndDay1Entry, "Day of the month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndDay1Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 2 start year; numeric text only.
    ''' </summary>
    Private Sub StartYear2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartYear2Entry.TextChanged
        EntryError.SetError(StartYear2Entry, "") 'Reset error provider block
        If StartYear2Entry.Text <> "" Then
            Try
                DifferencePlot_StartYear2 = StartYear2Entry.Text
            Catch ex As Exception
                EntryError.SetError(StartYear2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 2 start month with the 1 to 12 check.
    ''' </summary>
    Private Sub StartMonth2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartMonth2Entry.TextChanged
        EntryError.SetError(StartMonth2Entry, "") 'Reset error provider block
        If StartMonth2Entry.Text <> "" Then
            Try
                DifferencePlot_StartMonth2 = StartMonth2Entry.Text
                If DifferencePlot_StartMonth2 > 12 Or DifferencePlot_StartMonth2 < 1 Then
                    EntryError.SetError(StartMonth2Entry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartMonth2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 2 start day; only values below 1 are flagged here.
    ''' </summary>
    Private Sub StartDay2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDay2Entry.TextChanged
        EntryError.SetError(StartDay2Entry, "") 'Reset error provider block
        If StartDay2Entry.Text <> "" Then
            Try
                DifferencePlot_StartDay2 = StartDay2Entry.Text
                If DifferencePlot_StartDay2 < 1 Then
                    EntryError.SetError(StartDay2Entry, "Day of the month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartDay2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 2 end year; numeric text only.
    ''' </summary>
    Private Sub EndYear2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndYear2Entry.TextChanged
        EntryError.SetError(EndYear2Entry, "") 'Reset error provider block
        If EndYear2Entry.Text <> "" Then
            Try
                DifferencePlot_EndYear2 = EndYear2Entry.Text
            Catch ex As Exception
                EntryError.SetError(EndYear2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 2 end month with the 1 to 12 check.
    ''' </summary>
    Private Sub EndMonth2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndMonth2Entry.TextChanged
        EntryError.SetError(EndMonth2Entry, "") 'Reset error provider block
        If EndMonth2Entry.Text <> "" Then
            Try
                DifferencePlot_EndMonth2 = EndMonth2Entry.Text
                If DifferencePlot_EndMonth2 > 12 Or DifferencePlot_EndMonth2 < 1 Then
                    EntryError.SetError(EndMonth2Entry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndMonth2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the segment 2 end day; only values below 1 are flagged here.
    ''' </summary>
    Private Sub EndDay2Entry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDay2Entry.TextChanged
        EntryError.SetError(EndDay2Entry, "") 'Reset error provider block
        If EndDay2Entry.Text <> "" Then
            Try
                DifferencePlot_EndDay2 = EndDay2Entry.Text
                If DifferencePlot_EndDay2 < 1 Then
                    EntryError.SetError(EndDay2Entry, "Day of the month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndDay2Entry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The Plot button is the only caller of DrawDifferencePlot in this form.
    ''' </summary>
    Private Sub Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plot.Click
        DrawDifferencePlot()
    End Sub

    ''' <summary>
    ''' Checks the entries, reads the file from the header row to the end, collects the differences
    ''' of each segment between its start and end rows, runs the t-test on the two sets and redraws
    ''' the chart with both segments and the result text. Each failure reports once and returns
    ''' before the chart is touched.
    ''' </summary>
    Private Sub DrawDifferencePlot()
        Dim XDateStart, XDateEnd, ReadDate, XDateStart2, XDateEnd2 As Date
        Dim ReadYear, ReadMonth, ReadDay, CurrentILine, StationIndex As Integer
        Dim Reader, Station1Read, Station2Read As String
        Dim StationDifference, StandardRead1, StandardRead2, T_Test As Double 'Basic Data Reading
        Dim CurrentStatDiff, DifferenceSumSquare As Double 'Accumulate Information to Determine Mean and Standard Deviation
        Dim CurrentStatDiff2, DifferenceSumSquare2, DifferenceMean, DifferenceMean2, CurrentMean As Double 'Accumulate information for the mean and standard deviation for the second segment.
        ' Despite their names, StandardDeviation and StandardDeviation2 end up holding sample
        ' variances and SEMean and SEMean2 the squared standard errors; the square root is taken
        ' only in the t statistic.
        Dim StandardDeviation, StandardDeviation2, SEMean, SEMean2, DegreesFreedom, PValue As Double
        Dim ConfidenceCheck, StatCounter1 As Integer 'Counters and variables.
        Dim Station1(), Station2() As Double 'Difference series of each segment for the student's t-test.

        ' The checks run in a fixed order and the first failure flags its box and returns, so one
        ' click shows at most one new error. Presence is judged from the box text because the
        ' fields keep stale values.
        If DifferencePlot_Input = "" Then 'Checks to insure that the required information was entered.
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        End If
        If DataRowStartEntry.Text = "" Then
            EntryError.SetError(DataRowStartEntry, "Required input data information missing.")
            Exit Sub
        End If
        ' Because of the ElseIf, station 2 is checked only after station 1 is present, which gives
        ' the same result as two separate checks.
        If Station1Entry.Text = "" Then
            EntryError.SetError(Station1Entry, "Required input data information missing.")
            Exit Sub
        ElseIf Station2Entry.Text = "" Then
            EntryError.SetError(Station2Entry, "Required input data information missing.")
            Exit Sub
        End If
        If YAxisEntry.Text = "" Then 'Ensures that the required y-axis label is provided.
            EntryError.SetError(YAxisEntry, "Required y-axis information missing.")
            Exit Sub
        End If
        If StartYear1Entry.Text = "" Then
            EntryError.SetError(StartYear1Entry, "Required start year missing.")
            Exit Sub
        End If
        If StartYear2Entry.Text = "" Then
            EntryError.SetError(StartYear2Entry, "Required start year missing.")
            Exit Sub
        End If
        ' Month boxes are required in daily and monthly formats; in annual format they are
        ' disabled and ignored.
        If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then 'Checks for start month entry.
            If StartMonth1Entry.Text = "" Then
                EntryError.SetError(StartMonth1Entry, "Required start month missing.")
                Exit Sub
            End If
            If StartMonth2Entry.Text = "" Then
                EntryError.SetError(StartMonth2Entry, "Required start month missing.")
                Exit Sub
            End If
        End If
        ' Day boxes are required only in daily format.
        If DailyFormat.Checked = True Then 'Checks for start day entry.
            If StartDay1Entry.Text = "" Then
                EntryError.SetError(StartDay1Entry, "Required start day missing.")
                Exit Sub
            End If
            If StartDay2Entry.Text = "" Then
                EntryError.SetError(StartDay2Entry, "Required start day missing.")
                Exit Sub
            End If
            ' Applies the month-length limit that the day handlers leave out. A month outside 1 to
            ' 12 matches no Case and passes here; its handler flag stops the plot at the error
            ' check further down.
            Select Case DifferencePlot_StartMonth1 'Checks for the validity of specific days.
                Case Is = 1, 3, 5, 7, 8, 10, 12
                    If DifferencePlot_StartDay1 > 31 Then
                        EntryError.SetError(StartDay1Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 4, 6, 9, 11
                    If DifferencePlot_StartDay1 > 30 Then
                        EntryError.SetError(StartDay1Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 2
                    ' For example a start of 2/29/1900 is flagged, because 1900 is not a leap year
                    ' and the limit drops to 28, while 2/29/2000 passes.
                    If System.DateTime.IsLeapYear(DifferencePlot_StartYear1) = True Then
                        If DifferencePlot_StartDay1 > 29 Then
                            EntryError.SetError(StartDay1Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    Else
                        If DifferencePlot_StartDay1 > 28 Then
                            EntryError.SetError(StartDay1Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    End If
            End Select
            ' The same month-length check for the segment 2 start, using segment 2's own year for
            ' February.
            Select Case DifferencePlot_StartMonth2
                Case Is = 1, 3, 5, 7, 8, 10, 12
                    If DifferencePlot_StartDay2 > 31 Then
                        EntryError.SetError(StartDay2Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 4, 6, 9, 11
                    If DifferencePlot_StartDay2 > 30 Then
                        EntryError.SetError(StartDay2Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 2
                    If System.DateTime.IsLeapYear(DifferencePlot_StartYear2) = True Then
                        If DifferencePlot_StartDay2 > 29 Then
                            EntryError.SetError(StartDay2Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    Else
                        If DifferencePlot_StartDay2 > 28 Then
                            EntryError.SetError(StartDay2Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    End If
            End Select
        End If
        ' End years are required in each format, including annual.
        If EndYear1Entry.Text = "" Then
            EntryError.SetError(EndYear1Entry, "Required end year missing.")
            Exit Sub
        End If
        If EndYear2Entry.Text = "" Then
            EntryError.SetError(EndYear2Entry, "Required end year missing.")
            Exit Sub
        End If
        ' End months are required in daily and monthly formats.
        If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
            If EndMonth1Entry.Text = "" Then
                EntryError.SetError(EndMonth1Entry, "Required end month missing.")
                Exit Sub
            End If
            If EndMonth2Entry.Text = "" Then
                EntryError.SetError(EndMonth2Entry, "Required end month missing.")
                Exit Sub
            End If
        End If
        ' End days are required only in daily format, followed by the same month-length checks
        ' used for the start dates.
        If DailyFormat.Checked = True Then
            If EndDay1Entry.Text = "" Then
                EntryError.SetError(EndDay1Entry, "Required end day missing.")
                Exit Sub
            End If
            If EndDay2Entry.Text = "" Then
                EntryError.SetError(EndDay2Entry, "Required end day missing.")
                Exit Sub
            End If
            ' Month-length limit for the segment 1 end day, with February judged by EndYear1.
            Select Case DifferencePlot_EndMonth1 'Checks for the validity of specific days.
                Case Is = 1, 3, 5, 7, 8, 10, 12
                    If DifferencePlot_EndDay1 > 31 Then
                        EntryError.SetError(EndDay1Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 4, 6, 9, 11
                    If DifferencePlot_EndDay1 > 30 Then
                        EntryError.SetError(EndDay1Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 2
                    If System.DateTime.IsLeapYear(DifferencePlot_EndYear1) = True Then
                        If DifferencePlot_EndDay1 > 29 Then
                            EntryError.SetError(EndDay1Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    Else
                        If DifferencePlot_EndDay1 > 28 Then
                            EntryError.SetError(EndDay1Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    End If
            End Select
            ' Month-length limit for the segment 2 end day, with February judged by EndYear2.
            Select Case DifferencePlot_EndMonth2
                Case Is = 1, 3, 5, 7, 8, 10, 12
                    If DifferencePlot_EndDay2 > 31 Then
                        EntryError.SetError(EndDay2Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 4, 6, 9, 11
                    If DifferencePlot_EndDay2 > 30 Then
                        EntryError.SetError(EndDay2Entry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Case Is = 2
                    If System.DateTime.IsLeapYear(DifferencePlot_EndYear2) = True Then
                        If DifferencePlot_EndDay2 > 29 Then
                            EntryError.SetError(EndDay2Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    Else
                        If DifferencePlot_EndDay2 > 28 Then
                            EntryError.SetError(EndDay2Entry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    End If
            End Select
        End If

        ' Refuses to plot while any enabled numeric box still shows a parse or range error.
        ' Disabled boxes are skipped, so an error left on a day box after switching to monthly or
        ' annual format does not block the plot.
        For Each NumberBox As Control In New Control() {DataRowStartEntry, Station1Entry, Station2Entry, StartYear1Entry, StartMonth1Entry, StartDay1Entry, EndYear1Entry, EndMonth1Entry, EndDay1Entry, StartYear2Entry, StartMonth2Entry, StartDay2Entry, EndYear2Entry, EndMonth2Entry, EndDay2Entry}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' The button is disabled while the file is read so it cannot start a second run; every
        ' exit after this point sets it back to "Plot" and enables it again.
        Plot.Text = "Plotting..."
        Plot.Enabled = False

        StatCounter1 = 0
        ' Each array starts with one placeholder element. A length still equal to 1 after reading
        ' means the segment gave at most one valid difference, which the checks after the read
        ' loop reject.
        ReDim Station1(0) 'Resets array for the difference series data.
        ReDim Station2(0) 'Resets array for the difference series data.

        ' These lists feed the two chart curves; they receive one point per collected row,
        ' including gap markers for missing values.
        Dim DifferencePairs As New PointPairList 'Series Pairs of Differences
        Dim DifferencePairs2 As New PointPairList 'Series Pairs of Differences
        ' The distribution is created here but its degrees of freedom are set only after they have
        ' been computed from the data.
        Dim TFracDist As New StudentsTDistribution 'Obtains the values for the student's t-distribution.

        Dim DataLine As StreamReader
        ' The reader stays open until the end of this method, and each early exit from here on
        ' closes it first.
        DataLine = New StreamReader(DifferencePlot_Input)

        ' A start row of 1 skips nothing. Any other value discards RowStart - 1 lines before the
        ' header line below is read.
        If DifferencePlot_RowStart <> 1 Then
            For CurrentILine = 0 To DifferencePlot_RowStart - 2
                Reader = DataLine.ReadLine()
            Next CurrentILine
        End If
        If DailyFormat.Checked = True Then
            ' Built only for daily format; the boxes have already passed the presence and
            ' month-length checks above.
            XDateStart = New Date(DifferencePlot_StartYear1, DifferencePlot_StartMonth1, DifferencePlot_StartDay1) 'Converting to a date format.
            XDateEnd = New Date(DifferencePlot_EndYear1, DifferencePlot_EndMonth1, DifferencePlot_EndDay1)
            XDateStart2 = New Date(DifferencePlot_StartYear2, DifferencePlot_StartMonth2, DifferencePlot_StartDay2)
            XDateEnd2 = New Date(DifferencePlot_EndYear2, DifferencePlot_EndMonth2, DifferencePlot_EndDay2)
        End If
        If MonthlyFormat.Checked = True Then
            ' Monthly dates use day 1 so they compare equal to the row dates built with day 1 in
            ' the read loop.
            XDateStart = New Date(DifferencePlot_StartYear1, DifferencePlot_StartMonth1, 1) 'Converting to a date format.
            XDateEnd = New Date(DifferencePlot_EndYear1, DifferencePlot_EndMonth1, 1)
            XDateStart2 = New Date(DifferencePlot_StartYear2, DifferencePlot_StartMonth2, 1)
            XDateEnd2 = New Date(DifferencePlot_EndYear2, DifferencePlot_EndMonth2, 1)
        End If
        If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
            ' Segment 2 may start on segment 1's end date but not before it. For example with
            ' monthly data, segment 1 ending 12/1990 and segment 2 starting 12/1990 passes, while
            ' a segment 2 start of 11/1990 is refused.
            If System.DateTime.Compare(XDateStart2, XDateEnd) < 0 Then
                MsgBox("Segment 2 should occur after Segment 1.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                Plot.Text = "Plot"
                Plot.Enabled = True
                DataLine.Close()
                Exit Sub
            End If
        Else
            ' Annual format compares years only, so segment 1 ending in 1990 allows segment 2 to
            ' start in 1990 but not in 1989.
            If DifferencePlot_StartYear2 < DifferencePlot_EndYear1 Then
                MsgBox("Segment 2 should occur after Segment 1.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                Plot.Text = "Plot"
                Plot.Enabled = True
                DataLine.Close()
                Exit Sub
            End If
        End If

        ' After the skip above, this line is the header row whose labels name the two stations in
        ' the chart title.
        Reader = DataLine.ReadLine()
        Try
            ' A file that ends before this line leaves Reader empty and lands in the Catch.
            Dim InputLabels() As String = Reader.Split(ControlChars.Tab)
            ' The 1-based column numbers are shifted to 0-based indexes; station 4 reads
            ' InputLabels(3). An index outside the split array throws and lands in the Catch.
            Station1Read = InputLabels(DifferencePlot_Station1 - 1)
            Station2Read = InputLabels(DifferencePlot_Station2 - 1)
        Catch ex As Exception
            MsgBox("Error reading the input data near the header.  Make sure the row where the data start and the station columns are correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
            Plot.Text = "Plot"
            Plot.Enabled = True
            DataLine.Close()
            Exit Sub
        End Try

        ' StationIndex is the next free slot in the array of the segment being collected.
        StationIndex = 0

        If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
            Try
                ' Peek returns -1 at the end of the stream, so every remaining line after the
                ' header is read, including lines past segment 2's end.
                Do While DataLine.Peek <> -1
                    Reader = DataLine.ReadLine()
                    Dim InputLine() As String = Reader.Split(ControlChars.Tab)

                    ' Data rows hold the year in column 0, the month in column 1 and, for daily
                    ' data, the day in column 2. Non-numeric text or a short line throws and is
                    ' handled by the Catch below.
                    ReadYear = InputLine(0)
                    ReadMonth = InputLine(1)
                    If DailyFormat.Checked = True Then
                        ReadDay = InputLine(2)
                        ' An impossible date in the file, such as 2/30, makes the Date constructor
                        ' throw, which is also reported by the Catch below.
                        ReadDate = New Date(ReadYear, ReadMonth, ReadDay)
                    End If
                    If MonthlyFormat.Checked = True Then
                        ReadDate = New Date(ReadYear, ReadMonth, 1)
                    End If

                    ' Collection starts only on a row whose date equals the start date exactly. If
                    ' no row has that date the segment stays empty and the missing-data message
                    ' after the loop is shown.
                    If System.DateTime.Compare(ReadDate, XDateStart) = 0 Then 'Determine if it is time to start accumulating the statistical information
                        StatCounter1 = 1
                        ConfidenceCheck = 1 'Used for the t-test to determine if this is the first series or the second.
                        ' Resetting the index makes the segment's array refill from slot 0,
                        ' replacing the placeholder element.
                        StationIndex = 0
                    End If
                    ' This check runs after the segment 1 check, so on a row matching both start
                    ' dates the row is assigned to segment 2.
                    If System.DateTime.Compare(ReadDate, XDateStart2) = 0 Then
                        StatCounter1 = 1
                        ConfidenceCheck = 2
                        StationIndex = 0
                    End If
                    ' StatCounter1 is 1 only between a start row and the matching end row; rows
                    ' outside the segments are read but ignored.
                    If StatCounter1 = 1 Then
                        ' The station values are converted to Double here; non-numeric text throws
                        ' into the Catch.
                        StandardRead1 = InputLine(DifferencePlot_Station1 - 1) 'Reads in the value for the selected station
                        StandardRead2 = InputLine(DifferencePlot_Station2 - 1)
                        StationDifference = StandardRead1 - StandardRead2
                        ' -99 marks a missing reading. For example 12.5 and -99 give no difference
                        ' for the t-test; the row only adds a gap to the chart.
                        If StandardRead1 <> -99 And StandardRead2 <> -99 Then
                            Select Case ConfidenceCheck
                                Case Is = 1
                                    ' ReDim Preserve grows the array by one for each valid row, so
                                    ' after three valid rows it holds indexes 0 to 2 and its
                                    ' length equals the number of values.
                                    ReDim Preserve Station1(StationIndex) 'Increments the array used in the student's t-test.
                                    Station1(StationIndex) = StationDifference
                                    ' Daily and monthly points use the OLE Automation date number
                                    ' as x, matching the date axis set up below.
                                    DifferencePairs.Add(ReadDate.ToOADate, StationDifference)
                                Case Is = 2
                                    ReDim Preserve Station2(StationIndex)
                                    Station2(StationIndex) = StationDifference
                                    DifferencePairs2.Add(ReadDate.ToOADate, StationDifference)
                            End Select
                            ' The index moves only for valid rows, so missing readings leave no
                            ' holes in the t-test arrays.
                            StationIndex = StationIndex + 1
                        Else 'A station value equal to -99 is missing.
                            Select Case ConfidenceCheck
                                Case Is = 1
                                    ' ZedGraph treats Double.MaxValue as a missing point, so the
                                    ' curve breaks at this date instead of drawing through a
                                    ' value.
                                    DifferencePairs.Add(ReadDate.ToOADate, Double.MaxValue)
                                Case Is = 2
                                    DifferencePairs2.Add(ReadDate.ToOADate, Double.MaxValue)
                            End Select
                        End If
                    End If

                    ' The end date of the segment being collected stops collection. The end row itself
                    ' has already been collected, because this check comes after the read. Where
                    ' segment 2 starts on segment 1's end date, that row belongs to segment 2.
                    If ConfidenceCheck = 1 And System.DateTime.Compare(ReadDate, XDateEnd) = 0 Or ConfidenceCheck = 2 And System.DateTime.Compare(ReadDate, XDateEnd2) = 0 Then 'Determine if it is time to stop accumulating the statistical information.
                        ' In the condition above And binds tighter than Or, so it reads as segment
                        ' 1 at its end date or segment 2 at its end date. After this reset, rows
                        ' are ignored until segment 2's start date is reached.
                        StatCounter1 = 0
                        StationIndex = 0
                    End If
                Loop
            Catch ex As Exception
                ' ReadYear is an Integer, so comparing it with Nothing tests against 0, meaning no
                ' data row got as far as its year. The values shown are the last ones parsed,
                ' which may come from the previous row if the failure happens partway through a
                ' line.
                If ReadYear <> Nothing Then
                    If DailyFormat.Checked = True Then
                        MsgBox("Error reading the input data near the following Year/Month/Day:  " & ReadYear & "/" & ReadMonth & "/" & ReadDay & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                    ElseIf DailyFormat.Checked = False Then
                        MsgBox("Error reading the input data near the following Year/Month:  " & ReadYear & "/" & ReadMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                    End If
                Else
                    ' A year of 0 means the first data row after the header failed, which usually
                    ' points to a wrong start row.
                    MsgBox("Error reading the input data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                End If
                Plot.Text = "Plot"
                Plot.Enabled = True
                DataLine.Close()
                Exit Sub
            End Try
        Else
            Try
                ' The annual loop mirrors the one above but reads only the year from column 0 and
                ' compares plain integers instead of dates.
                Do While DataLine.Peek <> -1
                    Reader = DataLine.ReadLine()
                    Dim InputLine() As String = Reader.Split(ControlChars.Tab)
                    ReadYear = InputLine(0)
                    ' For example with StartYear1 1950, collection for segment 1 begins on the row
                    ' whose year column reads 1950.
                    If ReadYear = DifferencePlot_StartYear1 Then 'Determine if it is time to start accumulating the statistical information.
                        StatCounter1 = 1
                        ConfidenceCheck = 1
                        StationIndex = 0
                    End If
                    If ReadYear = DifferencePlot_StartYear2 Then
                        StatCounter1 = 1
                        ConfidenceCheck = 2
                        StationIndex = 0
                    End If

                    If StatCounter1 = 1 Then 'Accumulates statistical information for the series.
                        StandardRead1 = InputLine(DifferencePlot_Station1 - 1)
                        StandardRead2 = InputLine(DifferencePlot_Station2 - 1)
                        StationDifference = StandardRead1 - StandardRead2

                        If StandardRead1 <> -99 And StandardRead2 <> -99 Then
                            Select Case ConfidenceCheck
                                Case Is = 1
                                    ReDim Preserve Station1(StationIndex) 'Increments the array used in the student's t-test.
                                    Station1(StationIndex) = StationDifference
                                    ' Annual points use the year itself as x, matching the linear
                                    ' axis set up below.
                                    DifferencePairs.Add(ReadYear, StationDifference)
                                Case Is = 2
                                    ReDim Preserve Station2(StationIndex)
                                    Station2(StationIndex) = StationDifference
                                    DifferencePairs2.Add(ReadYear, StationDifference)
                            End Select
                            StationIndex = StationIndex + 1
                        Else
                            Select Case ConfidenceCheck
                                Case Is = 1
                                    DifferencePairs.Add(ReadYear, Double.MaxValue)
                                Case Is = 2
                                    DifferencePairs2.Add(ReadYear, Double.MaxValue)
                            End Select
                        End If
                    End If

                    ' Same grouping as the date case: And binds before Or, so each segment stops
                    ' only at its own end year.
                    If ConfidenceCheck = 1 And ReadYear = DifferencePlot_EndYear1 Or ConfidenceCheck = 2 And ReadYear = DifferencePlot_EndYear2 Then 'Determine if it is time to stop accumulating the statistical information.
                        StatCounter1 = 0
                        StationIndex = 0 'Resets the index used in the student's t-test.
                    End If
                Loop
            Catch ex As Exception
                ' As above, a year of 0 means no data row parsed its year.
                If ReadYear <> Nothing Then
                    MsgBox("Error reading the input data near the following Year:  " & ReadYear & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                Else
                    MsgBox("Error reading the input data near the header.  Make sure the row where the data start is correct.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
                End If
                Plot.Text = "Plot"
                Plot.Enabled = True
                DataLine.Close()
                Exit Sub
            End Try
        End If

        ' Length 1 means zero or one valid differences were collected. One value is refused as
        ' well, which also keeps the (n - 1) divisors below from being zero.
        If Station1.Length = 1 Then
            MsgBox("Unable to perform difference series due to missing station data in Segment 1.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
            Plot.Text = "Plot"
            Plot.Enabled = True
            DataLine.Close()
            Exit Sub
        End If
        ' The same minimum of two valid differences applies to segment 2.
        If Station2.Length = 1 Then
            MsgBox("Unable to perform difference series due to missing station data in Segment 2.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Difference Series Plot")
            Plot.Text = "Plot"
            Plot.Enabled = True
            DataLine.Close()
            Exit Sub
        End If

        ' Accumulates the sum and the sum of squares of segment 1's differences in one pass; only
        ' valid values were stored, so every element counts.
        For CurrentILine = 0 To Station1.Length - 1
            CurrentStatDiff = CurrentStatDiff + Station1(CurrentILine)
            DifferenceSumSquare = DifferenceSumSquare + Math.Pow(Station1(CurrentILine), 2)
        Next
        For CurrentILine = 0 To Station2.Length - 1
            CurrentStatDiff2 = CurrentStatDiff2 + Station2(CurrentILine)
            DifferenceSumSquare2 = DifferenceSumSquare2 + Math.Pow(Station2(CurrentILine), 2)
        Next
        ' Sample means of the two difference series.
        DifferenceMean = CurrentStatDiff / Station1.Length
        DifferenceMean2 = CurrentStatDiff2 / Station2.Length
        ' The tested quantity is the change in mean difference between the segments; for example
        ' means of 1.5 and 0.5 give 1.0.
        CurrentMean = DifferenceMean - DifferenceMean2

        'Two-sample t-test of the mean difference between the segments.
        StandardDeviation = (DifferenceSumSquare - (Math.Pow(CurrentStatDiff, 2) / Station1.Length)) / (Station1.Length - 1)
        ' Both lines use variance = (sum of squares - sum squared / n) / (n - 1). For the values
        ' 1, 2 and 3 this is (14 - 36 / 3) / 2 = 1.
        StandardDeviation2 = (DifferenceSumSquare2 - (Math.Pow(CurrentStatDiff2, 2) / Station2.Length)) / (Station2.Length - 1)
        ' Dividing each variance by its count gives the squared standard error of each mean.
        SEMean = StandardDeviation / Station1.Length
        SEMean2 = StandardDeviation2 / Station2.Length
        ' Welch-Satterthwaite degrees of freedom. For example squared standard errors of 0.5 and
        ' 0.5 with 11 values each give 1.0 / (0.025 + 0.025) = 20.
        DegreesFreedom = (Math.Pow((SEMean + SEMean2), 2)) / ((Math.Pow(SEMean, 2) / (Station1.Length - 1)) + (Math.Pow(SEMean2, 2) / (Station2.Length - 1)))
        ' Fractional degrees of freedom are cut down to a whole number, so 20.7 becomes 20, before
        ' being passed to the distribution.
        DegreesFreedom = Math.Truncate(DegreesFreedom)
        ' t is the mean change divided by the square root of the summed squared standard errors.
        T_Test = CurrentMean / Math.Pow((SEMean + SEMean2), 0.5)
        TFracDist.SetDistributionParameters(CInt(DegreesFreedom))
        ' The cumulative distribution gives the lower-tail probability at t.
        PValue = TFracDist.CumulativeDistribution(T_Test)
        ' For positive t the upper tail is used instead, so the value is always the smaller tail.
        ' For example a cumulative value of 0.98 becomes 0.02.
        If T_Test > 0 Then
            PValue = 1 - PValue
        End If
        ' Doubling the single tail gives a two-sided p-value; 0.02 becomes 0.04.
        PValue = PValue * 2

        ' The chart control's existing pane is reused on each plot.
        Dim DifferencePane As GraphPane = DifferenceChart.GraphPane
        ' Removes the curves of any earlier plot so repeated clicks do not stack lines.
        DifferencePane.CurveList.Clear()
        ' Undoes any zoom or pan the user applied to the previous plot before the new axis limits
        ' are set.
        DifferenceChart.ZoomOutAll(DifferencePane)
        DifferenceChart.MasterPane.Border.IsVisible = False
        DifferencePane.Border.IsVisible = False
        DifferencePane.Chart.Border.IsVisible = False

        If DailyFormat.Checked = True Then
            ' Daily titles span from segment 1's start to segment 2's end in month/day/year form.
            DifferencePane.Title.Text = Station1Read & " vs. " & Station2Read & vbCrLf & XDateStart.Month & "/" & XDateStart.Day & "/" & XDateStart.Year & " - " & XDateEnd2.Month & "/" & XDateEnd2.Day & "/" & XDateEnd2.Year
        End If
        If MonthlyFormat.Checked = True Then
            ' Monthly titles use month/year for the same span.
            DifferencePane.Title.Text = Station1Read & " vs. " & Station2Read & vbCrLf & XDateStart.Month & "/" & XDateStart.Year & " - " & XDateEnd2.Month & "/" & XDateEnd2.Year
        End If
        If AnnualFormat.Checked = True Then
            DifferencePane.Title.Text = Station1Read & " vs. " & Station2Read & vbCrLf & DifferencePlot_StartYear1 & " - " & DifferencePlot_EndYear2
        End If
        DifferencePane.Title.FontSpec.Size = 16
        DifferencePane.Title.FontSpec.IsBold = True

        If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
            ' Both segments share one axis from segment 1's start to segment 2's end, so any
            ' period between them appears as empty space.
            DifferencePane.XAxis.Type = AxisType.Date
            DifferencePane.XAxis.Scale.Min = XDateStart.ToOADate
            DifferencePane.XAxis.Scale.Max = XDateEnd2.ToOADate
            If DailyFormat.Checked = True Then
                DifferencePane.XAxis.Scale.MajorUnit = DateUnit.Day
            ElseIf DailyFormat.Checked = False Then
                DifferencePane.XAxis.Scale.MajorUnit = DateUnit.Month
            End If
        Else
            ' Annual data use a plain numeric axis whose values are the years themselves.
            DifferencePane.XAxis.Type = AxisType.Linear
            DifferencePane.XAxis.Scale.Min = DifferencePlot_StartYear1
            DifferencePane.XAxis.Scale.Max = DifferencePlot_EndYear2
        End If
        DifferencePane.XAxis.Scale.FontSpec.Size = 12
        DifferencePane.XAxis.Scale.FontSpec.IsBold = True
        DifferencePane.XAxis.Scale.LabelGap = 0.2
        If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
            DifferencePane.XAxis.Title.Text = "Date"
        Else 'Puts a title on the x-axis in the event that an annual format is used.
            DifferencePane.XAxis.Title.Text = "Year"
        End If
        DifferencePane.XAxis.Title.FontSpec.Size = 14
        DifferencePane.XAxis.Title.FontSpec.IsBold = True
        DifferencePane.XAxis.MajorTic.PenWidth = 2 'Tick width
        DifferencePane.XAxis.MajorTic.IsInside = False
        DifferencePane.XAxis.MajorTic.IsOpposite = False
        DifferencePane.XAxis.MajorTic.Size = 10 'Tick length
        DifferencePane.XAxis.MinorTic.IsAllTics = False 'Remove Subticks
        DifferencePane.X2Axis.MajorTic.IsAllTics = False
        DifferencePane.X2Axis.MinorTic.IsAllTics = False

        DifferencePane.YAxis.Scale.FontSpec.Size = 12
        DifferencePane.YAxis.Scale.FontSpec.IsBold = True
        DifferencePane.YAxis.Scale.LabelGap = 0.2
        DifferencePane.YAxis.Title.Text = DifferencePlot_YAxisLabel
        DifferencePane.YAxis.Title.FontSpec.Size = 14
        DifferencePane.YAxis.Title.FontSpec.IsBold = True
        ' Hides the horizontal line at y = 0, so differences near zero are not drawn over a grid
        ' line.
        DifferencePane.YAxis.MajorGrid.IsZeroLine = False 'Don't zero the x-axis
        DifferencePane.YAxis.MajorTic.PenWidth = 2
        DifferencePane.YAxis.MajorTic.IsInside = False
        DifferencePane.YAxis.MajorTic.IsOpposite = False
        DifferencePane.YAxis.MajorTic.Size = 10
        DifferencePane.YAxis.MinorTic.IsAllTics = False
        DifferencePane.Y2Axis.MajorTic.IsAllTics = False
        DifferencePane.Y2Axis.MinorTic.IsAllTics = False

        ' Segment 1 is drawn in blue and segment 2 in red as lines without markers; a tension of 0
        ' draws straight segments between points, and the gap points break each line.
        Dim DifferenceLine As LineItem = DifferencePane.AddCurve("Segment 1", DifferencePairs, Color.Blue, SymbolType.None)
        DifferenceLine.Line.SmoothTension = 0
        DifferenceLine.Line.Width = 2
        Dim DifferenceLine2 As LineItem = DifferencePane.AddCurve("Segment 2", DifferencePairs2, Color.Red, SymbolType.None)
        DifferenceLine2.Line.SmoothTension = 0
        DifferenceLine2.Line.Width = 2

        DifferencePane.Legend.IsVisible = True
        DifferencePane.Legend.Border.IsVisible = False
        ' The legend naming the two segments sits centered below the chart.
        DifferencePane.Legend.Position = LegendPos.BottomCenter
        DifferencePane.Legend.FontSpec.Size = 10
        DifferencePane.Legend.FontSpec.IsBold = True

        ' Rounding affects only the displayed text; the test has already been computed.
        CurrentMean = Math.Round(CurrentMean, 2)
        PValue = Math.Round(PValue, 4)
        ' A p-value below 0.00005 rounds to 0, for example 0.00003 becomes 0.0000, and is shown as
        ' "p < 0.0001" rather than "p = 0".
        If PValue = 0 Then
            TestResults.Text = "Difference = " & CurrentMean & vbCrLf & vbCrLf & "p < 0.0001"
        Else
            TestResults.Text = "Difference = " & CurrentMean & vbCrLf & vbCrLf & "p = " & PValue
        End If

        ' AxisChange recalculates the axes from the curves and settings above, and Refresh
        ' repaints the control with them.
        DifferencePane.AxisChange()
        DifferenceChart.Refresh()

        ' Runs only on the first plot that reaches this point; later plots find the chart already
        ' visible and the export buttons already enabled.
        If DifferenceChart.Visible = False Then
            DifferenceChart.Visible = True
            ' Under Mono a chart that was hidden when the window opened paints only once it is
            ' added to the window again; on Windows this changes nothing.
            Controls.Remove(DifferenceChart)
            Controls.Add(DifferenceChart)
            CopyBitmap.Enabled = True
            CopyMetafile.Enabled = True
            SaveChart.Enabled = True
            PrintChart.Enabled = True
        End If

        ' The reader is closed only now, after the chart and the results are in place.
        DataLine.Close()
        Plot.Text = "Plot"
        Plot.Enabled = True
    End Sub

    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click
        ' Renders the chart at 2307 by 1500 pixels at 288 dpi, about 8.0 by 5.2 inches, without
        ' anti-aliasing, and puts the bitmap on the clipboard.
        Clipboard.SetImage(DifferenceChart.MasterPane.GetImage(2307, 1500, 288, False))
    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click
        ' A device context from the form's screen surface gives the new metafile its reference
        ' resolution.
        Dim grafx As Graphics = Me.CreateGraphics()
        Dim hdc As IntPtr = grafx.GetHdc()
        ' The metafile is created as EMF only, without EMF+ records.
        Dim img As Imaging.Metafile = New Imaging.Metafile(hdc, Imaging.EmfType.EmfOnly)
        ' The device context is handed back before the screen Graphics is disposed and before
        ' drawing begins on the metafile.
        grafx.ReleaseHdc(hdc)
        grafx.Dispose()
        grafx = Graphics.FromImage(img)
        ' Draws the whole master pane, including its title and legend, into the metafile's own
        ' Graphics.
        DifferenceChart.MasterPane.Draw(grafx)
        ' Disposing the metafile's Graphics ends the recording, so the image is complete before it
        ' leaves this method.
        grafx.Dispose()
        ' Hands the finished metafile and the form's window handle to ClipboardMetafileHelper.
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Handle, img)
    End Sub

    ''' <summary>
    ''' Saves the chart as an image file whose format follows the chosen file name.
    ''' </summary>
    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click
        Dim ChartThumb As New SaveFileDialog
        Dim ChartName As String
        With ChartThumb
            .Title = "Save Difference Series Plot"
            .Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ChartName = .FileName
                ' The format is chosen from the end of the file name without regard to case, so
                ' "Chart.PNG" is saved as PNG; a name ending in any other letters writes no file.
                ' Each branch renders the chart at the same size as the bitmap copy.
                If .FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                    DifferenceChart.MasterPane.GetImage(2307, 1500, 288, False).Save(ChartName, System.Drawing.Imaging.ImageFormat.Bmp)
                End If
                If .FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                    DifferenceChart.MasterPane.GetImage(2307, 1500, 288, False).Save(ChartName, System.Drawing.Imaging.ImageFormat.Gif)
                End If
                If .FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                    DifferenceChart.MasterPane.GetImage(2307, 1500, 288, False).Save(ChartName, System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                If .FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                    DifferenceChart.MasterPane.GetImage(2307, 1500, 288, False).Save(ChartName, System.Drawing.Imaging.ImageFormat.Png)
                End If
                If .FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                    DifferenceChart.MasterPane.GetImage(2307, 1500, 288, False).Save(ChartName, System.Drawing.Imaging.ImageFormat.Tiff)
                End If
            End If
        End With
    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click
        ' Uses the chart control's own print support.
        DifferenceChart.DoPrint()
    End Sub

    ''' <summary>
    ''' Trims the chart's built-in right-click menu each time it is built, leaving its other entries
    ''' in place.
    ''' </summary>
    Private Sub DifferenceChart_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles DifferenceChart.ContextMenuBuilder
        Dim DifferencePlotCopyMenu As System.Windows.Forms.ToolStripMenuItem
        Dim DifferencePlotPageSetupMenu As System.Windows.Forms.ToolStripMenuItem
        Dim DifferencePlotPrintMenu As System.Windows.Forms.ToolStripMenuItem
        Dim DifferencePlotSaveAsMenu As System.Windows.Forms.ToolStripMenuItem
        Dim DifferencePlotDefaultMenu As System.Windows.Forms.ToolStripMenuItem

        ' The built-in entries are found by their Tag strings, which identify them regardless of
        ' their displayed text.
        For Each EditCommand As System.Windows.Forms.ToolStripMenuItem In menuStrip.Items
            If EditCommand.Tag = "copy" Then DifferencePlotCopyMenu = EditCommand
            If EditCommand.Tag = "page_setup" Then DifferencePlotPageSetupMenu = EditCommand
            If EditCommand.Tag = "print" Then DifferencePlotPrintMenu = EditCommand
            If EditCommand.Tag = "save_as" Then DifferencePlotSaveAsMenu = EditCommand
            If EditCommand.Tag = "set_default" Then DifferencePlotDefaultMenu = EditCommand
        Next

        ' Removing the found entries leaves copy, page setup, print, save as and set default out
        ' of the menu.
        menuStrip.Items.Remove(DifferencePlotCopyMenu)
        menuStrip.Items.Remove(DifferencePlotPageSetupMenu)
        menuStrip.Items.Remove(DifferencePlotPrintMenu)
        menuStrip.Items.Remove(DifferencePlotSaveAsMenu)
        menuStrip.Items.Remove(DifferencePlotDefaultMenu)
    End Sub

    Private Sub DifferencePlot_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Resets DifferencePlotDisp to 0 when this window closes.
        DifferencePlotDisp = 0
    End Sub

End Class
