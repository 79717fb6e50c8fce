' Plots a temperature-range chart for one chosen month. It shows three modern lines (maximum, mean
' and minimum) against yearly observed historical values, read from a tab-separated results file
' into a ZedGraph chart. Load picks July and draws, and the Plot button redraws for whatever month
' is selected. DrawTimeSeries reads the file in a fixed order: five header lines, a block of month
' rows ending at the "Dec" row, four more header lines, then one data row per year and month.
' Other handlers copy, save or print the chart, strip items from the chart's context menu, and
' reset IntTempRangeFigDisp on close.
Imports ZedGraph
Imports System
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing.Imaging

Public Class IntTempRangeFig

    '*****************************************************************************************
    '******************************** fors begin form non events section *********************
    '*****************************************************************************************
    '*****************************************************************************************


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Base painting runs first so Paint subscribers still fire. The gradient then covers the
        ' whole client area, from white at the top-left corner to light slate gray at the
        ' bottom-right.
        MyBase.OnPaint(e)

        ' Redraw the gradient.
        Dim bckgrnd_brs As LinearGradientBrush = _
            New LinearGradientBrush( _
            New Point(0, 0), _
            New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
            White, LightSlateGray)
        e.Graphics.FillRectangle(bckgrnd_brs, Me.ClientRectangle)
        ' A new brush is made on every paint, so it is disposed here to release its GDI+ handle
        ' each time.
        bckgrnd_brs.Dispose()
    End Sub

    '*****************************************************************************************
    '******************************** end form non events section ****************************
    '*****************************************************************************************
    '*****************************************************************************************

    '*****************************************************************************************
    '******************************** fors begin form events section *************************
    '*****************************************************************************************
    '*****************************************************************************************

    Private Sub IntTempRangeFig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.SyriZaHelp.HelpNamespace = SyriZaUG
        ' DrawTimeSeries maps this index to month 7, so the first chart shown is July. The index
        ' must be set before DrawTimeSeries runs because that method reads it.
        Months.SelectedIndex = 6
        DrawTimeSeries()

    End Sub

    '*****************************************************************************************
    '******************************** fors end form events section ***************************
    '*****************************************************************************************
    '*****************************************************************************************

    '*****************************************************************************************
    '******************************** fors begin form dynamic plotting section ***************
    '*****************************************************************************************
    '*****************************************************************************************

    Private Sub DrawTimeSeries()

        ' count is both the number of rows kept for the selected month and the next free index in
        ' every result array.
        Dim count As Integer = 0
        Dim MonthSelect As Integer
        Dim MonthName As String
        ' Each array starts with one element, so index 0 is writable without resizing. That is why
        ' the resize step is skipped while count is 0.
        Dim List_Dates(0) As String
        Dim List_Year As Integer
        Dim List_Month As Integer
        Dim List_Date As Integer
        Dim Temp_File As StreamReader
        Dim Line As String
        Dim List_Line As String()
        Dim IntTempRange_Max(0) As Double
        Dim IntTempRange_Mean(0) As Double
        Dim IntTempRange_Min(0) As Double
        Dim OBSERVED(0) As Double
        Dim IntTempRange_Max_Value As Single
        Dim IntTempRange_Mean_Value As Single
        Dim IntTempRange_Min_Value As Single
        Dim Max As LineItem
        Dim Mean As LineItem
        Dim Min As LineItem

        ' Open results file (that contains both the modern and historical max,min, mean values and the observed range values
        ' and then advance through the header lines to the line containing the list of dates being plotted
        Dim i As Integer

        Temp_File = New StreamReader(IntTempRange_Output)
        ' Reads and discards five lines, so the next ReadLine returns the first row of the month
        ' block.
        For i = 0 To 4
            Line = Temp_File.ReadLine
        Next i

        ' Date to be plotted is determined from month value
        If Months.SelectedIndex = 0 Then
            MonthSelect = 1
            MonthName = "January"
        End If
        If Months.SelectedIndex = 1 Then
            MonthSelect = 2
            MonthName = "February"
        End If
        If Months.SelectedIndex = 2 Then
            MonthSelect = 3
            MonthName = "March"
        End If
        If Months.SelectedIndex = 3 Then
            MonthSelect = 4
            MonthName = "April"
        End If
        If Months.SelectedIndex = 4 Then
            MonthSelect = 5
            MonthName = "May"
        End If
        If Months.SelectedIndex = 5 Then
            MonthSelect = 6
            MonthName = "June"
        End If
        If Months.SelectedIndex = 6 Then
            MonthSelect = 7
            MonthName = "July"
        End If
        If Months.SelectedIndex = 7 Then
            MonthSelect = 8
            MonthName = "August"
        End If
        If Months.SelectedIndex = 8 Then
            MonthSelect = 9
            MonthName = "September"
        End If
        If Months.SelectedIndex = 9 Then
            MonthSelect = 10
            MonthName = "October"
        End If
        If Months.SelectedIndex = 10 Then
            MonthSelect = 11
            MonthName = "November"
        End If
        If Months.SelectedIndex = 11 Then
            MonthSelect = 12
            MonthName = "December"
        End If

        ' Find data line containing to be plotted date and then extract max, min, mean values for 'observed' (e.g. range) data
        Do
            ' Each month-block row is split on tabs. Column 0 holds the three-letter month, and
            ' columns 1, 3 and 5 hold the modern minimum, mean and maximum. Columns 2 and 4 are
            ' not read. If the file ends before a "Dec" row, ReadLine returns Nothing and Split
            ' throws.
            Line = Temp_File.ReadLine
            List_Line = Line.Split(Chr(9))
            If MonthSelect = 1 And List_Line(0) = "Jan" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 2 And List_Line(0) = "Feb" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 3 And List_Line(0) = "Mar" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 4 And List_Line(0) = "Apr" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 5 And List_Line(0) = "May" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 6 And List_Line(0) = "Jun" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 7 And List_Line(0) = "Jul" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 8 And List_Line(0) = "Aug" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 9 And List_Line(0) = "Sep" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 10 And List_Line(0) = "Oct" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 11 And List_Line(0) = "Nov" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            If MonthSelect = 12 And List_Line(0) = "Dec" Then
                IntTempRange_Min_Value = CType(List_Line(1), Single)
                IntTempRange_Mean_Value = CType(List_Line(3), Single)
                IntTempRange_Max_Value = CType(List_Line(5), Single)
            End If
            ' This test stands apart from the month tests, so the block always ends at the "Dec"
            ' row whatever month is selected. When December is selected, its values are captured
            ' just above before the loop exits.
            If List_Line(0) = "Dec" Then
                Exit Do
            End If
        Loop

        ' Advance through header lines to line that begins the list of dates, years, months, and corresponding observed historical two-week mean values
        Line = Temp_File.ReadLine
        ' Skips the four lines between the "Dec" row and the first per-year data row.
        Line = Temp_File.ReadLine
        Line = Temp_File.ReadLine
        Line = Temp_File.ReadLine

        ' Extract dates, years, months, months,  and associated max, mean, min from results file
        Do While Temp_File.Peek <> -1

            Line = Temp_File.ReadLine
            List_Line = Line.Split(Chr(9))
            ' Data rows hold the year in column 0, the month number in column 1, a day-like field
            ' in column 2 and the observed value in column 3. A non-numeric field makes CType
            ' throw.
            List_Year = CType(List_Line(0), Integer)
            List_Month = CType(List_Line(1), Integer)
            List_Date = CType(List_Line(2), Integer)

            ' Store the max, mean, min, and associated date for just the selected month
            If List_Month = MonthSelect Then

                'Resize dating arrays
                If count <> 0 Then
                    ' ReDim Preserve grows every array to upper bound count, which adds one slot
                    ' while keeping earlier values. For example, count 2 makes three elements and
                    ' index 2 is filled next. All five arrays are resized together so one index
                    ' always means the same year.
                    ReDim Preserve List_Dates(count)
                    ReDim Preserve IntTempRange_Max(count)
                    ReDim Preserve IntTempRange_Min(count)
                    ReDim Preserve IntTempRange_Mean(count)
                    ReDim Preserve OBSERVED(count)
                End If

                ' Compute max, mean, min, and associated date for both the input and historical statistics
                List_Dates(count) = List_Year
                IntTempRange_Max(count) = CType(IntTempRange_Max_Value, Double)
                IntTempRange_Mean(count) = CType(IntTempRange_Mean_Value, Double)
                IntTempRange_Min(count) = CType(IntTempRange_Min_Value, Double)
                ' A value of -99 marks a missing observation. It is replaced by Double.MaxValue,
                ' which ZedGraph treats as a missing point, so the historical line breaks there
                ' instead of dropping to -99.
                If CType(List_Line(3), Double) <> -99 Then
                    OBSERVED(count) = CType(List_Line(3), Double)
                Else
                    OBSERVED(count) = Double.MaxValue
                End If
                count = count + 1

            End If
        Loop
        ' The reader is closed before any chart work, so the file is not held open while the chart
        ' is built.
        Temp_File.Close()

        ' Remove any existing graphs from graph pane
        Dim myPane As GraphPane = RangeChart.GraphPane
        ' Clears the previous curves so a redraw replaces the old month's lines instead of
        ' stacking new ones on top.
        myPane.CurveList.Clear()

        ' Undoes any zoom the user applied, so the new data is scaled from scratch rather than
        ' shown inside an old zoom window.
        RangeChart.ZoomOutAll(myPane)

        ' remove border
        RangeChart.MasterPane.Border.IsVisible = False
        myPane.Border.IsVisible = False
        myPane.Chart.Border.IsVisible = False

        ' Set title, its font, and font size
        myPane.Title.Text = IntTempRange_Header + vbLf + MonthName
        ' vbLf splits the title into two lines, the header from IntTempRange_Header and then the
        ' month name.
        myPane.Title.FontSpec.Size = 16
        myPane.Title.FontSpec.IsBold = True

        'Set x axis font properties
        myPane.XAxis.Scale.FontSpec.Size = 12
        myPane.XAxis.Scale.FontSpec.IsBold = True

        ' Set x axis tic labels to dates in List_Dates
        myPane.XAxis.Scale.TextLabels = List_Dates
        myPane.XAxis.Scale.LabelGap = CType(0.2, Single)

        ' Set x axis tics to be evenly spaced
        myPane.XAxis.Type = AxisType.Text

        ' Set x axis title, font, and font-size
        myPane.XAxis.Title.Text = "Year"
        myPane.XAxis.Title.FontSpec.Size = 14
        myPane.XAxis.Title.FontSpec.IsBold = True

        ' Set x axis majortic line thickness and orientation
        myPane.XAxis.MajorTic.PenWidth = 2
        myPane.XAxis.MajorTic.IsInside = False
        myPane.XAxis.MajorTic.IsOpposite = False

        ' Hide minor tics on x and x2 axis
        myPane.XAxis.MinorTic.IsAllTics = False
        myPane.X2Axis.MajorTic.IsAllTics = False
        myPane.X2Axis.MinorTic.IsAllTics = False

        ' Set y axis font properties
        myPane.YAxis.Scale.FontSpec.Size = 12
        myPane.YAxis.Scale.FontSpec.IsBold = True

        'Choose degree tick based on HistoricalDeg_Flag
        myPane.YAxis.Scale.LabelGap = CType(0.2, Single)
        ' The two unit flags are checked independently. If both are 1, the °C title wins because
        ' it is set last. If neither is 1, the y title keeps its earlier text.
        If IntTempRange_HistoricalDegF = 1 Then
            myPane.YAxis.Title.Text = "Temperature Range (" + ChrW(176) + "F)"
        End If
        If IntTempRange_HistoricalDegC = 1 Then
            myPane.YAxis.Title.Text = "Temperature Range (" + ChrW(176) + "C)"
        End If
        myPane.YAxis.Title.FontSpec.Size = 14
        myPane.YAxis.Title.FontSpec.IsBold = True

        ' Remove y axis zero line, set y axis tick width and placement
        myPane.YAxis.MajorGrid.IsZeroLine = False
        myPane.YAxis.MajorTic.PenWidth = 2
        myPane.YAxis.MajorTic.IsInside = False
        myPane.YAxis.MajorTic.IsOpposite = False

        ' Hide minor tics on y and y2 axis
        myPane.YAxis.MinorTic.IsAllTics = False
        myPane.Y2Axis.MajorTic.IsAllTics = False
        myPane.Y2Axis.MinorTic.IsAllTics = False

        ' Remove legend border and set its font size and font
        myPane.Legend.Border.IsVisible = False
        ' The legend sits below the chart, centered, so it does not cover the curves.
        myPane.Legend.Position = LegendPos.BottomCenter
        myPane.Legend.FontSpec.Size = 10
        myPane.Legend.FontSpec.IsBold = True

        ' Add line for input data
        Max = myPane.AddCurve("Modern Maximum", Nothing, IntTempRange_Max, Red, SymbolType.None)
        Max.Line.Width = 1.5
        Mean = myPane.AddCurve("Modern Mean", Nothing, IntTempRange_Mean, Green, SymbolType.None)
        Mean.Line.Width = 1.5
        Min = myPane.AddCurve("Modern Minimum", Nothing, IntTempRange_Min, Blue, SymbolType.None)
        Min.Line.Width = 1.5

        ' Add lines for historical pattern data
        Dim Observed_Range As LineItem = myPane.AddCurve("Historical Range", Nothing, OBSERVED, Black, SymbolType.None)
        Observed_Range.Line.SmoothTension = 0.0
        Observed_Range.Line.Width = 1.5

        ' Show graph
        myPane.AxisChange()
        RangeChart.Refresh()

        ' Change the text and the state of the button used to plot the mean time series
        Plot.Text = "Plot"
        Plot.Enabled = True

    End Sub

    '*****************************************************************************************
    '******************************** fors end form dynamic plotting section *****************
    '*****************************************************************************************
    '*****************************************************************************************

    '
    '*****************************************************************************************
    '******************************** for begin form non dynamic controls events section *****
    '*****************************************************************************************
    '

    Private Sub Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plot.Click

        ' Change the text and the state of the button used to plot the mean time series
        Plot.Text = "Plotting..."
        ' The button stays disabled until DrawTimeSeries re-enables it at its end, so it cannot be
        ' clicked again while a draw is running.
        Plot.Enabled = False
        DrawTimeSeries()

    End Sub

    ''' <summary>
    ''' Renders the chart at a fixed 2307 × 1500 pixels and 288 dpi without anti-aliasing. The
    ''' copied image size therefore does not depend on the window size.
    ''' </summary>
    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click

        ' Put image on clipboard
        Clipboard.SetImage(RangeChart.MasterPane.GetImage(2307, 1500, 288, False))

    End Sub

    ''' <summary>
    ''' Builds an enhanced metafile of the chart and places it on the clipboard, so it can be pasted
    ''' as vector graphics rather than pixels.
    ''' </summary>
    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click

        ' Get the form's CreateGraphics object.
        Dim gr As Graphics = Me.CreateGraphics()

        ' Create an EMF.
        Dim hdc As IntPtr = gr.GetHdc()
        ' The metafile is created against the form's device context, which sets the reference
        ' resolution and units used when recording.
        Dim metafile As New Metafile(hdc, EmfType.EmfOnly)
        ' The device context must be released before the Graphics object is disposed. The metafile
        ' does not need it after creation.
        gr.ReleaseHdc(hdc)
        gr.Dispose()

        ' Save the graph in the EMF and then save it to the clipboard.
        Dim grEmf As Graphics = Graphics.FromImage(metafile)
        Me.RangeChart.MasterPane.Draw(grEmf)
        ' Disposing the metafile's Graphics finishes recording the drawing. This has to happen
        ' before the metafile is handed to the clipboard, or it would be incomplete.
        grEmf.Dispose()
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, metafile)

    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click

        Dim file_name As String
        Dim file_dialog As New SaveFileDialog()
        file_dialog.Title = "Save Interhourly Temperature Range Plot"
        file_dialog.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"

        ' Nothing is saved if the dialog is cancelled.
        If file_dialog.ShowDialog() = DialogResult.OK Then

            file_name = file_dialog.FileName
            ' Extension matching ignores case. A name ending in any extension outside the filter
            ' matches no branch and no file is written.
            If file_dialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                ' Each branch renders a fresh image at the same fixed size as the clipboard copy.
                ' The Using block disposes it after saving.
                Using chart_image As Image = RangeChart.MasterPane.GetImage(2307, 1500, 288, False)
                    chart_image.Save(file_name, System.Drawing.Imaging.ImageFormat.Bmp)
                End Using
            End If
            If file_dialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                Using chart_image As Image = RangeChart.MasterPane.GetImage(2307, 1500, 288, False)
                    chart_image.Save(file_name, System.Drawing.Imaging.ImageFormat.Gif)
                End Using
            End If
            If file_dialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                Using chart_image As Image = RangeChart.MasterPane.GetImage(2307, 1500, 288, False)
                    chart_image.Save(file_name, System.Drawing.Imaging.ImageFormat.Jpeg)
                End Using
            End If
            If file_dialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                Using chart_image As Image = RangeChart.MasterPane.GetImage(2307, 1500, 288, False)
                    chart_image.Save(file_name, System.Drawing.Imaging.ImageFormat.Png)
                End Using
            End If
            If file_dialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                Using chart_image As Image = RangeChart.MasterPane.GetImage(2307, 1500, 288, False)
                    chart_image.Save(file_name, System.Drawing.Imaging.ImageFormat.Tiff)
                End Using
            End If

        End If

    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click

        ' Print chart
        RangeChart.DoPrint()

    End Sub

    ''' <summary>
    ''' Removes the copy, page setup, print, save-as and set-default entries from ZedGraph's
    ''' built-in right-click menu. The form's own buttons cover copying, saving and printing.
    ''' </summary>
    Private Sub RangeChart_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles RangeChart.ContextMenuBuilder

        Dim copy_item, pagesetup_item, print_item, set_default_item, save_item As ToolStripMenuItem
        ' Items are matched by their Tag strings and only collected here. Removing them inside
        ' this For Each would change the collection while it is being enumerated.
        For Each mi As ToolStripMenuItem In menuStrip.Items

            If mi.Tag = "copy" Then
                copy_item = mi
            End If
            If mi.Tag = "page_setup" Then
                pagesetup_item = mi
            End If
            If mi.Tag = "print" Then
                print_item = mi
            End If
            If mi.Tag = "save_as" Then
                save_item = mi
            End If
            If mi.Tag = "set_default" Then
                set_default_item = mi
            End If

        Next

        ' Removal happens after the loop has finished, so enumeration of menuStrip.Items is
        ' already complete.
        menuStrip.Items.Remove(copy_item)
        menuStrip.Items.Remove(pagesetup_item)
        menuStrip.Items.Remove(print_item)
        menuStrip.Items.Remove(save_item)
        menuStrip.Items.Remove(set_default_item)

    End Sub

    Private Sub IntTempRangeFig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        IntTempRangeFigDisp = 0

    End Sub

End Class
