Option Strict Off
Imports ZedGraph
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing

Public Class DoubleMassFig

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e) 'always call base method
        'create brush to fill rectangle with custom gradient
        Dim m_pbrush As New LinearGradientBrush( _
                   New Point(0, 0), _
                   New Point(Me.ClientSize.Width, Me.ClientSize.Height), _
                   Color.White, _
                   Color.LightSlateGray)

        'paint background...change to client rectangle, so that
        'whole form is covered
        e.Graphics.FillRectangle(m_pbrush, Me.ClientRectangle)
        m_pbrush.Dispose()
    End Sub

    Private Sub DoubleMassFig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
        DrawDoubleMassPlot()
    End Sub

    ''' <summary>
    ''' Reads the DoubleMass_Output file and plots each data row by category. The first line is the
    ''' site name, the next three are skipped, and the fifth holds the tab-separated column
    ''' headings. Every line after that is one point.
    ''' </summary>
    Private Sub DrawDoubleMassPlot()
        Dim DoubleMass_Output_Reader As StreamReader
        Dim SiteName, Line As String

        Dim LineSegmentX, LineSegmentY As Double
        Dim LineSegmentString() As String
        Dim XColumn As String
        Dim YColumn As String
        Dim SBValue As Double
        Dim SBString As String
        Dim SBTest() As Char
        Dim T As Integer
        Dim CharIndex As Integer

        'This code is for Double Mass Curve Output File
        'create a new stream containing the input file
        DoubleMass_Output_Reader = New StreamReader(DoubleMass_Output)

        'Create lists of doubles to store the X and Y values
        Dim LSSegment As New PointPairList, DMLineSegment As New PointPairList, SBSegment As New PointPairList

        Try

        'Look for specific fields in the DMC output file
        SiteName = DoubleMass_Output_Reader.ReadLine
        ' These reads must stay in this order so that Line ends up holding the fifth line, the
        ' heading row used below.
        Line = DoubleMass_Output_Reader.ReadLine
        Line = DoubleMass_Output_Reader.ReadLine
        Line = DoubleMass_Output_Reader.ReadLine
        Line = DoubleMass_Output_Reader.ReadLine

        'Split the column line into strings and find the values we need
        LineSegmentString = Line.Split(vbTab)
        ' Format 1 has one more leading column than format 2, so every field sits one index
        ' further right.
        Select Case DoubleMass_InputFormat
            Case 1
                XColumn = LineSegmentString(2)
                YColumn = LineSegmentString(3)
            Case 2
                XColumn = LineSegmentString(1)
                YColumn = LineSegmentString(2)
        End Select

        'Parse out the values we need for plotting the breakpoints
        Do Until DoubleMass_Output_Reader.Peek = -1
            Line = DoubleMass_Output_Reader.ReadLine
            LineSegmentString = Line.Split(vbTab)

            Select Case DoubleMass_InputFormat
                Case 1
                    T = 2
                Case 2
                    T = 1
            End Select

            ' With Option Strict Off these text fields become Doubles implicitly, and a
            ' non-numeric field throws here.
            LineSegmentX = LineSegmentString(T)
            LineSegmentY = LineSegmentString(T + 1)

            'If there are significant breakpoints...
            If LineSegmentString(T + 2) <> " " Then

                'Parse out the DMC-statistic for each breakpoint
                SBTest = LineSegmentString(T + 2).ToCharArray
                ' A field holding a single space means the row is a plain line segment. Any other
                ' text must carry the statistic from character index 6 up to the first comma.
                SBString = ""
                CharIndex = 6
                ' The loop appends before it tests, so at least one character is always taken. For
                ' example, a field of "xxxxxx0.031,rest" yields "0.031". With no comma after index
                ' 6 the index runs off the end and throws.
                Do
                    SBString = SBString & SBTest(CharIndex)
                    CharIndex += 1
                Loop Until SBTest(CharIndex) = ","
                SBValue = CDbl(SBString)

                'If DMC-statistic < 0.05, give breakpoint "Significant Breakpoint" status
                If SBValue < 0.05 Then
                    ' The test is strict, so a value of exactly 0.05 is plotted as a potential
                    ' breakpoint.
                    SBSegment.Add(LineSegmentX, LineSegmentY)

                    'otherwise, give it "Potential Breakpoint" status
                Else
                    DMLineSegment.Add(LineSegmentX, LineSegmentY)
                End If

                'If there are no significant breakpoints, then the point belongs to a
                '"Line Segment"
            Else
                LSSegment.Add(LineSegmentX, LineSegmentY)
            End If

        Loop

        Finally
        'close the DMC Output file
        DoubleMass_Output_Reader.Close()
        End Try

        ' Clearing first keeps curves from piling up if the plot is drawn again on the same pane.
        Dim DMFigPane As GraphPane = DoubleMassChart.GraphPane

        'remove any previous curves
        DMFigPane.CurveList.Clear()

        'Set up the basic formatting of the form
        DoubleMassChart.ZoomOutAll(DMFigPane)
        DoubleMassChart.MasterPane.Border.IsVisible = False
        DMFigPane.Border.IsVisible = False
        DMFigPane.Chart.Border.IsVisible = False
        Select Case DoubleMass_InputFormat
            Case 1
                ' Format 1 shows month and year in the title, and format 2 shows years only.
                DMFigPane.Title.Text = SiteName & vbNewLine & _
                DoubleMass_StartMonth & "/" & DoubleMass_StartYear & " - " & _
                DoubleMass_EndMonth & "/" & DoubleMass_EndYear
            Case 2
                DMFigPane.Title.Text = SiteName & vbNewLine & DoubleMass_StartYear & _
                    " - " & DoubleMass_EndYear
        End Select
        DMFigPane.Title.FontSpec.Size = 16
        DMFigPane.Title.FontSpec.IsBold = True
        DMFigPane.XAxis.Scale.FontSpec.Size = 12
        DMFigPane.XAxis.Scale.FontSpec.IsBold = True
        DMFigPane.XAxis.Scale.LabelGap = 0.2
        DMFigPane.XAxis.Title.Text = XColumn
        DMFigPane.XAxis.Title.FontSpec.Size = 14
        DMFigPane.XAxis.Title.FontSpec.IsBold = True
        DMFigPane.XAxis.MajorTic.PenWidth = 2
        DMFigPane.XAxis.MajorTic.IsInside = False
        DMFigPane.XAxis.MajorTic.IsOpposite = False
        DMFigPane.XAxis.MinorTic.IsAllTics = False
        ' With IsOpposite False on the main axes, this leaves tics only on the bottom and left
        ' edges.
        DMFigPane.X2Axis.MajorTic.IsAllTics = False
        DMFigPane.X2Axis.MinorTic.IsAllTics = False
        DMFigPane.YAxis.Scale.FontSpec.Size = 12
        DMFigPane.YAxis.Scale.FontSpec.IsBold = True
        DMFigPane.YAxis.Scale.LabelGap = 0.2
        DMFigPane.YAxis.Title.Text = YColumn
        DMFigPane.YAxis.Title.FontSpec.Size = 14
        DMFigPane.YAxis.Title.FontSpec.IsBold = True
        DMFigPane.YAxis.MajorGrid.IsZeroLine = False
        DMFigPane.YAxis.MajorTic.PenWidth = 2
        DMFigPane.YAxis.MajorTic.IsInside = False
        DMFigPane.YAxis.MajorTic.IsOpposite = False
        DMFigPane.YAxis.MinorTic.IsAllTics = False
        DMFigPane.Y2Axis.MajorTic.IsAllTics = False
        DMFigPane.Y2Axis.MinorTic.IsAllTics = False
        DMFigPane.Legend.Border.IsVisible = False
        ' The legend sits under the chart with its entries stacked in one column.
        DMFigPane.Legend.Position = LegendPos.BottomCenter
        DMFigPane.Legend.IsHStack = False
        DMFigPane.Legend.Location.AlignV = AlignV.Top
        DMFigPane.Legend.Location.AlignH = AlignH.Left
        DMFigPane.Legend.FontSpec.Size = 10
        DMFigPane.Legend.FontSpec.IsBold = True

        'Create the actual curves on the Chart (only the scatter chart)
        Dim SBCurve As LineItem = DMFigPane.AddCurve("Significant Breakpoint", SBSegment, Color.Red, SymbolType.Diamond)
        ' Markers only, so each category reads as a scatter of points, not a connected line.
        SBCurve.Line.IsVisible = False
        SBCurve.Symbol.Size = 8
        SBCurve.Symbol.Fill = New Fill(Brushes.Red)

        Dim DMCurve As LineItem = DMFigPane.AddCurve("Potential Breakpoint (Not Significant)", DMLineSegment, Color.Orange, SymbolType.Circle)
        DMCurve.Line.IsVisible = False
        DMCurve.Symbol.Size = 6
        DMCurve.Symbol.Fill = New Fill(Brushes.Orange)

        Dim LSCurve As LineItem = DMFigPane.AddCurve("Line Segment", LSSegment, Color.Blue, SymbolType.Circle)
        LSCurve.Line.IsVisible = False
        LSCurve.Symbol.Size = 6
        LSCurve.Symbol.Fill = New Fill(Brushes.Blue)

        'Setup the Chart Axis and display the graph
        DMFigPane.AxisChange()
        ' Refresh repaints the control so the new curves and rescaled axes appear at once.
        DoubleMassChart.Refresh()

    End Sub

    ''' <summary>
    ''' The image is 3 × 769 by 3 × 500 pixels at 288 dpi (3 × 96). That keeps the control's aspect
    ''' ratio and gives about 8.0 × 5.2 inches.
    ''' </summary>
    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click
        'Copy the current chart as a bitmap and place the output on the clipboard
        Clipboard.SetImage(DoubleMassChart.MasterPane.GetImage(2307, 1500, 288, False))
    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click
        'Copy the current chart as a metafile and place the output on the clipboard
        Dim G As Graphics = Me.CreateGraphics
        Dim ClipboardImage As Graphics
        ' The window's device context is used only as the reference for the metafile. It is
        ' released before anything is drawn.
        Dim HDC As IntPtr = G.GetHdc
        Dim EMF As New Metafile(HDC, EmfType.EmfOnly)
        G.ReleaseHdc(HDC)
        G.Dispose()
        ClipboardImage = Graphics.FromImage(EMF)
        DoubleMassChart.MasterPane.Draw(ClipboardImage)
        ' Disposing the Graphics ends the recording, which must happen before the metafile is
        ' handed on.
        ClipboardImage.Dispose()
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, EMF)
    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click
        'This procedure allows the user to save the currently displayed chart as different graphics
        Dim FileName As String
        Dim SaveDialog As New Windows.Forms.SaveFileDialog

        'Setup the save dialog box
        SaveDialog.Title = "Save Double Mass Plot"
        SaveDialog.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"

        'Save the graph according to the user specified file name and type
        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileName = SaveDialog.FileName

            ' The format follows the ending of the chosen name, not the selected filter index.
            ' Each branch renders a fresh image of the same size and resolution as the clipboard
            ' copy.
            If SaveDialog.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                Using ChartImage As Image = DoubleMassChart.MasterPane.GetImage(2307, 1500, 288, False)
                    ChartImage.Save(FileName, ImageFormat.Bmp)
                End Using

            End If

            If SaveDialog.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then
                Using ChartImage As Image = DoubleMassChart.MasterPane.GetImage(2307, 1500, 288, False)
                    ChartImage.Save(FileName, ImageFormat.Gif)
                End Using
            End If

            If SaveDialog.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                Using ChartImage As Image = DoubleMassChart.MasterPane.GetImage(2307, 1500, 288, False)
                    ChartImage.Save(FileName, ImageFormat.Jpeg)
                End Using
            End If

            If SaveDialog.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then
                Using ChartImage As Image = DoubleMassChart.MasterPane.GetImage(2307, 1500, 288, False)
                    ChartImage.Save(FileName, ImageFormat.Png)
                End Using
            End If

            If SaveDialog.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then
                Using ChartImage As Image = DoubleMassChart.MasterPane.GetImage(2307, 1500, 288, False)
                    ChartImage.Save(FileName, ImageFormat.Tiff)
                End Using
            End If

        End If
        SaveDialog.Dispose()

    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click
        'Select the current chart and print
        DoubleMassChart.DoPrint()
    End Sub

    Private Sub DoubleMassChart_ContextMenuBuilder(ByVal sender As ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles DoubleMassChart.ContextMenuBuilder
        'Remove all the default context menu options that are inactive
        Dim MenuItem1, MenuItem2, MenuItem3, MenuItem4, MenuItem5 As ToolStripMenuItem
        Dim item As ToolStripMenuItem
        ' Items are matched by their Tag text. The copy, print and save actions stay available
        ' through the form's own buttons.
        For Each item In menuStrip.Items
            If item.Tag = "copy" Then MenuItem1 = item
            If item.Tag = "page_setup" Then MenuItem2 = item
            If item.Tag = "print" Then MenuItem3 = item
            If item.Tag = "save_as" Then MenuItem4 = item
            If item.Tag = "set_default" Then MenuItem5 = item
        Next item
        menuStrip.Items.Remove(MenuItem1)
        menuStrip.Items.Remove(MenuItem2)
        menuStrip.Items.Remove(MenuItem3)
        menuStrip.Items.Remove(MenuItem4)
        menuStrip.Items.Remove(MenuItem5)
    End Sub

    Private Sub DoubleMassFig_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        DoubleMassFigDisp = 0
    End Sub

End Class
