' Plots one column of a tab-separated yearly data file as a line chart and reports its mean,
' standard deviation, least-squares trend and a two-sided t-test on the slope. The TextChanged
' handlers parse the entry boxes into the form's fields as the user types, and they flag bad
' numbers through EntryError. Plot_Click will not run while any numeric box shows such a flag;
' otherwise it hands off to DrawTimeSeriesPlot, which validates the input, reads the file, fills
' the ZedGraph pane and writes the statistics text. The Plot button is disabled while drawing and
' re-enabled on every exit path. The export buttons render the same MasterPane to the clipboard, a
' file or the printer.
Imports ZedGraph
Imports System.Math
Imports MathNet.Numerics
Imports MathNet.Numerics.Distributions
Imports System.IO
Imports System.IO.IsolatedStorage


Public Class TimeSeriesPlot

    'User inputs
    Dim TimeSeriesPlot_Input As String
    ''' <summary>
    ''' The numeric fields start at 0 and keep their last successfully parsed value. An empty box or
    ''' a failed parse leaves them unchanged, so DrawTimeSeriesPlot checks the box text rather than
    ''' these fields.
    ''' </summary>
    Dim TimeSeriesPlot_RowStart As Integer
    Dim TimeSeriesPlot_DataColumn As Integer
    Dim TimeSeriesPlot_StartYear As Integer
    Dim TimeSeriesPlot_EndYear As Integer
    Dim TimeSeriesPlot_Title As String
    Dim TimeSeriesPlot_YAxis As String
    Dim TimeSeriesPlot_ReSizeDraw As Integer

    ''' <summary>
    ''' Paints a diagonal gradient, from white at the top-left to light slate gray at the
    ''' bottom-right, behind the form's controls. The brush is disposed each time because OnPaint
    ''' runs on every repaint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
        gradientBrush.Dispose()
    End Sub

    Private Sub TimeSeriesPlot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sets the HelpNamespace of SyriZaHelp to SyriZaUG before any help lookup from this form.
        SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

    Private Sub FileSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileSelect_Button.Click

        ' Clears any "Input dataset missing." flag that DrawTimeSeriesPlot left on the path box.
        EntryError.SetError(InputFileLocation, "")

        Dim openfiledialog1 As New OpenFileDialog()
        openfiledialog1.Title = "Select Input Data File"
        openfiledialog1.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' Opens the dialog in the folder of the previously chosen file. The condition tests the
        ' text box, but the directory comes from TimeSeriesPlot_Input.
        If InputFileLocation.Text <> "" Then openfiledialog1.InitialDirectory = System.IO.Path.GetDirectoryName(TimeSeriesPlot_Input)
        If openfiledialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TimeSeriesPlot_Input = openfiledialog1.FileName
            InputFileLocation.Text = TimeSeriesPlot_Input
            ' Moves the caret to the end so that the file name, rather than the start of a long
            ' path, stays visible.
            InputFileLocation.SelectionStart = InputFileLocation.Text.Length
        End If

        TimeSeriesPlot_ReSizeDraw = 1

    End Sub


    Private Sub DataRowStartEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRowStartEntry.TextChanged

        ' The error is cleared first, so a flag only remains while the current text fails to
        ' convert. Plot_Click relies on this flag to block plotting.
        EntryError.SetError(DataRowStartEntry, "")
        If DataRowStartEntry.Text <> "" Then
            ' CInt accepts numeric text that has decimals and rounds it, so "2.7" is stored as 3.
            ' Text such as "2a" throws and leaves the previous value in place.
            Try : TimeSeriesPlot_RowStart = CInt(DataRowStartEntry.Text)
            Catch ex As Exception : EntryError.SetError(DataRowStartEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub DataColumnEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataColumnEntry.TextChanged

        EntryError.SetError(DataColumnEntry, "")
        If DataColumnEntry.Text <> "" Then
            Try : TimeSeriesPlot_DataColumn = CInt(DataColumnEntry.Text)
            Catch ex As Exception : EntryError.SetError(DataColumnEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub
    
 
    Private Sub StartYearEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartYearEntry.TextChanged

        EntryError.SetError(StartYearEntry, "")

        If StartYearEntry.Text <> "" Then
            Try : TimeSeriesPlot_StartYear = CInt(StartYearEntry.Text)
            Catch ex As Exception : EntryError.SetError(StartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    Private Sub EndYearEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndYearEntry.TextChanged

        EntryError.SetError(EndYearEntry, "")

        If EndYearEntry.Text <> "" Then
            Try : TimeSeriesPlot_EndYear = CInt(EndYearEntry.Text)
            Catch ex As Exception : EntryError.SetError(EndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Free-text entries need no parsing. Clearing the error removes the "missing" flag that
    ''' DrawTimeSeriesPlot may have set on an empty box.
    ''' </summary>
    Private Sub TitleEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleEntry.TextChanged

        EntryError.SetError(TitleEntry, "")
        TimeSeriesPlot_Title = TitleEntry.Text

    End Sub

    Private Sub YAxisEntry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YAxisEntry.TextChanged

        EntryError.SetError(YAxisEntry, "")
        TimeSeriesPlot_YAxis = YAxisEntry.Text

    End Sub

    Private Sub Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plot.Click

        ' Only boxes that are enabled and currently flagged stop the plot. In that case the button
        ' is left untouched, because it has not yet been disabled.
        For Each NumberBox As TextBox In New TextBox() {DataRowStartEntry, DataColumnEntry, StartYearEntry, EndYearEntry}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' Disables the button for the whole draw. DrawTimeSeriesPlot restores the text and Enabled
        ' state before each of its exits.
        Plot.Text = "Plotting..."
        Plot.Enabled = False

        DrawTimeSeriesPlot()

    End Sub

    ''' <summary>
    ''' Checks the required inputs in a fixed order and reports only the first one that is missing.
    ''' It then skips header lines, reads tab-separated rows whose first field is the year, collects
    ''' the in-range values, computes the statistics, and rebuilds the chart from scratch.
    ''' </summary>
    Private Sub DrawTimeSeriesPlot()

        'Check for all required input
        If TimeSeriesPlot_Input = "" Then
            EntryError.SetError(InputFileLocation, "Input dataset missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        ElseIf DataRowStartEntry.Text = "" Then
            EntryError.SetError(DataRowStartEntry, "Required input data information missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        ElseIf DataColumnEntry.Text = "" Then
            EntryError.SetError(DataColumnEntry, "Required input data information missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        ElseIf StartYearEntry.Text = "" Then
            EntryError.SetError(StartYearEntry, "Required start year missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        ElseIf EndYearEntry.Text = "" Then
            EntryError.SetError(EndYearEntry, "Required end year missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        ElseIf TitleEntry.Text = "" Then
            EntryError.SetError(TitleEntry, "Required title information missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        ElseIf YAxisEntry.Text = "" Then
            EntryError.SetError(YAxisEntry, "Required y-axis information missing.")
            Plot.Text = "Plot"
            Plot.Enabled = True
            Exit Sub
        End If

        Dim TimeSeriesList As New PointPairList
        Dim TimeSeriesTrendList As New PointPairList
        Dim TimeSeriesMeanList As New PointPairList
        Dim t_Trend As New StudentsTDistribution

        ' YearMult and Data are parallel arrays that grow by one entry for each accepted value.
        ' Count is both their length and the n used in every formula below.
        Dim Year, YearMult(0), Count As Integer
        Dim XSquaredSum, XSum, YSum, XYSum, Y2Sum, SXY, SXX, SLOPE, YINT, StError, YMean, SDev, TOBS, PVAL, DataValue As Double
        Dim Data(0) As Double
        Dim TimeSeriesArray() As String
        Dim StreamReader As StreamReader
        Dim DataString As String
        
        Try

            StreamReader = New StreamReader(TimeSeriesPlot_Input)

            'Skip the lines with no data
            If TimeSeriesPlot_RowStart <> 1 Then
                For i As Integer = 0 To TimeSeriesPlot_RowStart - 2
                    DataString = StreamReader.ReadLine()
                Next
            End If
            DataString = StreamReader.ReadLine()

        Catch ex As Exception

            MsgBox("Error opening the time series data file.", MsgBoxStyle.Critical, Title:="ZALVEBEX Tools - Time Series Plot")
            Plot.Text = "Plot"
            Plot.Enabled = True
            ' Nothing is assigned to StreamReader if the constructor itself throws, hence the null
            ' check before closing.
            If StreamReader IsNot Nothing Then StreamReader.Close()
            Exit Sub

        End Try

        Dim MyPane As GraphPane = TimeSeriesChart.GraphPane
        ' Removes the previous plot's curves and resets any zoom, so repeated clicks redraw
        ' instead of stacking curves.
        MyPane.CurveList.Clear()
        TimeSeriesChart.ZoomOutAll(MyPane)
        TimeSeriesChart.MasterPane.Border.IsVisible = False
        MyPane.Border.IsVisible = False
        MyPane.Chart.Border.IsVisible = False

        'Setup the display characteristics of the graph page
        MyPane.Title.Text = TimeSeriesPlot_Title & vbLf & TimeSeriesPlot_StartYear & " - " & TimeSeriesPlot_EndYear
        MyPane.Title.FontSpec.Size = 16
        MyPane.Title.FontSpec.IsBold = True

        'Setup the display characteristics of the x-axis
        'Manually define the minimum and maximum x-axis values to show only years selected
        MyPane.XAxis.Scale.Min = TimeSeriesPlot_StartYear
        ' The x-axis is fixed to the requested years, whatever years the file holds.
        MyPane.XAxis.Scale.Max = TimeSeriesPlot_EndYear
        MyPane.XAxis.Scale.FontSpec.Size = 12
        MyPane.XAxis.Scale.FontSpec.IsBold = True
        MyPane.XAxis.Scale.LabelGap = 0.2
        MyPane.XAxis.Title.Text = "Year"
        MyPane.XAxis.Title.FontSpec.Size = 14
        MyPane.XAxis.Title.FontSpec.IsBold = True
        MyPane.XAxis.MajorTic.PenWidth = 2
        MyPane.XAxis.MajorTic.IsInside = False
        MyPane.XAxis.MajorTic.IsOpposite = False
        MyPane.XAxis.MajorTic.Size = 10
        MyPane.XAxis.MinorTic.IsInside = False
        MyPane.XAxis.MinorTic.IsOpposite = False
        MyPane.XAxis.MinorTic.Size = 5
        MyPane.X2Axis.MajorTic.IsAllTics = False
        MyPane.X2Axis.MinorTic.IsAllTics = False

        'Setup the display characteristics of the y-axis
        MyPane.YAxis.Scale.FontSpec.Size = 12
        MyPane.YAxis.Scale.FontSpec.IsBold = True
        MyPane.YAxis.Scale.LabelGap = 0.2
        MyPane.YAxis.Title.Text = TimeSeriesPlot_YAxis
        MyPane.YAxis.Title.FontSpec.Size = 14
        MyPane.YAxis.Title.FontSpec.IsBold = True
        MyPane.YAxis.MajorGrid.IsZeroLine = False
        MyPane.YAxis.MajorTic.PenWidth = 2
        MyPane.YAxis.MajorTic.IsInside = False
        MyPane.YAxis.MajorTic.IsOpposite = False
        MyPane.YAxis.MajorTic.Size = 10
        MyPane.YAxis.MinorTic.IsAllTics = False
        MyPane.Y2Axis.MajorTic.IsAllTics = False
        MyPane.Y2Axis.MinorTic.IsAllTics = False

        Try

            'Import the time series data to the master list
            Do While StreamReader.Peek <> -1

                DataString = StreamReader.ReadLine()
                ' Only tabs separate fields; a file separated by spaces gives a one-element array
                ' and fails on the column lookup.
                TimeSeriesArray = DataString.Split(vbTab)

                ' Every data line must begin with an integer year, even one outside the range. A
                ' blank or malformed line throws and ends the whole plot.
                Year = CInt(TimeSeriesArray(0))

                If Year >= TimeSeriesPlot_StartYear And Year <= TimeSeriesPlot_EndYear Then

                    ' DataColumn is 1-based: a value of 2 reads field index 1, the field after the
                    ' year.
                    DataValue = CDbl(TimeSeriesArray(TimeSeriesPlot_DataColumn - 1))

                    ' -99 marks a missing value. It is left out of the statistics but still takes
                    ' up its year on the chart.
                    If DataValue <> -99 Then

                        'Populate the data pairs for the graphing
                        TimeSeriesList.Add(Year, DataValue)

                        'Add this data point to the list of values to calculate the trendline and summary statistics
                        ReDim Preserve YearMult(Count)
                        ReDim Preserve Data(Count)
                        YearMult(Count) = Year
                        Data(Count) = DataValue
                        Count += 1

                    Else

                        ' ZedGraph treats Double.MaxValue as a missing point, so the data line is
                        ' broken at that year instead of dropping to -99.
                        TimeSeriesList.Add(Year, Double.MaxValue)

                    End If


                End If

            Loop

        Catch ex As Exception

            ' Year is assigned before the value is converted. A bad value therefore reports its
            ' own year, while a bad year field reports the year of the previous line.
            MsgBox("Error reading the time series data near the following Year:  " & Year & ".", MsgBoxStyle.Critical, Title:="ZALVEBEX Tools - Time Series Plot")
            Plot.Text = "Plot"
            Plot.Enabled = True
            StreamReader.Close()
            Exit Sub

        End Try


        ' Two points leave Count - 2 = 0 degrees of freedom for the standard error and the t-test,
        ' so at least three are required.
        If Count < 3 Then
            MsgBox("At least three valid values are needed in the selected years.", MsgBoxStyle.Critical, Title:="ZALVEBEX Tools - Time Series Plot")
            Plot.Text = "Plot"
            Plot.Enabled = True
            StreamReader.Close()
            Exit Sub
        End If

        'Calculate the trend line and summary statistics
        For i As Integer = 0 To Count - 1

            ' X is the year and Y the value.
            XYSum = XYSum + YearMult(i) * Data(i)
            ' These running sums feed every statistic below through the single-pass formulas. No
            ' per-point deviations are stored.
            XSum = XSum + YearMult(i)
            YSum = YSum + Data(i)
            XSquaredSum = XSquaredSum + (YearMult(i) ^ 2)
            Y2Sum = Y2Sum + Data(i) ^ 2

        Next


        'Calculate slope and y-intercept
        SXY = XYSum - XSum * YSum / Count
        SXX = XSquaredSum - (XSum ^ 2) / Count
        ' Continuing the example, SLOPE = 3/2 = 1.5 and YINT = (7 - 1.5*6003)/3 ≈ -2999.17. The
        ' line at 2001 then gives about 2.33, the mean, because a least-squares line passes
        ' through the mean point.
        SLOPE = SXY / SXX
        YINT = (YSum - SLOPE * XSum) / Count

        'Calculate mean and standard deviation
        YMean = YSum / Count
        ' Divides by Count, not Count - 1, so this is the population standard deviation of the
        ' accepted values.
        SDev = ((Y2Sum - YSum ^ 2 / Count) / Count) ^ 0.5

        'Calculate standard error of the slope
        StError = ((Y2Sum - YINT * YSum - SLOPE * XYSum) / (Count - 2)) ^ 0.5 / SXX ^ 0.5

        'Calculate t statistic and p-value for statistical test of slope
        TOBS = SLOPE / StError
        ' Degrees of freedom are n - 2 because two parameters, the slope and the intercept, were
        ' fitted.
        t_Trend.SetDistributionParameters(Count - 2)
        PVAL = t_Trend.CumulativeDistribution(TOBS)
        ' Takes the tail on the side of TOBS and doubles it for a two-sided test. For example, a
        ' CDF of 0.985 at a positive TOBS gives 0.015, which becomes p = 0.03.
        If TOBS > 0 Then PVAL = 1 - PVAL
        PVAL = PVAL * 2

        If PlotTrendLine.Checked Then
            'Populate the data pairs for the graphing
            For i As Integer = TimeSeriesPlot_StartYear To TimeSeriesPlot_EndYear
                ' The trend line is evaluated at every integer year in the range, including years
                ' with no data, so it spans the whole x-axis.
                DataValue = i * SLOPE + YINT
                TimeSeriesTrendList.Add(i, DataValue)
            Next
            ' Curves are added to a CurveList that was cleared above, so only the checked lines
            ' and the data curve are present.
            Dim TrendCurve As LineItem = MyPane.AddCurve("Trend", TimeSeriesTrendList, Color.Red, SymbolType.None)
            TrendCurve.Line.SmoothTension = 0
            TrendCurve.Line.Width = 3
        End If

        If PlotMeanLine.Checked Then
            'Populate the data pairs for the graphing
            For i As Integer = TimeSeriesPlot_StartYear To TimeSeriesPlot_EndYear
                TimeSeriesMeanList.Add(i, YMean)
            Next
            Dim MeanCurve As LineItem = MyPane.AddCurve("Mean", TimeSeriesMeanList, Color.Black, SymbolType.None)
            MeanCurve.Line.SmoothTension = 0
            MeanCurve.Line.Width = 3
        End If

        Dim Curve As LineItem = MyPane.AddCurve("Data", TimeSeriesList, Color.Blue, SymbolType.None)
        Curve.Line.SmoothTension = 0
        Curve.Line.Width = 2

        'Display the legend
        If PlotTrendLine.Checked Or PlotMeanLine.Checked Then
            MyPane.Legend.IsVisible = True
            MyPane.Legend.Border.IsVisible = False
            MyPane.Legend.Position = LegendPos.BottomCenter
            MyPane.Legend.FontSpec.Size = 10
            MyPane.Legend.FontSpec.IsBold = True
        Else
            MyPane.Legend.IsVisible = False
        End If

        ' Rounding is done only for display, after all the curves have been built from the
        ' unrounded values.
        YMean = Math.Round(YMean, 2)
        SDev = Math.Round(SDev, 2)
        SLOPE = Math.Round(SLOPE, 4)
        StError = Math.Round(StError, 4)
        PVAL = Math.Round(PVAL, 4)

        ' A p-value below 0.00005 rounds to 0 at four places, so it is reported as a bound rather
        ' than as "p = 0".
        If PVAL = 0 Then
            PlotStats.Text = "Mean = " & YMean & vbCrLf & "Standard Deviation = " & SDev & vbCrLf & "Trend per Year = " & SLOPE & " " & ChrW(177) & " " & StError & vbCrLf & "Slope Test p < 0.0001"
        Else
            PlotStats.Text = "Mean = " & YMean & vbCrLf & "Standard Deviation = " & SDev & vbCrLf & "Trend per Year = " & SLOPE & " " & ChrW(177) & " " & StError & vbCrLf & "Slope Test p = " & PVAL
        End If

        ' AxisChange recomputes the y-axis scale from the new curves; without it the pane keeps
        ' the previous plot's scale.
        MyPane.AxisChange()
        TimeSeriesChart.Refresh()

        ' This block runs only on the first successful plot. It reveals the chart and enables the
        ' export buttons, which stay enabled afterward.
        If TimeSeriesChart.Visible = False Then

            TimeSeriesChart.Visible = True
            ' Under Mono a chart that was hidden when the window opened paints only once it is
            ' added to the window again; on Windows this changes nothing.
            Controls.Remove(TimeSeriesChart)
            Controls.Add(TimeSeriesChart)
            CopyBitmap.Enabled = True
            CopyMetafile.Enabled = True
            SaveChart.Enabled = True
            PrintChart.Enabled = True

        End If

        StreamReader.Close()

        Plot.Text = "Plot"
        Plot.Enabled = True

    End Sub

    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click
        ' Renders the master pane off-screen at a fixed size, so the copied image does not depend
        ' on the control's on-screen size.
        Clipboard.SetImage(TimeSeriesChart.MasterPane.GetImage(2307, 1500, 288.0F, False))
    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click
        ' The metafile is created against this form's device context, which is released and
        ' disposed straight away; only the metafile is drawn into afterward.
        Dim g As Graphics = Me.CreateGraphics()
        Dim hdc As IntPtr = g.GetHdc()
        Dim myMetaFile As New System.Drawing.Imaging.Metafile(hdc, System.Drawing.Imaging.EmfType.EmfOnly)
        g.ReleaseHdc(hdc)
        g.Dispose()

        Dim metafileGraphic As Graphics
        metafileGraphic = Graphics.FromImage(myMetaFile)
        ' Draws the chart as vector records into the metafile, then hands it to
        ' ClipboardMetafileHelper with the form handle.
        TimeSeriesChart.MasterPane.Draw(metafileGraphic)
        metafileGraphic.Dispose()
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, myMetaFile)
    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click
        Dim SaveFileDialog As New SaveFileDialog()
        Dim fileName As String

        SaveFileDialog.Title = "Save Time Series Plot"
        SaveFileDialog.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"

        If SaveFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            fileName = SaveFileDialog.FileName

            ' The Using block disposes the large off-screen image once it has been saved, or once
            ' the dialog result is handled.
            Using ChartImage As Image = TimeSeriesChart.MasterPane.GetImage(2307, 1500, 288.0F, False)

                'Bitmap
                If SaveFileDialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(fileName, System.Drawing.Imaging.ImageFormat.Bmp)
                End If

                'GIF
                If SaveFileDialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(fileName, System.Drawing.Imaging.ImageFormat.Gif)
                End If

                'JPEG
                If SaveFileDialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(fileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

                'PNG
                If SaveFileDialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(fileName, System.Drawing.Imaging.ImageFormat.Png)
                End If

                'TIFF
                If SaveFileDialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(fileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End If

            End Using

        End If

    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click

        ' Sends the chart to ZedGraph's own print routine.
        TimeSeriesChart.DoPrint()

    End Sub

    Private Sub TimeSeriesChart_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles TimeSeriesChart.ContextMenuBuilder
        Dim item As System.Windows.Forms.ToolStripMenuItem
        Dim itemCopy As System.Windows.Forms.ToolStripMenuItem = Nothing
        Dim itemPageSetup As System.Windows.Forms.ToolStripMenuItem = Nothing
        Dim itemPrint As System.Windows.Forms.ToolStripMenuItem = Nothing
        Dim itemSaveAs As System.Windows.Forms.ToolStripMenuItem = Nothing
        Dim itemDefault As System.Windows.Forms.ToolStripMenuItem = Nothing

        ' Finds the built-in ZedGraph menu entries by their Tag values, so that the form's own
        ' buttons are the only copy, print and save paths.
        For Each item In menuStrip.Items
            If item.Tag = "copy" Then
                itemCopy = item
            End If
            If item.Tag = "page_setup" Then
                itemPageSetup = item
            End If
            If item.Tag = "print" Then
                itemPrint = item
            End If
            If item.Tag = "save_as" Then
                itemSaveAs = item
            End If
            If item.Tag = "set_default" Then
                itemDefault = item
            End If
        Next item

        ' Each variable stays Nothing when no item has the matching tag. The five removals run
        ' whether or not a match was found.
        menuStrip.Items.Remove(itemCopy)
        menuStrip.Items.Remove(itemPageSetup)
        menuStrip.Items.Remove(itemPrint)
        menuStrip.Items.Remove(itemSaveAs)
        menuStrip.Items.Remove(itemDefault)

    End Sub

    Private Sub TimeSeriesPlot_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Resets the shared TimeSeriesPlotDisp to 0 when the window closes, then disposes the
        ' form.
        TimeSeriesPlotDisp = 0
        Me.Dispose()

    End Sub

End Class
