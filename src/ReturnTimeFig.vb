' Reads a tab-separated table of return periods and recurrence probabilities from a text file and
' plots it as one blue line in a ZedGraph chart. It also lets the user copy, save or print that
' chart. Loading the form sets the help namespace and draws the plot once. The number of data rows
' read sets the X-axis maximum, and the Y axis is fixed at 0 to 1. The copy and save buttons
' render the chart's master pane as a 2307 by 1500 image at 288 dpi, or record it into an enhanced
' metafile for the clipboard. The print button hands printing to the control. The right-click menu
' loses its built-in copy, page setup, print, save and set-default items, and closing the form
' resets ReturnTimeFigDisp to 0.
Imports ZedGraph
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Printing


Public Class ReturnTimeFig

    ''' <summary>
    ''' Paints a diagonal gradient over the whole client area after base painting. It runs from
    ''' white at the top-left corner to light slate gray at the bottom-right, and the brush is
    ''' disposed by the Using block.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Using LinearGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
        New Point(0, 0), _
        New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
        Color.White, _
        Color.LightSlateGray)

            e.Graphics.FillRectangle(LinearGradientBrush, Me.ClientRectangle)
        End Using

    End Sub

    Private Sub ReturnTimeFig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.SyriZaHelp.HelpNamespace = SyriZaUG

        'call draw sub
        DrawProbPlot()

    End Sub

    ''' <summary>
    ''' Builds the point list from the file first, then clears and restyles the pane, so each call
    ''' replaces any earlier curve rather than adding to it.
    ''' </summary>
    Private Sub DrawProbPlot()

        Dim Tstr() As String
        Dim Prob As Double
        Dim RTime As Integer
        Dim P As Integer
        Dim H As Integer
        Dim Row As String

        'create pointpair list
        Dim RTList As New PointPairList

        'open file for reading
        Dim sr As System.IO.StreamReader
        ' The first ten lines of ReturnTime_Output are header text and are read and discarded.
        ' Data rows start on the eleventh line.
        sr = New System.IO.StreamReader(ReturnTime_Output)

        'skip file header
        For H = 0 To 9
            Row = sr.ReadLine
        Next

        'loop for each line in table
        While sr.Peek <> -1

            'get next row of table
            Row = sr.ReadLine

            'split row at tabs
            Tstr = Row.Split(vbTab)

            'get x, y values
            RTime = Tstr(0)
            ' Both fields are converted implicitly, the first to Integer and the second to Double.
            ' A row with fewer than two tab-separated fields, or with non-numeric text, throws
            ' here.
            Prob = Tstr(1)

            'add pair to point list
            RTList.Add(RTime, Prob)

            'increment counter
            P = P + 1

        End While
        ' P now holds the number of data rows read; it is used below as the X-axis maximum.
        sr.Close()

        'clear list
        Dim RTPane As GraphPane = Me.ProbChart.GraphPane
        ' Clearing old curves and zooming out resets any earlier plot and user zoom before the
        ' axes are set again.
        RTPane.CurveList.Clear()


        'zoom out all zed graph controls
        ProbChart.ZoomOutAll(RTPane)

        'remove border
        ProbChart.MasterPane.Border.IsVisible = False
        RTPane.Border.IsVisible = False
        RTPane.Chart.Border.IsVisible = False

        'set title
        RTPane.Title.Text() = ReturnTime_Header & vbLf & ReturnTime_StartYear & " - " & ReturnTime_EndYear
        RTPane.Title.FontSpec.Size = 16
        RTPane.Title.FontSpec.IsBold = True

        'set X-Axis
        RTPane.XAxis.Scale.Max = P
        ' The maximum is the row count, not the largest return time. For example, 100 rows give an
        ' axis from 0 to 100 whatever values sit in the first column.
        RTPane.XAxis.Scale.Min = 0
        RTPane.XAxis.Scale.FontSpec.Size = 12
        RTPane.XAxis.Scale.FontSpec.IsBold = True
        RTPane.XAxis.Scale.LabelGap = 0.2
        RTPane.XAxis.Title.Text = "N-Year"
        RTPane.XAxis.Title.FontSpec.Size = 14
        RTPane.XAxis.Title.FontSpec.IsBold = True
        RTPane.XAxis.MajorTic.PenWidth = 2
        RTPane.XAxis.MajorTic.IsInside = False
        RTPane.XAxis.MajorTic.IsOpposite = False
        RTPane.XAxis.MajorTic.Size = 10
        RTPane.XAxis.MinorTic.IsInside = False
        RTPane.XAxis.MinorTic.IsOpposite = False
        RTPane.XAxis.MinorTic.Size = 5
        RTPane.X2Axis.MajorTic.IsAllTics = False
        RTPane.X2Axis.MinorTic.IsAllTics = False

        'set y-axis
        RTPane.YAxis.Scale.Max = 1
        ' Probabilities are plotted on a fixed 0 to 1 scale instead of one scaled to the data.
        RTPane.YAxis.Scale.Min = 0
        RTPane.YAxis.Scale.FontSpec.Size = 12
        RTPane.YAxis.Scale.FontSpec.IsBold = True
        RTPane.YAxis.Scale.LabelGap = 0.2
        RTPane.YAxis.Title.Text = "Probability of Recurrence"
        RTPane.YAxis.Title.FontSpec.Size = 14
        RTPane.YAxis.Title.FontSpec.IsBold = True
        RTPane.YAxis.MajorGrid.IsZeroLine = False
        RTPane.YAxis.MajorTic.PenWidth = 2
        RTPane.YAxis.MajorTic.IsInside = False
        RTPane.YAxis.MajorTic.IsOpposite = False
        RTPane.YAxis.MajorTic.Size = 10
        RTPane.YAxis.MinorTic.IsAllTics = False
        RTPane.Y2Axis.MajorTic.IsAllTics = False
        RTPane.Y2Axis.MinorTic.IsAllTics = False

        'add data
        Dim RTCurve As LineItem = RTPane.AddCurve("Data", RTList, Color.Blue, SymbolType.None)
        ' A tension of 0 draws straight segments between points, so no curve smoothing is added
        ' between rows.
        RTCurve.Line.SmoothTension = 0
        RTCurve.Line.Width = 2

        'remove legend
        RTPane.Legend.IsVisible = False

        'show plot
        RTPane.AxisChange()
        ' AxisChange recomputes axis layout for the new data and scales, and must run before the
        ' control is refreshed.
        Me.ProbChart.Refresh()

    End Sub

    ''' <summary>
    ''' Renders the master pane as a 2307 by 1500 pixel image at 288 dpi and places it on the
    ''' clipboard.
    ''' </summary>
    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click

        'puts bitmap of figure on clipboard
        Clipboard.SetImage(ProbChart.MasterPane.GetImage(2307, 1500, 288))

    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click

        'create graphics element
        Dim graphics_context As Graphics = Me.CreateGraphics()

        'get device context
        Dim dc As IntPtr = graphics_context.GetHdc()

        'create enhanced metafile for clipboard
        Dim vMetafile As New Metafile(dc, EmfType.EmfOnly)
        ' The form's device context serves only as a reference for creating the metafile. It is
        ' released and the Graphics disposed before anything is drawn.
        graphics_context.ReleaseHdc(dc)
        graphics_context.Dispose()

        'make graphic from image
        Dim metafile_context As Graphics = Graphics.FromImage(vMetafile)

        'draw master pane
        ProbChart.MasterPane.Draw(metafile_context)
        ' Disposing the metafile's Graphics ends recording, so the metafile is complete before it
        ' goes to the clipboard.
        metafile_context.Dispose()

        'put on clipboard
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, vMetafile)

    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click

        Dim SavefileDialog As New Windows.Forms.SaveFileDialog
        Dim Filename As String

        'set save dialog options
        SavefileDialog.Title = "Save Return Time Analysis Probability Plot"
        SavefileDialog.Filter = _
            "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"


        'if save, then save chart
        If SavefileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            'save chart
            Filename = SavefileDialog.FileName
            'get file extension from filename
            'write to file depending on the extension
            Using ChartImage As Image = ProbChart.MasterPane.GetImage(2307, 1500, 288)
                ' Each extension is tested separately and case-insensitively. A file name ending
                ' in none of the five extensions writes nothing.
                If SavefileDialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(Filename, ImageFormat.Bmp)
                End If
                If SavefileDialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(Filename, ImageFormat.Gif)
                End If
                If SavefileDialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(Filename, ImageFormat.Jpeg)
                End If
                If SavefileDialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(Filename, ImageFormat.Png)
                End If
                If SavefileDialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                    ChartImage.Save(Filename, ImageFormat.Tiff)
                End If
            End Using

        End If

    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click

        'subroutine prints chart using default printer
        ProbChart.DoPrint()
    End Sub

    ''' <summary>
    ''' Items are found by their Tag strings rather than by position, so the removal does not depend
    ''' on menu order.
    ''' </summary>
    Private Sub ProbChart_ContextMenuBuilder(ByVal sender As ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles ProbChart.ContextMenuBuilder

        'this subroutine removes unwanted options from right-click menu

        'declare menu items
        Dim ItemCopy As ToolStripMenuItem
        Dim ItemPageSetup As ToolStripMenuItem
        Dim ItemPrint As ToolStripMenuItem
        Dim ItemSaveAs As ToolStripMenuItem
        Dim ItemSetDefault As ToolStripMenuItem

        'loop through items collection
        For Each vItem As ToolStripMenuItem In menuStrip.Items
            'detect items that contain specified tags
            'set references for more readable/understandable code
            If vItem.Tag = "copy" Then ItemCopy = vItem
            If vItem.Tag = "page_setup" Then ItemPageSetup = vItem
            If vItem.Tag = "print" Then ItemPrint = vItem
            If vItem.Tag = "save_as" Then ItemSaveAs = vItem
            If vItem.Tag = "set_default" Then ItemSetDefault = vItem
        Next

        'remove unwanted menu items
        menuStrip.Items.Remove(ItemCopy)
        menuStrip.Items.Remove(ItemPageSetup)
        menuStrip.Items.Remove(ItemPrint)
        menuStrip.Items.Remove(ItemSaveAs)
        menuStrip.Items.Remove(ItemSetDefault)

    End Sub

    ''' <summary>
    ''' Resetting the shared ReturnTimeFigDisp value to 0 records that this form is no longer shown.
    ''' </summary>
    Private Sub ReturnTimeFig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        'show that form is unloaded
        ReturnTimeFigDisp = 0

    End Sub

End Class
