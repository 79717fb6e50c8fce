' Drives a form that reads a tab-separated text file of station values and draws one black line
' per station on a ZedGraph chart over a chosen date or year range, in a daily, monthly or annual
' layout. Text boxes copy their values into typed fields through their TextChanged handlers and
' flag bad entries on the EntryError provider. DrawSpaghettiPlot does not run while a required box
' is empty or an enabled numeric box still shows an error. The Plot button rebuilds the station
' list from the file's header line. Choosing a station in that list redraws the same data with
' that station's curve in red. After the first complete plot, the copy, save and print buttons
' export the chart's master pane.
Imports ZedGraph
Imports System.IO
Public Class SpaghettiPlots
    ''' <summary>
    ''' Full path of the chosen data file, set by the file dialog. It is opened again on every plot,
    ''' so each redraw rereads the file from disk.
    ''' </summary>
    Dim SpaghettiPlots_Input As String
    ''' <summary>
    ''' One-based line number of the header row that names the stations, with data rows following it
    ''' to the end of the file. For example, 3 means two lines are skipped before the header is
    ''' read.
    ''' </summary>
    Dim SpaghettiPlots_RowStart As Integer
    ''' <summary>
    ''' Number of station columns. It sizes the name array, sets how many curves are drawn and picks
    ''' which header column is probed to check the count.
    ''' </summary>
    Dim SpaghettiPlots_TotalStations As Integer
    Dim SpaghettiPlots_Title As String
    Dim SpaghettiPlots_YAxisLabel As String
    ''' <summary>
    ''' Range limits typed by the user. The month and day fields are used only in the formats that
    ''' enable their boxes, and the annual format uses only the two years.
    ''' </summary>
    Dim SpaghettiPlots_StartYear As Integer
    Dim SpaghettiPlots_StartMonth As Integer
    Dim SpaghettiPlots_StartDay As Integer
    Dim SpaghettiPlots_EndYear As Integer
    Dim SpaghettiPlots_EndMonth As Integer
    Dim SpaghettiPlots_EndDay As Integer
    ''' <summary>
    ''' Set to 0 when the Plot button starts a draw and 1 when a list selection does. Only 0 clears
    ''' and refills the station list, so a selection redraw keeps the list and its selected index.
    ''' </summary>
    Dim SpaghettiPlots_Highlight As Integer
    ''' <summary>
    ''' Paints a diagonal gradient from white at the top-left to light slate gray at the
    ''' bottom-right, sized to the client area at the moment of painting. The Using block disposes
    ''' the brush after each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Using Gradient As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(Gradient, Me.ClientRectangle)
        End Using
    End Sub
    Private Sub SpaghettiPlots_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click
        ' Clears any earlier missing-file error before the dialog opens.
        EntryError.SetError(InputFileLocation, "")
        Dim ofd As New OpenFileDialog()
        ofd.Title = "Select Input Data File"
        ofd.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens the dialog in the folder of the previously chosen file once one has been picked.
        If InputFileLocation.Text <> "" Then
            ofd.InitialDirectory = System.IO.Path.GetDirectoryName(SpaghettiPlots_Input)
        End If
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SpaghettiPlots_Input = ofd.FileName
            InputFileLocation.Text = SpaghettiPlots_Input
            ' Moves the caret to the end so a long path shows its file name rather than its start.
            InputFileLocation.SelectionStart = (InputFileLocation.Text.Length)
        End If
    End Sub

    Private Sub DataRowStartEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRowStartEntry.TextChanged
        ' The error is cleared on each edit and set again only if the new text fails, so the
        ' provider reflects the current text.
        EntryError.SetError(DataRowStartEntry, "")
        ' Empty text leaves the field at its old value; plotting checks for empty boxes
        ' separately.
        If DataRowStartEntry.Text <> "" Then
            Try
                ' VB converts the text to Integer implicitly. Non-numeric text throws before the
                ' assignment, so the field keeps its last good value while the error is shown, and
                ' DrawSpaghettiPlot refuses to plot while that error stands.
                SpaghettiPlots_RowStart = DataRowStartEntry.Text
            Catch ex As Exception
                EntryError.SetError(DataRowStartEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub TotalStationsEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotalStationsEntry.TextChanged
        EntryError.SetError(TotalStationsEntry, "")
        If TotalStationsEntry.Text <> "" Then
            Try
                ' Same pattern as the row start: a failed conversion leaves the old count in place
                ' and flags the box.
                SpaghettiPlots_TotalStations = TotalStationsEntry.Text
            Catch ex As Exception
                EntryError.SetError(TotalStationsEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub TitleEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleEntry.TextChanged
        EntryError.SetError(TitleEntry, "")
        ' Title and y-axis text need no conversion, so the field always mirrors the box. Emptiness
        ' is checked at plot time.
        SpaghettiPlots_Title = TitleEntry.Text
    End Sub

    Private Sub YAxisEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YAxisEntry.TextChanged
        EntryError.SetError(YAxisEntry, "")
        SpaghettiPlots_YAxisLabel = YAxisEntry.Text
    End Sub

    ''' <summary>
    ''' Each format button's handler acts only when its own button becomes checked, because the
    ''' button being unchecked raises CheckedChanged too. The daily format enables the month and day
    ''' boxes for both ends of the range.
    ''' </summary>
    Private Sub DailyFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyFormat.CheckedChanged
        If DailyFormat.Checked = True Then
            StartMonthEntry_Label.Enabled = True
            StartMonthEntry.Enabled = True
            StartDayEntry_Label.Enabled = True
            StartDayEntry.Enabled = True
            EndMonthEntry_Label.Enabled = True
            EndMonthEntry.Enabled = True
            EndDayEntry_Label.Enabled = True
            EndDayEntry.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The monthly format needs months but not days, so the day boxes and their labels are
    ''' disabled. Disabled boxes are skipped by the error check in DrawSpaghettiPlot.
    ''' </summary>
    Private Sub MonthlyFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyFormat.CheckedChanged
        If MonthlyFormat.Checked = True Then
            StartMonthEntry_Label.Enabled = True
            StartMonthEntry.Enabled = True
            StartDayEntry_Label.Enabled = False
            StartDayEntry.Enabled = False
            EndMonthEntry_Label.Enabled = True
            EndMonthEntry.Enabled = True
            EndDayEntry_Label.Enabled = False
            EndDayEntry.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The annual format works from years alone, so every month and day box is disabled.
    ''' </summary>
    Private Sub AnnualFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnualFormat.CheckedChanged
        If AnnualFormat.Checked = True Then
            StartMonthEntry_Label.Enabled = False
            StartMonthEntry.Enabled = False
            StartDayEntry_Label.Enabled = False
            StartDayEntry.Enabled = False
            EndMonthEntry_Label.Enabled = False
            EndMonthEntry.Enabled = False
            EndDayEntry_Label.Enabled = False
            EndDayEntry.Enabled = False
        End If
    End Sub

    Private Sub StartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged
        EntryError.SetError(StartYearEntry, "")
        If StartYearEntry.Text <> "" Then
            Try
                ' The year only has to convert to an integer at this point.
                SpaghettiPlots_StartYear = StartYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartMonthEntry.TextChanged
        EntryError.SetError(StartMonthEntry, "")
        If StartMonthEntry.Text <> "" Then
            Try
                ' The text is stored before the range test, so an entry such as 13 sits in the
                ' field while the box is flagged. The error check in DrawSpaghettiPlot then blocks
                ' plotting.
                SpaghettiPlots_StartMonth = StartMonthEntry.Text
                If SpaghettiPlots_StartMonth > 12 Or SpaghettiPlots_StartMonth < 1 Then
                    EntryError.SetError(StartMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub StartDayEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDayEntry.TextChanged
        EntryError.SetError(StartDayEntry, "")
        If StartDayEntry.Text <> "" Then
            Try
                ' Only the lower bound is checked while typing, because the last valid day depends
                ' on the month and year. The upper bound is checked when plotting.
                SpaghettiPlots_StartDay = StartDayEntry.Text
                If SpaghettiPlots_StartDay < 1 Then
                    EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(StartDayEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged
        EntryError.SetError(EndYearEntry, "")
        If EndYearEntry.Text <> "" Then
            Try
                SpaghettiPlots_EndYear = EndYearEntry.Text
            Catch ex As Exception
                EntryError.SetError(EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndMonthEntry.TextChanged
        EntryError.SetError(EndMonthEntry, "")
        If EndMonthEntry.Text <> "" Then
            Try
                ' Same 1 to 12 range check as the start month.
                SpaghettiPlots_EndMonth = EndMonthEntry.Text
                If SpaghettiPlots_EndMonth > 12 Or SpaghettiPlots_EndMonth < 1 Then
                    EntryError.SetError(EndMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub EndDayEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndDayEntry.TextChanged
        EntryError.SetError(EndDayEntry, "")
        If EndDayEntry.Text <> "" Then
            Try
                ' As for the start day, only values below 1 are flagged here.
                SpaghettiPlots_EndDay = EndDayEntry.Text
                If SpaghettiPlots_EndDay < 1 Then
                    EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(EndDayEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plot.Click
        ' Starts a fresh plot: Highlight 0 makes DrawSpaghettiPlot clear and refill the station
        ' list from the file header.
        SpaghettiPlots_Highlight = 0
        DrawSpaghettiPlot()
    End Sub

    Private Sub StationList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationList.SelectedIndexChanged
        ' Redraws with the list kept. The curve whose index matches the new selection is drawn
        ' red.
        SpaghettiPlots_Highlight = 1
        DrawSpaghettiPlot()
    End Sub

    ''' <summary>
    ''' Validates the form, then handles each station in turn: it rereads the file from the header,
    ''' collects that station's column between the start and end dates, adds it as a curve, and
    ''' rewinds the file. The read-error paths and the normal end both restore the Plot button and
    ''' close the reader.
    ''' </summary>
    Private Sub DrawSpaghettiPlot()
        Dim dtStart As Date
        Dim dtEnd As Date
        'Declarations for Daily/Month and Annual Data
        Dim dtDate As Date
        ' These are declared at method level so the error messages in the catch blocks can report
        ' the last date parts parsed. Those belong to the failing line if parsing got that far,
        ' otherwise to the line before.
        Dim iMonth As Integer
        Dim iDay As Integer
        Dim iYear As Integer
        Dim dHead As Double

        'Check the Form for Required Entries, Print Errors as Necessary
        If SpaghettiPlots_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Exit Sub
        ElseIf DataRowStartEntry.Text = "" Then
            EntryError.SetError(DataRowStartEntry, "Required input data information missing.")
            Exit Sub
        ElseIf TotalStationsEntry.Text = "" Then
            EntryError.SetError(TotalStationsEntry, "Required input data information missing.")
            Exit Sub
        ElseIf TitleEntry.Text = "" Then
            EntryError.SetError(TitleEntry, "Required title information missing.")
            Exit Sub
        ElseIf YAxisEntry.Text = "" Then
            EntryError.SetError(YAxisEntry, "Required y-axis information missing.")
            Exit Sub
        ElseIf StartYearEntry.Text = "" Then
            EntryError.SetError(StartYearEntry, "Required start year missing.")
            Exit Sub
        ElseIf DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
            If StartMonthEntry.Text = "" Then
                EntryError.SetError(StartMonthEntry, "Required start month missing.")
                Exit Sub
            ElseIf EndMonthEntry.Text = "" Then
                EntryError.SetError(EndMonthEntry, "Required end month missing.")
                Exit Sub
            End If
        End If

        If DailyFormat.Checked = True Then
            If StartDayEntry.Text = "" Then
                EntryError.SetError(StartDayEntry, "Required start day missing.")
                Exit Sub
            ElseIf SpaghettiPlots_StartMonth = 1 Or SpaghettiPlots_StartMonth = 3 Or SpaghettiPlots_StartMonth = 5 Or SpaghettiPlots_StartMonth = 7 Or SpaghettiPlots_StartMonth = 8 Or SpaghettiPlots_StartMonth = 10 Or SpaghettiPlots_StartMonth = 12 Then
                If SpaghettiPlots_StartDay > 31 Then
                    EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                    Exit Sub
                End If
            ElseIf SpaghettiPlots_StartMonth = 4 Or SpaghettiPlots_StartMonth = 6 Or SpaghettiPlots_StartMonth = 9 Or SpaghettiPlots_StartMonth = 11 Then
                If SpaghettiPlots_StartDay > 30 Then
                    EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                    Exit Sub
                End If
            ElseIf SpaghettiPlots_StartMonth = 2 Then
                If DateTime.IsLeapYear(SpaghettiPlots_StartYear) Then
                    If SpaghettiPlots_StartDay > 29 Then
                        EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                Else
                    If SpaghettiPlots_StartDay > 28 Then
                        EntryError.SetError(StartDayEntry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' The end-year check comes after the start-day checks, and the whole plotting path runs
        ' inside its Else.
        If EndYearEntry.Text = "" Then
            EntryError.SetError(EndYearEntry, "Required end year missing.")
            Exit Sub
        Else
            If DailyFormat.Checked = True Then
                If EndDayEntry.Text = "" Then
                    EntryError.SetError(EndDayEntry, "Required end day missing.")
                    Exit Sub
                ElseIf SpaghettiPlots_EndMonth = 1 Or SpaghettiPlots_EndMonth = 3 Or SpaghettiPlots_EndMonth = 5 Or SpaghettiPlots_EndMonth = 7 Or SpaghettiPlots_EndMonth = 8 Or SpaghettiPlots_EndMonth = 10 Or SpaghettiPlots_EndMonth = 12 Then
                    If SpaghettiPlots_EndDay > 31 Then
                        EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                ElseIf SpaghettiPlots_EndMonth = 4 Or SpaghettiPlots_EndMonth = 6 Or SpaghettiPlots_EndMonth = 9 Or SpaghettiPlots_EndMonth = 11 Then
                    If SpaghettiPlots_EndDay > 30 Then
                        EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                        Exit Sub
                    End If
                ElseIf SpaghettiPlots_EndMonth = 2 Then
                    If DateTime.IsLeapYear(SpaghettiPlots_EndYear) Then
                        If SpaghettiPlots_EndDay > 29 Then
                            EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    Else
                        If SpaghettiPlots_EndDay > 28 Then
                            EntryError.SetError(EndDayEntry, "Day of the month does not exist.")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Stops silently when any enabled numeric box still carries an error, so a stale field
            ' value behind a bad entry is never plotted. Disabled month and day boxes are ignored
            ' whatever their error text.
            For Each NumberBox As Control In New Control() {DataRowStartEntry, TotalStationsEntry, StartYearEntry, StartMonthEntry, StartDayEntry, EndYearEntry, EndMonthEntry, EndDayEntry}
                If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
            Next
            Plot.Text = "Plotting..."
            ' The button is disabled while the file is read so a second click cannot start another
            ' pass.
            Plot.Enabled = False
            Dim iBeginData As Integer = 0
            ' Holds one name per station, filled from the header line. A count of 0 gives an empty
            ' array and no curves.
            Dim sStations(SpaghettiPlots_TotalStations - 1) As String
            Dim oInput As New StreamReader(SpaghettiPlots_Input)

            If SpaghettiPlots_Highlight = 0 Then
                ' Only a fresh plot rebuilds the list. Clearing it also leaves nothing selected,
                ' so the first drawing has no red curve.
                StationList.Items.Clear()
            End If

            'Reads to the data array
            If SpaghettiPlots_RowStart <> 1 Then
                For i = 0 To SpaghettiPlots_RowStart - 2
                    Dim ReadDataRowStart As String = oInput.ReadLine()
                Next
            End If

            'Determines Start/End Date
            If DailyFormat.Checked = True Then
                ' The dates are built from their year, month and day numbers, whatever the
                ' current culture's date order.
                dtStart = New Date(SpaghettiPlots_StartYear, SpaghettiPlots_StartMonth, SpaghettiPlots_StartDay)
                dtEnd = New Date(SpaghettiPlots_EndYear, SpaghettiPlots_EndMonth, SpaghettiPlots_EndDay)
            End If
            If MonthlyFormat.Checked = True Then
                ' Monthly dates are keyed to the first of each month, so both ends use day 1. The
                ' annual format leaves both dates unset and uses the year fields instead.
                dtStart = New Date(SpaghettiPlots_StartYear, SpaghettiPlots_StartMonth, 1)
                dtEnd = New Date(SpaghettiPlots_EndYear, SpaghettiPlots_EndMonth, 1)
            End If

            'Set up graph
            Dim myPane As GraphPane = SpaghettiChart.GraphPane
            ' Removes the previous curves and any zoom, so the axis limits set below apply to a
            ' clean pane.
            myPane.CurveList.Clear()
            SpaghettiChart.ZoomOutAll(myPane)
            SpaghettiChart.MasterPane.Border.IsVisible = False
            myPane.Border.IsVisible = False
            myPane.Chart.Border.IsVisible = False
            If DailyFormat.Checked = True Then
                ' The title's second line shows the range as month/day/year, for example 1/5/2000
                ' - 3/7/2000.
                myPane.Title.Text = SpaghettiPlots_Title & vbCrLf & dtStart.Month & "/" & dtStart.Day & "/" & dtStart.Year & " - " & dtEnd.Month & "/" & dtEnd.Day & "/" & dtEnd.Year
            End If
            If MonthlyFormat.Checked = True Then
                myPane.Title.Text = SpaghettiPlots_Title & vbCrLf & dtStart.Month & "/" & dtStart.Year & " - " & dtEnd.Month & "/" & dtEnd.Year
            End If
            If AnnualFormat.Checked = True Then
                myPane.Title.Text = SpaghettiPlots_Title & vbCrLf & SpaghettiPlots_StartYear & " - " & SpaghettiPlots_EndYear
            End If
            myPane.Title.FontSpec.Size = 16.0F
            myPane.Title.FontSpec.IsBold = True
            If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
                myPane.XAxis.Type = AxisType.Date
                ' ZedGraph date axes take OLE Automation date numbers, so both these limits and
                ' the point x values below use ToOADate.
                myPane.XAxis.Scale.Min = dtStart.ToOADate
                myPane.XAxis.Scale.Max = dtEnd.ToOADate
                If DailyFormat.Checked = False Then
                    ' Major steps are one month for monthly data and one day for daily data.
                    myPane.XAxis.Scale.MajorUnit = DateUnit.Month
                ElseIf DailyFormat.Checked = True Then
                    myPane.XAxis.Scale.MajorUnit = DateUnit.Day
                End If
            Else
                ' The annual layout plots plain year numbers on a linear axis, for example 1990 to
                ' 2010.
                myPane.XAxis.Type = AxisType.Linear
                myPane.XAxis.Scale.Min = SpaghettiPlots_StartYear
                myPane.XAxis.Scale.Max = SpaghettiPlots_EndYear
            End If
            myPane.XAxis.Scale.FontSpec.Size = 12.0F
            myPane.XAxis.Scale.FontSpec.IsBold = True
            myPane.XAxis.Scale.LabelGap = 0.2F
            If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
                myPane.XAxis.Title.Text = "Date"
            Else
                myPane.XAxis.Title.Text = "Year"
            End If
            myPane.XAxis.Title.FontSpec.Size = 14.0F
            myPane.XAxis.Title.FontSpec.IsBold = True
            myPane.XAxis.MajorTic.PenWidth = 2
            myPane.XAxis.MajorTic.IsInside = False
            myPane.XAxis.MajorTic.IsOpposite = False
            myPane.XAxis.MajorTic.Size = 10
            ' Turns off minor tics on the bottom axis and all tics on the top axis; the y axes get
            ' the same treatment below.
            myPane.XAxis.MinorTic.IsAllTics = False
            myPane.X2Axis.MajorTic.IsAllTics = False
            myPane.X2Axis.MinorTic.IsAllTics = False

            myPane.YAxis.Scale.FontSpec.Size = 12.0F
            myPane.YAxis.Scale.FontSpec.IsBold = True
            myPane.YAxis.Scale.LabelGap = 0.2F
            myPane.YAxis.Title.Text = SpaghettiPlots_YAxisLabel
            myPane.YAxis.Title.FontSpec.Size = 14.0F
            myPane.YAxis.Title.FontSpec.IsBold = True
            ' Setting IsZeroLine to false keeps a horizontal line at y = 0 from being drawn across
            ' the data.
            myPane.YAxis.MajorGrid.IsZeroLine = False
            myPane.YAxis.MajorTic.PenWidth = 2
            myPane.YAxis.MajorTic.IsInside = False
            myPane.YAxis.MajorTic.IsOpposite = False
            myPane.YAxis.MajorTic.Size = 10
            myPane.YAxis.MinorTic.IsAllTics = False
            myPane.Y2Axis.MajorTic.IsAllTics = False
            myPane.Y2Axis.MinorTic.IsAllTics = False
            ' The legend is hidden because the stations are named in the list instead.
            myPane.Legend.IsVisible = False

            ' Makes one pass over the file per station: read the header, collect that station's
            ' column, add a curve, then rewind.
            For iStationStart As Integer = 0 To SpaghettiPlots_TotalStations - 1
                ' Reset for each station so collection stays off until the start-date row is seen.
                iBeginData = 0
                Dim dataln As String = oInput.ReadLine()
                Dim DataLns As String = dataln
                Dim DataStr() As String
                ' Probes the last column the daily layout needs: three date columns plus N
                ' stations puts the last at index N+2, e.g. N=4 needs index 6. A shorter header,
                ' or none because the file ends first, throws and is reported as a station-count
                ' mismatch.
                Try
                    DataStr = DataLns.Split(vbTab)
                    If DailyFormat.Checked = True Then
                        sStations(iStationStart) = DataStr(SpaghettiPlots_TotalStations + 2)
                    ElseIf MonthlyFormat.Checked = True Then
                        sStations(iStationStart) = DataStr(SpaghettiPlots_TotalStations + 1)
                    Else
                        sStations(iStationStart) = DataStr(SpaghettiPlots_TotalStations)
                    End If
                Catch ex As Exception
                    MsgBox("The number of input stations input does not match the input file.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Spaghetti Plot")
                    Plot.Text = "Plot"
                    Plot.Enabled = True
                    oInput.Close()
                    Exit Sub
                End Try
                ' Station i's name sits after the date columns: index i+3 for daily data (year,
                ' month, day), i+2 for monthly and i+1 for annual. With daily data, station 0 is
                ' column 3.
                If DailyFormat.Checked = True Then
                    sStations(iStationStart) = DataStr(iStationStart + 3)
                End If
                If MonthlyFormat.Checked = True Then
                    sStations(iStationStart) = DataStr(iStationStart + 2)
                End If
                If AnnualFormat.Checked = True Then
                    sStations(iStationStart) = DataStr(iStationStart + 1)
                End If
                If SpaghettiPlots_Highlight = 0 Then
                    StationList.Items.Add(sStations(iStationStart))
                End If

                Dim list1 As PointPairList
                If DailyFormat.Checked = True Or MonthlyFormat.Checked = True Then
                    Try
                        'Daily/Month Data
                        list1 = New PointPairList()
                        ' Reads every data row to the end of the file, even past the end date.
                        ' Peek returns -1 at the end of the stream.
                        While oInput.Peek <> -1
                            Dim FullLine As String = oInput.ReadLine()
                            Dim Data() As String
                            Data = FullLine.Split(vbTab)
                            ' Columns 0 and 1 hold the year and month, and daily data adds the day
                            ' in column 2. Text that does not convert throws and lands in the
                            ' catch below.
                            iYear = Data(0)
                            iMonth = Data(1)
                            If DailyFormat.Checked = False Then
                                dtDate = New Date(iYear, iMonth, 1)
                            ElseIf DailyFormat.Checked = True Then
                                iDay = Data(2)
                                dtDate = New Date(iYear, iMonth, iDay)
                            End If
                            ' Collection starts only on an exact match with the start date. If no
                            ' row carries that date, the curve stays empty.
                            If dtDate = dtStart Then
                                iBeginData = 1
                            End If
                            If DailyFormat.Checked = False Then
                                dHead = Data(iStationStart + 2)
                            ElseIf DailyFormat.Checked = True Then
                                dHead = Data(iStationStart + 3)
                            End If
                            If iBeginData = 1 Then
                                ' A value of -99 in the file marks a missing reading.
                                ' Double.MaxValue is ZedGraph's missing-point value, so the line
                                ' breaks there instead of dropping to -99.
                                If dHead <> -99 Then
                                    list1.Add(dtDate.ToOADate(), dHead)
                                Else
                                    list1.Add(dtDate.ToOADate(), Double.MaxValue)
                                End If
                            End If
                            ' The end test comes after the add, so the end-date row is included.
                            ' For example, start 1/1 and end 1/3 over daily rows gives three
                            ' points.
                            If dtDate = dtEnd Then
                                iBeginData = 0
                            End If
                        End While
                    Catch ex As Exception
                        ' Reports the last date parts parsed, then restores the button and closes
                        ' the reader before leaving.
                        If DailyFormat.Checked = False Then
                            MsgBox("Error reading the input data near the following Year/Month:  " & iYear & "/" & iMonth & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Spaghetti Plot")
                        ElseIf DailyFormat.Checked = True Then
                            MsgBox("Error reading the input data near the following Year/Month/Day:  " & iYear & "/" & iMonth & "/" & iDay & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Spaghetti Plot")
                        End If
                        Plot.Text = "Plot"
                        Plot.Enabled = True
                        oInput.Close()
                        Exit Sub
                    End Try
                Else
                    Try
                        'Annual Data
                        list1 = New PointPairList()
                        While oInput.Peek <> -1
                            Dim FullLine As String = oInput.ReadLine()
                            Dim Data() As String
                            Data = FullLine.Split(vbTab)
                            iYear = Data(0)
                            ' Uses the same start and stop logic keyed on the year alone, with the
                            ' year number as x. For example, start 1990 and end 1992 gives points
                            ' for 1990, 1991 and 1992.
                            If iYear = SpaghettiPlots_StartYear Then
                                iBeginData = 1
                            End If
                            dHead = Data(iStationStart + 1)
                            If iBeginData = 1 Then
                                If dHead <> -99 Then
                                    list1.Add(iYear, dHead)
                                Else
                                    list1.Add(iYear, Double.MaxValue)
                                End If
                            End If
                            If iYear = SpaghettiPlots_EndYear Then
                                iBeginData = 0
                            End If
                        End While
                    Catch ex As Exception
                        MsgBox("Error reading the input data near the following Year:  " & iYear & ".", MsgBoxStyle.Critical, "ZALVEBEX Tools - Spaghetti Plot")
                        Plot.Text = "Plot"
                        Plot.Enabled = True
                        oInput.Close()
                        Exit Sub
                    End Try
                End If

                ' Every curve starts black with no symbols; the highlight pass below recolours
                ' one.
                myPane.AddCurve(sStations(iStationStart), list1, Color.Black, SymbolType.None)

                ' DiscardBufferedData must come before the seek, or the reader would keep
                ' returning text already buffered from the old position. The lines before the
                ' header are skipped again so the next pass reads the header first.
                oInput.DiscardBufferedData()
                oInput.BaseStream.Seek(0, SeekOrigin.Begin)
                If SpaghettiPlots_RowStart <> 1 Then
                    For i = 0 To SpaghettiPlots_RowStart - 2
                        Dim ReadDataRowStart As String = oInput.ReadLine()
                    Next
                End If
            Next
            ' Curves were added in station order after the pane was cleared, so curve p matches
            ' list index p. A SelectedIndex of -1, meaning nothing is chosen, highlights no curve.
            For p = 0 To SpaghettiPlots_TotalStations - 1
                Dim LineItem1 As LineItem = myPane.CurveList(p)
                ' SmoothTension 0 draws straight segments between points.
                LineItem1.Line.SmoothTension = 0
                LineItem1.Line.Width = 1.5
                If StationList.SelectedIndex = p Then
                    LineItem1.Color = Color.Red
                    LineItem1.Line.Width = 2.0F
                End If
            Next

            ' AxisChange recomputes the axis scales from the curves, filling in the y range that
            ' was not set by hand; Refresh then repaints.
            myPane.AxisChange()
            SpaghettiChart.Refresh()

            ' The chart stays hidden until the first complete plot, which shows it and enables the
            ' export buttons. They stay enabled afterwards.
            If SpaghettiChart.Visible = False Then
                SpaghettiChart.Visible = True
                ' Under Mono a chart that was hidden when the window opened paints only once it is
                ' added to the window again; on Windows this changes nothing.
                Controls.Remove(SpaghettiChart)
                Controls.Add(SpaghettiChart)
                CopyBitmap.Enabled = True
                CopyMetafile.Enabled = True
                SaveChart.Enabled = True
                PrintChart.Enabled = True
            End If

            oInput.Close()
            Plot.Text = "Plot"
            Plot.Enabled = True
        End If

    End Sub

    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click
        Dim CopyBitmap As Image
        ' Renders the chart off-screen at 2307 by 1500 pixels and 288 dpi, about 8.0 by 5.2
        ' inches, without anti-aliasing and independent of its on-screen size.
        CopyBitmap = SpaghettiChart.MasterPane.GetImage(2307, 1500, 288, False)
        Clipboard.SetImage(CopyBitmap)
    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click
        ' An enhanced metafile needs a reference device context. The form's context is borrowed
        ' only while the metafile is created and is released straight after.
        Dim g As Graphics = Me.CreateGraphics
        Dim hDC As IntPtr = g.GetHdc
        Dim metaFile As Imaging.Metafile = New Imaging.Metafile(hDC, Imaging.EmfType.EmfOnly)
        g.ReleaseHdc(hDC)
        g.Dispose()
        Dim g1 As Graphics
        ' The pane is drawn as vector records into the metafile. Disposing g1 ends the recording,
        ' which has to happen before the metafile goes to ClipboardMetafileHelper with this form's
        ' window handle.
        g1 = Graphics.FromImage(metaFile)
        SpaghettiChart.MasterPane.Draw(g1)
        g1.Dispose()
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, metaFile)
    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click
        Dim sfd As New SaveFileDialog()
        sfd.Title = "Save Spaghetti Plot"
        sfd.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The saved image uses the same fixed size and resolution as the bitmap copy. A name
            ' ending in none of the five suffixes writes no file.
            Dim Filename As String = sfd.FileName
            ' The image format is chosen from the end of the file name, not from the dialog's
            ' filter index. The match ignores case.
            If sfd.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                SpaghettiChart.MasterPane.GetImage(2307, 1500, 288, False).Save(Filename, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            If sfd.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                SpaghettiChart.MasterPane.GetImage(2307, 1500, 288, False).Save(Filename, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If sfd.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                SpaghettiChart.MasterPane.GetImage(2307, 1500, 288, False).Save(Filename, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If sfd.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                SpaghettiChart.MasterPane.GetImage(2307, 1500, 288, False).Save(Filename, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If sfd.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                SpaghettiChart.MasterPane.GetImage(2307, 1500, 288, False).Save(Filename, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If
    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click
        SpaghettiChart.DoPrint()
    End Sub

    '*** Context Menu Option Autoclick Controls ***
    Private Sub TempChart_ContextMenuBuilder(ByVal sender As ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles SpaghettiChart.ContextMenuBuilder
        ' ZedGraph builds its default context menu on each right-click. This handler finds the
        ' copy, page setup, print, save-as and set-default items by their Tag strings and removes
        ' them, leaving the rest of the menu. The form's own buttons cover copying, saving and
        ' printing.
        Dim mnuCopy, mnuPageSetup, mnuPrint, mnuSaveAs, mnuSetDefault As ToolStripMenuItem
        For Each menuItem As ToolStripMenuItem In menuStrip.Items
            If CType(menuItem, ToolStripMenuItem).Tag = "copy" Then
                mnuCopy = menuItem
            End If
            If CType(menuItem, ToolStripMenuItem).Tag = "page_setup" Then
                mnuPageSetup = menuItem
            End If
            If CType(menuItem, ToolStripMenuItem).Tag = "print" Then
                mnuPrint = menuItem
            End If
            If CType(menuItem, ToolStripMenuItem).Tag = "save_as" Then
                mnuSaveAs = menuItem
            End If
            If CType(menuItem, ToolStripMenuItem).Tag = "set_default" Then
                mnuSetDefault = menuItem
            End If
        Next
        menuStrip.Items.Remove(mnuCopy)
        menuStrip.Items.Remove(mnuPageSetup)
        menuStrip.Items.Remove(mnuPrint)
        menuStrip.Items.Remove(mnuSaveAs)
        menuStrip.Items.Remove(mnuSetDefault)
    End Sub

    Private Sub SpaghettiPlots_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Sets SpaghettiPlotsDisp back to 0 when the form closes; this class never reads it.
        SpaghettiPlotsDisp = 0
    End Sub
End Class
