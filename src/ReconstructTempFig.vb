' Reads a tab-separated residual file named by ReconstructTemp_OutputResiduals and keeps only the
' rows whose month abbreviation and model number match the Month and Model selectors. It plots two
' of those rows' numeric columns as a red scatter on the ZedGraph control ResidualChart, with the
' PlotType selector choosing the pair. Load sets all three selectors to their first entries and
' draws once. The Plot button disables itself and redraws, and DrawResidualPlot turns the button
' back on when it finishes. The finished chart can be copied as a bitmap or an enhanced metafile,
' saved as an image file or printed.
Imports ZedGraph
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Drawing2D

Public Class ReconstructTempFig

    ''' <summary>
    ''' Paints a diagonal gradient from white at the top-left corner to light slate gray at the
    ''' bottom-right over the whole client area after the base painting. A new brush is made on
    ''' every paint, so it is disposed here each time.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim lgBrush As LinearGradientBrush = New LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(lgBrush, Me.ClientRectangle)
        lgBrush.Dispose()

    End Sub

    ''' <summary>
    ''' DrawResidualPlot compares each row against the current selections, so all three selectors
    ''' must have an index before the first draw.
    ''' </summary>
    Private Sub ReconstructFig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
        Month.SelectedIndex = 0
        Model.SelectedIndex = 0
        PlotType.SelectedIndex = 0
        DrawResidualPlot()
    End Sub

    ''' <summary>
    ''' Each line is split on tabs. Field 0 holds a three-letter month and field 1 a model number,
    ''' and fields 2 to 5 are read as X, Y, Y-Hat and residual, as the plot titles name them. For
    ''' example, with March, model "2" and plot type 2, the row "Mar 2 4.1 5.0 4.8 0.2" adds the
    ''' point (4.8, 0.2). A non-numeric field in a matching row makes CInt or CDbl raise an
    ''' exception.
    ''' </summary>
    Private Sub DrawResidualPlot()
        Dim y_vs_x_pointlist As New PointPairList
        Dim SW As StreamReader = New System.IO.StreamReader(ReconstructTemp_OutputResiduals)
        Dim Tokens() As String
        Dim Line As String
        Dim M As String = Nothing
        Dim S As String = Nothing
        ' Set to 1 only when the row's month token matches the selected month. It is reset after
        ' every row, so one row's match never carries over to the next.
        Dim IsGood As Integer = 0
        Dim ModelNo As Integer
        Dim X As Double
        Dim Y As Double


        ' Reads until Peek reports the end of the stream with -1.
        While SW.Peek <> -1
            Line = SW.ReadLine()
            Tokens = Line.Split(vbTab)

            ' Selector index 0 to 11 maps to Jan to Dec, so at most one of these twelve tests can
            ' pass for a row. M keeps the full month name for the title; if no row matches, M
            ' stays Nothing and ModelNo stays 0, and the title shows that.
            If Month.SelectedIndex = 0 And Tokens(0) = "Jan" Then
                IsGood = 1
                M = "January"
            End If
            If Month.SelectedIndex = 1 And Tokens(0) = "Feb" Then
                IsGood = 1
                M = "February"
            End If
            If Month.SelectedIndex = 2 And Tokens(0) = "Mar" Then
                IsGood = 1
                M = "March"
            End If
            If Month.SelectedIndex = 3 And Tokens(0) = "Apr" Then
                IsGood = 1
                M = "April"
            End If
            If Month.SelectedIndex = 4 And Tokens(0) = "May" Then
                IsGood = 1
                M = "May"
            End If
            If Month.SelectedIndex = 5 And Tokens(0) = "Jun" Then
                IsGood = 1
                M = "June"
            End If
            If Month.SelectedIndex = 6 And Tokens(0) = "Jul" Then
                IsGood = 1
                M = "July"
            End If
            If Month.SelectedIndex = 7 And Tokens(0) = "Aug" Then
                IsGood = 1
                M = "August"
            End If
            If Month.SelectedIndex = 8 And Tokens(0) = "Sep" Then
                IsGood = 1
                M = "September"
            End If
            If Month.SelectedIndex = 9 And Tokens(0) = "Oct" Then
                IsGood = 1
                M = "October"
            End If
            If Month.SelectedIndex = 10 And Tokens(0) = "Nov" Then
                IsGood = 1
                M = "November"
            End If
            If Month.SelectedIndex = 11 And Tokens(0) = "Dec" Then
                IsGood = 1
                M = "December"
            End If

            ' A point is added only when both the month test and the model test pass. The model
            ' test compares the selected item with the raw text of field 1.
            If Model.SelectedItem = Tokens(1) And IsGood = 1 Then
                ModelNo = CInt(Tokens(1))
                ' Each plot type reads a different pair of columns and sets S, the title suffix.
                ' The axis titles chosen further down must stay in step with these cases.
                Select Case PlotType.SelectedIndex
                    Case 0
                        X = CDbl(Tokens(2))
                        Y = CDbl(Tokens(3))
                        S = "X vs. Y"
                    Case 1
                        X = CDbl(Tokens(3))
                        Y = CDbl(Tokens(4))
                        S = "Y vs. Y-Hat"
                    Case 2
                        X = CDbl(Tokens(4))
                        Y = CDbl(Tokens(5))
                        S = "Y-Hat vs. Residuals"
                    Case 3
                        X = CDbl(Tokens(2))
                        Y = CDbl(Tokens(5))
                        S = "X vs. Residuals"
                End Select

                y_vs_x_pointlist.Add(X, Y)
            End If

            IsGood = 0
        End While
        SW.Close()

        Dim myPane As GraphPane = ResidualChart.GraphPane

        ' Removes the previous scatter and any zoom state, so a redraw never mixes old points or
        ' an old zoom with the new data.
        myPane.CurveList.Clear()
        ResidualChart.ZoomOutAll(myPane)

        ResidualChart.MasterPane.Border.IsVisible = False
        myPane.Border.IsVisible = False
        myPane.Chart.Border.IsVisible = False

        ' Set the Title
        myPane.Title.Text = ReconstructTemp_IndStation & " > " & ReconstructTemp_DepStation & vbNewLine & M & " Model " & CStr(ModelNo) & " " & S

        'set the title font size
        myPane.Title.FontSpec.Size = 16
        myPane.Title.FontSpec.IsBold = True

        'set the X axis font sizes
        myPane.XAxis.Scale.FontSpec.Size = 12
        myPane.XAxis.Scale.FontSpec.IsBold = True
        myPane.XAxis.Scale.LabelGap = 0.2 'set the distance between label 

        'create the X axis title
        Select Case PlotType.SelectedIndex
            ' The X title follows the column read as X above: field 2 for types 0 and 3, field 3
            ' for type 1 and field 4 for type 2.
            Case 0, 3
                myPane.XAxis.Title.Text = "X"
            Case 1
                myPane.XAxis.Title.Text = "Y"
            Case 2
                myPane.XAxis.Title.Text = "Y-Hat"
        End Select
        'set the X axis title font size
        myPane.XAxis.Title.FontSpec.Size = 14
        myPane.XAxis.Title.FontSpec.IsBold = True

        'set tick thickness
        myPane.XAxis.MajorTic.PenWidth = 2.0F
        myPane.XAxis.MajorTic.IsInside = False
        myPane.XAxis.MajorTic.IsOpposite = False

        ' Minor ticks on the primary X axis and all ticks on the top axis are turned off, leaving
        ' only outward major ticks along the bottom.
        myPane.XAxis.MinorTic.IsAllTics = False
        myPane.X2Axis.MajorTic.IsAllTics = False
        myPane.X2Axis.MinorTic.IsAllTics = False

        myPane.YAxis.Scale.FontSpec.Size = 12
        myPane.YAxis.Scale.FontSpec.IsBold = True
        myPane.YAxis.Scale.LabelGap = 0.2 'set the distance between label 

        ' The Y title follows the column read as Y: field 3, field 4, or field 5 (residuals) for
        ' types 2 and 3.
        Select Case PlotType.SelectedIndex
            Case 0
                myPane.YAxis.Title.Text = "Y"
            Case 1
                myPane.YAxis.Title.Text = "Y-Hat"
            Case 2, 3
                myPane.YAxis.Title.Text = "Residuals"
        End Select

        myPane.YAxis.Title.FontSpec.Size = 14
        myPane.YAxis.Title.FontSpec.IsBold = True

        ' Draws a zero line only on the two residual plots, where points are read against zero.
        Select Case PlotType.SelectedIndex
            Case 0, 1
                myPane.YAxis.MajorGrid.IsZeroLine = False
            Case 2, 3
                myPane.YAxis.MajorGrid.IsZeroLine = True
        End Select

        myPane.YAxis.MajorTic.PenWidth = 2.0F
        myPane.YAxis.MajorTic.IsInside = False
        myPane.YAxis.MajorTic.IsOpposite = False
        myPane.YAxis.MinorTic.IsAllTics = False
        myPane.Y2Axis.MajorTic.IsAllTics = False
        myPane.Y2Axis.MinorTic.IsAllTics = False

        'hide legend border
        myPane.Legend.Border.IsVisible = False
        'set legend to bottom center
        myPane.Legend.Position = LegendPos.BottomCenter
        ' The legend is laid out here but hidden a few lines below, so these settings only matter
        ' if it is shown again.
        myPane.Legend.IsHStack = False
        myPane.Legend.Location.AlignV = AlignV.Top
        myPane.Legend.Location.AlignH = AlignH.Left
        myPane.Legend.FontSpec.Size = 10
        myPane.Legend.FontSpec.IsBold = True
        myPane.Legend.IsVisible = False 'False because the legend is automatically shown when two curves are used

        Dim myCurve As LineItem
        ' Adds the filtered points as a single curve with circle symbols, drawn in red.
        myCurve = myPane.AddCurve("Scatter Plot", y_vs_x_pointlist, Color.Red, SymbolType.Circle)
        ' Hiding the connecting line and filling the circles turns the curve into a scatter of
        ' solid red markers.
        myCurve.Line.IsVisible = False
        myCurve.Symbol.Fill = New ZedGraph.Fill(Brushes.Red)

        ' Recomputes the axis ranges from the new points; without it, the scales from the previous
        ' plot would remain.
        myPane.AxisChange()
        ResidualChart.Refresh()
        ' Restores the button text and state that Plot_Click changed before the redraw.
        Plot.Text = "Plot"
        Plot.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables the button while the plot is rebuilt; DrawResidualPlot turns it back on at its end.
    ''' </summary>
    Private Sub Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plot.Click
        Plot.Text = "Plotting..."
        Plot.Enabled = False
        DrawResidualPlot()

    End Sub

    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click

        ' Renders the whole master pane at 2307 by 1500 pixels and 288 dpi, the same arguments the
        ' save handler uses, so a copied image matches a saved one.
        Clipboard.SetImage(ResidualChart.MasterPane.GetImage(2307, 1500, 288, False))

    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click
        ' A device context taken from the form is only the reference for the new enhanced
        ' metafile, and it is released before anything is drawn.
        Dim myGraph As System.Drawing.Graphics = Me.CreateGraphics
        Dim hdc As IntPtr = myGraph.GetHdc
        Dim myImage As New System.Drawing.Imaging.Metafile(hdc, System.Drawing.Imaging.EmfType.EmfOnly)
        myGraph.ReleaseHdc(hdc)
        myGraph.Dispose()

        Dim bMyGraph As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(myImage)

        ' Drawing through a Graphics made from the metafile records the chart into it. The
        ' Graphics is disposed before the clipboard call because GDI+ completes the metafile
        ' recording only when that Graphics is released.
        ResidualChart.MasterPane.Draw(bMyGraph)
        bMyGraph.Dispose()

        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, myImage)

    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click

        ' Offers five raster formats. Every branch below renders the pane at the same size as the
        ' bitmap copy.
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim sPath As String

        SaveFileDialog1.Title = "Save Regression Model Residual Plot"
        SaveFileDialog1.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sPath = SaveFileDialog1.FileName

            ' The format follows the file name's ending, not the chosen filter, and the match
            ' ignores case. A name with none of these endings writes no file.
            If SaveFileDialog1.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                ' Each branch renders its own image, and the Using block disposes it once it has
                ' been written.
                Using img As Image = ResidualChart.MasterPane.GetImage(2307, 1500, 288, False)
                    img.Save(sPath, Imaging.ImageFormat.Bmp)
                End Using
            End If
            If SaveFileDialog1.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                Using img As Image = ResidualChart.MasterPane.GetImage(2307, 1500, 288, False)
                    img.Save(sPath, Imaging.ImageFormat.Gif)
                End Using
            End If
            If SaveFileDialog1.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                Using img As Image = ResidualChart.MasterPane.GetImage(2307, 1500, 288, False)
                    img.Save(sPath, Imaging.ImageFormat.Jpeg)
                End Using
            End If
            If SaveFileDialog1.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                Using img As Image = ResidualChart.MasterPane.GetImage(2307, 1500, 288, False)
                    img.Save(sPath, Imaging.ImageFormat.Png)
                End Using
            End If
            If SaveFileDialog1.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                Using img As Image = ResidualChart.MasterPane.GetImage(2307, 1500, 288, False)
                    img.Save(sPath, Imaging.ImageFormat.Tiff)
                End Using
            End If

        End If

    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click
        ' Prints through ZedGraph's own print routine for the control.
        Me.ResidualChart.DoPrint()
    End Sub

    Private Sub ResidualChart_ContextMenuBuilder(ByVal sender As ZedGraphControl, ByVal menuStrip As Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles ResidualChart.ContextMenuBuilder
        'This sub is used to remove the built-in copy, page setup, print, save as and set default menu options
        Dim toolstripMenuItem1 As ToolStripMenuItem = Nothing
        Dim toolstripMenuItem2 As ToolStripMenuItem = Nothing
        Dim toolstripMenuItem3 As ToolStripMenuItem = Nothing
        Dim toolstripMenuItem4 As ToolStripMenuItem = Nothing
        Dim toolstripMenuItem5 As ToolStripMenuItem = Nothing
        ' Built-in menu entries are found by their Tag strings. They are removed only after the
        ' loop, because removing items while For Each walks the collection would break the
        ' enumeration.
        For Each tstrip As ToolStripMenuItem In menuStrip.Items
            If tstrip.Tag = "copy" Then
                toolstripMenuItem1 = tstrip
            End If
            If tstrip.Tag = "page_setup" Then
                toolstripMenuItem2 = tstrip
            End If
            If tstrip.Tag = "print" Then
                toolstripMenuItem3 = tstrip
            End If
            If tstrip.Tag = "save_as" Then
                toolstripMenuItem4 = tstrip
            End If
            If tstrip.Tag = "set_default" Then
                toolstripMenuItem5 = tstrip
            End If
        Next
        menuStrip.Items.Remove(toolstripMenuItem1)
        menuStrip.Items.Remove(toolstripMenuItem2)
        menuStrip.Items.Remove(toolstripMenuItem3)
        menuStrip.Items.Remove(toolstripMenuItem4)
        menuStrip.Items.Remove(toolstripMenuItem5)
    End Sub

    Private Sub ReconstructTempFig_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Resets ReconstructTempFigDisp to 0 when the form closes.
        ReconstructTempFigDisp = 0

    End Sub
End Class
