' A form that reads a tab-separated precipitation frequency file, fills one count array per month
' plus one for the whole period, and draws the selected series as a red ZedGraph bar histogram.
' Each array is indexed by precipitation amount in hundredths of an inch, from 0 through 200. On
' load the drop-down is set to the whole-period view and the chart is drawn, and the Plot button
' redraws it for whatever period is selected. Other buttons copy the chart as a bitmap or
' metafile, save it to an image file or print it, and closing the form sets ScreenPrecipFigDisp to
' 0.
Imports ZedGraph
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Public Class ScreenPrecipFig
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to light slate gray at
        ' the bottom-right corner of the client area. The brush is rebuilt and disposed on every
        ' paint, so it follows resizes.
        Using LGB As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(LGB, Me.ClientRectangle)
        End Using
    End Sub
    Private Sub ScreenPrecipFig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
        ' Index 0 is the whole-period series, so the first drawing uses the "All" rows and a title
        ' without a period name.
        DisplayedPlot.SelectedIndex = 0
        DrawHistogram()
    End Sub
    Private Sub DrawHistogram()
        Dim InputStreamReader As StreamReader
        Dim TextLine As String
        Dim RowItems() As String
        Dim IdentifierString As String
        ' Each array has 201 slots, indexes 0 through 200, one per amount. A row whose amount
        ' field is outside 0 to 200 throws IndexOutOfRangeException while the file is being read.
        Dim PrecipDays(200) As Double
        Dim Jan(200) As Double
        Dim Feb(200) As Double
        Dim Mar(200) As Double
        Dim Apr(200) As Double
        Dim May(200) As Double
        Dim Jun(200) As Double
        Dim Jul(200) As Double
        Dim Aug(200) As Double
        Dim Sep(200) As Double
        Dim Oct(200) As Double
        Dim Nov(200) As Double
        Dim Dec(200) As Double
        Dim allList As PointPairList
        Dim myPane As GraphPane
        Dim YPoint As Double
        Dim k As Integer
        Dim InitDate As Date
        Dim FinDate As Date
        Dim FreqText As String
        allList = New PointPairList
        Dim XPoint As Double = 1
        InputStreamReader = New StreamReader(ScreenPrecip_Output)
        ' Skips the first three lines of the file as header lines before the data rows start.
        k = 0
        Do
            TextLine = InputStreamReader.ReadLine()
            k = k + 1
        Loop Until k = 3
        ' These dates are only used in the chart title. Day, month or year values that do not form
        ' a real date throw ArgumentOutOfRangeException here.
        InitDate = New Date(ScreenPrecip_StartYear, ScreenPrecip_StartMonth, ScreenPrecip_StartDay)
        FinDate = New Date(ScreenPrecip_EndYear, ScreenPrecip_EndMonth, ScreenPrecip_EndDay)
        Do Until InputStreamReader.Peek() = -1
            TextLine = InputStreamReader.ReadLine()
            RowItems = TextLine.Split(vbTab)
            IdentifierString = RowItems(0)
            If IdentifierString = "All" Then PrecipDays(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Jan" Then Jan(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Feb" Then Feb(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Mar" Then Mar(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Apr" Then Apr(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "May" Then May(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Jun" Then Jun(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Jul" Then Jul(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Aug" Then Aug(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Sep" Then Sep(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Oct" Then Oct(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Nov" Then Nov(CInt(RowItems(1))) = CDbl(RowItems(2))
            If IdentifierString = "Dec" Then Dec(CInt(RowItems(1))) = CDbl(RowItems(2))
            YPoint = CDbl(RowItems(1))
        Loop
        InputStreamReader.Close()
        XPoint = 0
        ' XPoint only takes whole values from 0, so the equality test ends the loop after 201
        ' points, one per array slot.
        Do Until XPoint = 201
            ' Seasonal and multi-month choices add the counts of their months at the same amount.
            ' For example, Winter at 10 is Jan(10) + Feb(10) + Dec(10). Case 0 leaves FreqText
            ' unset, which is fine because the title for index 0 does not use it.
            Select Case DisplayedPlot.SelectedIndex
                Case 0
                    YPoint = PrecipDays(CInt(XPoint))
                Case 1
                    YPoint = Jan(CInt(XPoint)) + Feb(CInt(XPoint)) + Dec(CInt(XPoint))
                    FreqText = "Winter"
                Case 2
                    YPoint = Mar(CInt(XPoint)) + Apr(CInt(XPoint)) + May(CInt(XPoint))
                    FreqText = "Spring"
                Case 3
                    YPoint = Jun(CInt(XPoint)) + Jul(CInt(XPoint)) + Aug(CInt(XPoint))
                    FreqText = "Summer"
                Case 4
                    YPoint = Sep(CInt(XPoint)) + Oct(CInt(XPoint)) + Nov(CInt(XPoint))
                    FreqText = "Fall"
                Case 5
                    YPoint = Jan(CInt(XPoint))
                    FreqText = "January"
                Case 6
                    YPoint = Feb(CInt(XPoint))
                    FreqText = "February"
                Case 7
                    YPoint = Mar(CInt(XPoint))
                    FreqText = "March"
                Case 8
                    YPoint = Apr(CInt(XPoint))
                    FreqText = "April"
                Case 9
                    YPoint = May(CInt(XPoint))
                    FreqText = "May"
                Case 10
                    YPoint = Jun(CInt(XPoint))
                    FreqText = "June"
                Case 11
                    YPoint = Jul(CInt(XPoint))
                    FreqText = "July"
                Case 12
                    YPoint = Aug(CInt(XPoint))
                    FreqText = "August"
                Case 13
                    YPoint = Sep(CInt(XPoint))
                    FreqText = "September"
                Case 14
                    YPoint = Oct(CInt(XPoint))
                    FreqText = "October"
                Case 15
                    YPoint = Nov(CInt(XPoint))
                    FreqText = "November"
                Case 16
                    YPoint = Dec(CInt(XPoint))
                    FreqText = "December"
                Case 17
                    YPoint = Mar(CInt(XPoint)) + Apr(CInt(XPoint)) + May(CInt(XPoint)) + Jun(CInt(XPoint)) + Jul(CInt(XPoint)) + Aug(CInt(XPoint))
                    FreqText = "March - August"
                Case 18
                    YPoint = Apr(CInt(XPoint)) + May(CInt(XPoint)) + Jun(CInt(XPoint)) + Jul(CInt(XPoint)) + Aug(CInt(XPoint))
                    FreqText = "April - August"
                Case 19
                    YPoint = May(CInt(XPoint)) + Jun(CInt(XPoint)) + Jul(CInt(XPoint)) + Aug(CInt(XPoint))
                    FreqText = "May - August"
            End Select
            If XPoint = 0 Then allList.Add(0, 0) Else allList.Add(XPoint, YPoint) 'otherwise plot draws a line from (0,0) to (1,y1)
            XPoint = XPoint + 1
        Loop
        'plot formatting:
        myPane = PrecipChart.GraphPane
        ' Clearing the old curve lets each redraw replace the bar series instead of stacking a new
        ' one on top. ZoomOutAll drops any zoom the user applied, so the fixed axis range below
        ' takes effect.
        myPane.CurveList.Clear()
        PrecipChart.ZoomOutAll(myPane)
        PrecipChart.MasterPane.Border.IsVisible = False
        myPane.Border.IsVisible = False
        myPane.Chart.Border.IsVisible = False
        If DisplayedPlot.SelectedIndex = 0 Then
            ' The title has two lines joined by CR LF. The dates are turned into text by the
            ' implicit Date-to-String conversion, which follows the current culture.
            myPane.Title.Text = ScreenPrecip_Header & Chr(13) & Chr(10) & InitDate & " - " & FinDate
        Else
            myPane.Title.Text = ScreenPrecip_Header & Chr(13) & Chr(10) & FreqText & " " & InitDate & " - " & FinDate
        End If
        myPane.Title.FontSpec.Size = 16
        myPane.Title.FontSpec.IsBold = True
        ' The X range is pinned to 0 through 200 to match the array indexes. The Y range is left
        ' to ZedGraph and is worked out from the bar heights when AxisChange runs.
        myPane.XAxis.Scale.Min = 0
        myPane.XAxis.Scale.Max = 200
        myPane.XAxis.Scale.FontSpec.Size = 12
        myPane.XAxis.Scale.FontSpec.IsBold = True
        myPane.XAxis.Scale.LabelGap = 0.2
        myPane.XAxis.Title.Text = "Precipitation Amounts (Hundredths of an Inch)"
        myPane.XAxis.Title.FontSpec.Size = 14
        myPane.XAxis.Title.FontSpec.IsBold = True
        myPane.XAxis.MajorTic.PenWidth = 2
        myPane.XAxis.MajorTic.IsInside = False
        myPane.XAxis.MajorTic.IsOpposite = False
        myPane.XAxis.MajorTic.Size = 10
        myPane.XAxis.MinorTic.IsInside = False
        myPane.XAxis.MinorTic.IsOpposite = False
        myPane.XAxis.MinorTic.Size = 5
        myPane.X2Axis.MajorTic.IsAllTics = False
        myPane.X2Axis.MinorTic.IsAllTics = False
        myPane.YAxis.Scale.FontSpec.Size = 12
        myPane.YAxis.Scale.FontSpec.IsBold = True
        myPane.YAxis.Scale.LabelGap = 0.2
        myPane.YAxis.Title.Text = "Frequency"
        myPane.YAxis.Title.FontSpec.Size = 14
        myPane.YAxis.Title.FontSpec.IsBold = True
        myPane.YAxis.MajorGrid.IsZeroLine = False
        myPane.YAxis.MajorTic.PenWidth = 2
        myPane.YAxis.MajorTic.IsInside = False
        myPane.YAxis.MajorTic.IsOpposite = False
        myPane.YAxis.MajorTic.Size = 10
        myPane.YAxis.MinorTic.IsAllTics = False
        myPane.Y2Axis.MajorTic.IsAllTics = False
        myPane.Y2Axis.MinorTic.IsAllTics = False
        myPane.Legend.IsVisible = False
        ' This adds the only curve on the pane. Its label never appears because the legend is
        ' hidden.
        myPane.AddBar("Precipiation Days", allList, Color.Red)
        myPane.AxisChange()
        PrecipChart.Refresh()
        ' This re-enables the button that Plot_Click disables. On the first load the same lines
        ' run and leave the button ready.
        Plot.Text = "Plot"
        Plot.Enabled = True
    End Sub
    Private Sub Plot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Plot.Click
        ' The button stays disabled until DrawHistogram reaches its last lines. If reading the
        ' file or drawing throws, it stays disabled.
        Plot.Text = "Plotting..."
        Plot.Enabled = False
        DrawHistogram()
    End Sub
    Private Sub CopyBitmap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click
        ' This renders the master pane off screen at 2307 by 1500 pixels and 288 dpi, without
        ' anti-aliasing, and puts the bitmap on the clipboard. SaveChart_Click uses the same size.
        Clipboard.SetImage(PrecipChart.MasterPane.GetImage(2307, 1500, 288, False))
    End Sub
    Private Sub CopyMetafile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click
        ' The form's device context is only used as the reference device when the metafile is
        ' created. It is released and the Graphics disposed before the chart is drawn into the
        ' metafile.
        Dim g As Graphics = Me.CreateGraphics
        Dim stream As IntPtr = g.GetHdc
        Dim mf As New Metafile(stream, EmfType.EmfOnly)
        g.ReleaseHdc(stream)
        g.Dispose()
        Dim g1 As Graphics = Graphics.FromImage(mf)
        ' The chart is drawn into the metafile through a Graphics over it. That Graphics must be
        ' disposed before the metafile is handed on, so that the drawing is complete.
        PrecipChart.MasterPane.Draw(g1)
        g1.Dispose()
        ' The form's window handle is passed to the helper along with the finished metafile.
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, mf)
    End Sub
    Private Sub SaveChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveChart.Click
        Dim SFD As New SaveFileDialog
        Dim FileName As String
        SFD.Title = "Save Precipitation Frequency Histogram"
        ' The filter offers five formats, and their extensions are the same ones tested against
        ' the chosen file name below.
        SFD.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        If SFD.ShowDialog() = DialogResult.OK Then
            FileName = SFD.FileName
            ' The format is chosen by how the file name ends, matched ignoring case. A name
            ' with none of these endings saves nothing.
            Using ChartImage As Image = PrecipChart.MasterPane.GetImage(2307, 1500, 288, False)
                If SFD.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then ChartImage.Save(FileName, ImageFormat.Bmp)
                If SFD.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then ChartImage.Save(FileName, ImageFormat.Gif)
                If SFD.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then ChartImage.Save(FileName, ImageFormat.Jpeg)
                If SFD.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then ChartImage.Save(FileName, ImageFormat.Png)
                If SFD.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then ChartImage.Save(FileName, ImageFormat.Tiff)
            End Using
        End If
    End Sub
    Private Sub PrintChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintChart.Click
        ' This starts ZedGraph's own printing for the chart control.
        PrecipChart.DoPrint()
    End Sub
    Private Sub PrecipChart_ContextMenuBuilder(ByVal sender As ZedGraphControl, ByVal menuStrip As ContextMenuStrip, ByVal mousePt As Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles PrecipChart.ContextMenuBuilder
        Dim Copy, PageSetup, Print, SaveAs, setdef As ToolStripMenuItem
        ' Finds the built-in context-menu items by their Tag text: copy, page setup, print, save
        ' as and set default. Each found item is then removed, which leaves the form's buttons as
        ' the way to do these actions.
        For Each Item As ToolStripMenuItem In menuStrip.Items          'traverse through the menu choices
            If Item.Tag = "copy" Then Copy = Item
            If Item.Tag = "page_setup" Then PageSetup = Item
            If Item.Tag = "print" Then Print = Item
            If Item.Tag = "save_as" Then SaveAs = Item
            If Item.Tag = "set_default" Then setdef = Item
        Next
        menuStrip.Items.Remove(Copy)
        menuStrip.Items.Remove(PageSetup)
        menuStrip.Items.Remove(Print)
        menuStrip.Items.Remove(SaveAs)
        menuStrip.Items.Remove(setdef)
    End Sub
    Private Sub ScreenPrecipFig_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Sets the shared ScreenPrecipFigDisp value back to 0 once this form has closed.
        ScreenPrecipFigDisp = 0
    End Sub
End Class
