Imports ZedGraph
Imports System.Math
Imports System.IO
Public Class CumSeriesFig

    Private Sub CumSeriesFig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
        DrawCumSeriesPlot()
        ' The caption is set only after drawing returns, so an error while reading the file leaves
        ' the designer caption in place.
        Select Case CumSeries_AnalysisType
            Case 1
                Me.Text = "Double Mass Plot"
            Case 2
                Me.Text = "Cumulated Difference Series Plot"
            Case 3
                Me.Text = "Cumulated Proportion Series Plot"
        End Select
    End Sub

    'SUBROUTINES TO DRAW DOUBLE MASS PLOTS

    Private Sub DrawCumSeriesPlot()

        'VARIABLE DEFINITIONS
        Const DataHeaderNo As Integer = 4   'NUMBER OF TEXT HEADER LINES AT TOP OF DATA FILE
        Dim HeaderLine As Integer           'HEADER LINE LOOP INDEX

        Dim i As Integer                    'LOOP INDEX
        Dim j As Integer                    'INDEX

        Dim StrArray() As String            'ARRAY USED TO STORE SPLIT STRINGS TAKEN FROM FILE
        Dim DummyArray() As Char            'ARRAY USED TO HOLD 7-CHARACTER STRING TO BECOME SIGNIFICANCE VALUE
        Dim DummyString As String           'DUMMY STRING USED TO CONVERT DUMMY ARRAY TO USEABLE P(SIGNIFICANCE) VALUE
        Dim PValue As Double                'VARIABLE FOR SIGNIFICANCE VALUE COMING FROM REGRESS2 OUTPUT FILE

        Dim Xvalue As Double                'DEPENDENT AXIS VALUE--EITHER X VALUE OR DATE AS A VALUE
        Dim Yvalue As Double                'INDEPENDENT AXIS VALUE--EITHER Y VALUE OR DATE AS A VALUE

        Dim PList As New PointPairList      'POINT PAIR LIST FOR LINE SEGMENTS
        Dim CumSeriesPlotLineSegments As LineItem 'THE ACTUAL LINE ITEM BEING TYPED AS "LINE SEGMENTS"

        Dim PListBSigBP As New PointPairList     'POINT PAIR LIST FOR SIGNIFICANT BREAKPOINTS
        Dim CumSeriesPlotSigBP As LineItem  'THE ACTUAL LINE ITEM BEING TYPED AS "SIGNIFICANT BREAKPOINTS"

        Dim PListBNotSigBP As New PointPairList     'POINT PAIR LIST FOR NOT SIGNIFICANT BREAKPOINTS
        Dim CumSeriesPlotNotSigBP As LineItem   'THE ACTUAL LINE ITEM BEING TYPED AS "NOT SIGNIFICANT BREAKPOINTS"

        Dim PointDate As Date               'TEMPORARY INCOMING DATE VALUE FOR TIME-SERIES ANALYZES

        Dim startDate As Date               'VARIABLE FOR PLOT STARTING DATE--USED FOR AXIS SELECTION
        Dim endDate As Date                 'VARIABLE FOR PLOT ENDING DATE--USED FOR AXIS SELECTION

        Dim ObjectData As New StreamReader(CumSeries_Output)   'ACTUAL CREATION OF THE SINGLE REGRESSION RESULTS OBJECT DATA
        Try

        'READ IN DATA FOR SINGLE REGRESSION RESULTS OBJECT
        For HeaderLine = 0 To DataHeaderNo - 1
            DummyString = ObjectData.ReadLine()                         'IGNORE DATA HEADER LINES
        Next

        ' Four header lines have already been skipped. Every remaining line, including a trailing
        ' blank one, is treated as a data row.
        While ObjectData.Peek <> -1
            DummyString = ObjectData.ReadLine()
            StrArray = DummyString.Split(Chr(9))                        'SPLIT EACH LINE AT THE TAB DELIMITER
            Select Case CumSeries_InputFormat
                Case 1                            'DATE/TYPE DATA
                    ' With date input the first two columns hold year and month, so the plotted
                    ' values start at column 2. With X/Y input they start at column 1. j must be
                    ' set before any column is read below.
                    j = 2
                Case 2                            'X/Y DATA
                    j = 1
            End Select
            Select Case CumSeries_AnalysisType
                Case 1
                    ' The double mass plot always reads a numeric X column, even for date input,
                    ' so only types 2 and 3 get a date axis.
                    Xvalue = StrArray(j)                         'STORE DEPENDENT (X) ARRAY VALUE AT THE CORRECT INDEX STORED IN ROW 4 OF "ALL" COMBINED FILES (REGRESSION 2 OUTPUT FILE)
                Case 2, 3
                    Select Case CumSeries_InputFormat
                        Case 1
                            ' The date is built as month/1/year from columns 1 and 0, so every
                            ' point sits on the first day of its month. Its X value is that date
                            ' as an OLE Automation number.
                            PointDate = New Date(CInt(StrArray(0)), CInt(StrArray(1)), 1)      'HOLDS THE CURRENT DATE FOR THE GIVEN DATAPOINT IN THE SERIES BEING PLOTTED
                        Case 2
                            Xvalue = StrArray(j)                 'STORE DEPENDENT (X) ARRAY VALUE
                    End Select
            End Select
            ' Relies on implicit string-to-Double conversion, so a non-numeric field throws
            ' InvalidCastException and stops the load. Y always sits one column after X.
            Yvalue = StrArray(j + 1)                     'STORE INDEPENDENT (Y) ARRAY VALUE AT THE CORRECT INDEX STORED IN ROW 5 OF "ALL" COMBINED FILES (REGRESSION 2 OUTPUT FILE)

            ' A field holding a single space means the row has no breakpoint test, and the point
            ' goes to the plain series. Any other content must carry a p-value in the form parsed
            ' below.
            If StrArray(j + 2) <> " " Then              'ALSO TEST TO SEE WHETHER THERE IS SIGNIFICANCE VALUE AVAILABLE FOR THE BREAKPOINT ANALYZES
                DummyArray = StrArray(j + 2).ToCharArray()     '7 CHARACTERS IN ARRAY READING FORMAT "P = 0.05"
                DummyString = ""                            'RESET DUMMY STRING BECAUSE ANALYSIS MAY BE LOOPED
                ' The p-value is taken from character 6 up to, but not including, the next comma.
                ' The field must be at least 7 characters long and hold a comma after index 6, or
                ' the array index runs out of range. For example, if characters 6 onward read
                ' "0.012, ...", the value is 0.012.
                i = 6                                       'START READING FROM THE 6TH INDEX (0-5 BEING THE STRING "P = _._.BEFORE )
                Do
                    DummyString = DummyString & DummyArray(i)
                    i += 1
                Loop Until DummyArray(i) = ","
                PValue = DummyString
                ' The test is strict, so a p-value of exactly 0.05 is plotted as not significant.
                If PValue < 0.05 Then                       'PLOT SIGNIFICANT BREAKPOINTS SEPARATELY
                    Select Case CumSeries_InputFormat
                        Case 1
                            Select Case CumSeries_AnalysisType
                                Case 1
                                    PListBSigBP.Add(Xvalue, Yvalue)            'DEPENDING ON THE ANALYSIS TYPE, X VALUES ARE EITHER READ IN AS XS OR DATES
                                Case 2, 3
                                    PListBSigBP.Add(PointDate.ToOADate(), Yvalue)            'TEMPORARY DATE VALUE ("MONTH/YEAR" IS CONVERTED TO AN OADATE VALUE AND USED TO PLOT TIME-SERIES POINTS
                            End Select
                        Case 2
                            PListBSigBP.Add(Xvalue, Yvalue)            'DEPENDING ON THE ANALYSIS TYPE, X VALUES ARE EITHER READ IN AS XS OR DATES
                    End Select
                Else
                    Select Case CumSeries_InputFormat
                        Case 1
                            Select Case CumSeries_AnalysisType
                                Case 1
                                    PListBNotSigBP.Add(Xvalue, Yvalue)            'DEPENDING ON THE ANALYSIS TYPE, X VALUES ARE EITHER READ IN AS XS OR DATES
                                Case 2, 3
                                    PListBNotSigBP.Add(PointDate.ToOADate(), Yvalue)            'TEMPORARY DATE VALUE ("MONTH/YEAR" IS CONVERTED TO AN OADATE VALUE AND USED TO PLOT TIME-SERIES POINTS
                            End Select
                        Case 2
                            PListBNotSigBP.Add(Xvalue, Yvalue)            'DEPENDING ON THE ANALYSIS TYPE, X VALUES ARE EITHER READ IN AS XS OR DATES
                    End Select
                End If
            Else
                Select Case CumSeries_InputFormat
                    Case 1
                        Select Case CumSeries_AnalysisType
                            Case 1
                                PList.Add(Xvalue, Yvalue)            'DEPENDING ON THE ANALYSIS TYPE, X VALUES ARE EITHER READ IN AS XS OR DATES
                            Case 2, 3
                                PList.Add(PointDate.ToOADate(), Yvalue)            'TEMPORARY DATE VALUE ("MONTH/YEAR" IS CONVERTED TO AN OADATE VALUE AND USED TO PLOT TIME-SERIES POINTS
                        End Select
                    Case 2
                        PList.Add(Xvalue, Yvalue)            'DEPENDING ON THE ANALYSIS TYPE, X VALUES ARE EITHER READ IN AS XS OR DATES
                End Select
            End If                  'Ends DateValue & X/Y conditional statement

        End While                   'Signifies that the entire file has been read

        Finally
        ObjectData.Close()          'CLOSES THE SINGLE REGRESSION RESULTS FILE
        End Try

        'SETUP THE GRAPH
        Dim myPane As GraphPane = Me.CumSeriesChart.GraphPane

        ' Clearing first keeps curves from an earlier draw on this pane from stacking up.
        myPane.CurveList.Clear()

        'MAKE SURE THAT ALL ITEMS ARE AUTO-SCALED
        CumSeriesChart.ZoomOutAll(myPane)

        Me.CumSeriesChart.MasterPane.Border.IsVisible = False
        myPane.Border.IsVisible = False
        myPane.Chart.Border.IsVisible = False

        'TITLES
        Select Case CumSeries_InputFormat
            Case 1
                ' Date input shows month/year in the title, while X/Y input shows years only.
                myPane.Title.Text = CumSeries_StationName1 & " / " & CumSeries_StationName2 & vbCrLf & CumSeries_StartMonth & "/" & CumSeries_StartYear & " - " & CumSeries_EndMonth & "/" & CumSeries_EndYear
            Case 2
                myPane.Title.Text = CumSeries_StationName1 & " / " & CumSeries_StationName2 & vbCrLf & CumSeries_StartYear & " - " & CumSeries_EndYear
        End Select

        myPane.Title.FontSpec.Size = 16
        myPane.Title.FontSpec.IsBold = True

        'X AXIS
        If CumSeries_InputFormat = 1 And (CumSeries_AnalysisType = 2 Or CumSeries_AnalysisType = 3) Then
            myPane.XAxis.Type = AxisType.Date
            ' The date axis runs from the first day of the start month to the first day of the end
            ' month, matching the day-1 dates given to the points.
            startDate = New Date(CInt(CumSeries_StartYear), CInt(CumSeries_StartMonth), 1)
            endDate = New Date(CInt(CumSeries_EndYear), CInt(CumSeries_EndMonth), 1)
            myPane.XAxis.Scale.Min = startDate.ToOADate()
            myPane.XAxis.Scale.Max = endDate.ToOADate()
            myPane.XAxis.Scale.MajorUnit = DateUnit.Month
        End If

        myPane.XAxis.Scale.FontSpec.Size = 12
        myPane.XAxis.Scale.FontSpec.IsBold = True
        myPane.XAxis.Scale.LabelGap = 0.2

        If CumSeries_InputFormat = 1 And (CumSeries_AnalysisType = 2 Or CumSeries_AnalysisType = 3) Then
            myPane.XAxis.Title.Text = "Date"
        Else
            myPane.XAxis.Title.Text = "X"
        End If
        myPane.XAxis.Title.FontSpec.Size = 14
        myPane.XAxis.Title.FontSpec.IsBold = True
        myPane.XAxis.MajorTic.PenWidth = 2
        myPane.XAxis.MajorTic.IsInside = False
        myPane.XAxis.MajorTic.IsOpposite = False
        myPane.XAxis.MinorTic.IsAllTics = False
        myPane.X2Axis.MajorTic.IsAllTics = False
        myPane.X2Axis.MinorTic.IsAllTics = False

        'Y-AXIS SETTINGS
        myPane.YAxis.Scale.FontSpec.Size = 12
        myPane.YAxis.Scale.FontSpec.IsBold = True
        myPane.YAxis.Scale.LabelGap = 0.2

        myPane.YAxis.Title.Text = "Y"
        myPane.YAxis.Title.FontSpec.Size = 14
        myPane.YAxis.Title.FontSpec.IsBold = True
        myPane.YAxis.MajorGrid.IsZeroLine = False
        myPane.YAxis.MajorTic.PenWidth = 2
        myPane.YAxis.MajorTic.IsInside = False
        myPane.YAxis.MajorTic.IsOpposite = False
        myPane.YAxis.MinorTic.IsAllTics = False
        myPane.Y2Axis.MajorTic.IsAllTics = False
        myPane.Y2Axis.MinorTic.IsAllTics = False

        myPane.Legend.Border.IsVisible = False
        myPane.Legend.Position = LegendPos.BottomCenter
        myPane.Legend.IsHStack = False
        myPane.Legend.Location.AlignV = AlignV.Top
        myPane.Legend.Location.AlignH = AlignH.Left
        myPane.Legend.FontSpec.Size = 10
        myPane.Legend.FontSpec.IsBold = True

        'SIGNIFICANT BREAKPOINT POINTS & STRUCTURING
        CumSeriesPlotSigBP = myPane.AddCurve("Significant Breakpoint", PListBSigBP, Color.Red, SymbolType.Diamond)
        ' The breakpoint curves are added before the plain series. ZedGraph draws the curve list
        ' from last to first, so breakpoint markers land on top of the blue points and are listed
        ' first in the legend.
        CumSeriesPlotSigBP.Line.IsVisible = False
        CumSeriesPlotSigBP.Symbol.Size = 8
        CumSeriesPlotSigBP.Symbol.Fill = New Fill(Brushes.Red)

        'NOT-SIGNIFICANT BREAKPOINTS AND STRUCTURING
        CumSeriesPlotNotSigBP = myPane.AddCurve("Potential Breakpoint (Not Significant)", PListBNotSigBP, Color.Orange, SymbolType.Circle)
        CumSeriesPlotNotSigBP.Line.IsVisible = False
        CumSeriesPlotNotSigBP.Symbol.Size = 6
        CumSeriesPlotNotSigBP.Symbol.Fill = New Fill(Brushes.Orange)

        'LINE SEGMENTS AND STRUCTURING
        CumSeriesPlotLineSegments = myPane.AddCurve("Line Segment", PList, Color.Blue, SymbolType.Circle)
        ' All three curves are drawn as markers only, so the "Line Segment" series shows points,
        ' not a connected line.
        CumSeriesPlotLineSegments.Line.IsVisible = False
        CumSeriesPlotLineSegments.Symbol.Size = 6
        CumSeriesPlotLineSegments.Symbol.Fill = New Fill(Brushes.Blue)

        ' AxisChange must follow AddCurve so the auto-scaled axes fit the new data. The fixed date
        ' range set above is kept.
        myPane.AxisChange()
        Me.CumSeriesChart.Refresh()

    End Sub

    Private Sub CopyBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBitmap.Click
        ' 2307 x 1500 pixels at 288 dpi gives roughly 8.0 x 5.2 inches. That is close to the 769 x
        ' 500 aspect ratio of the on-screen chart, about 1.54.
        Clipboard.SetImage(Me.CumSeriesChart.MasterPane.GetImage(2307, 1500, 288, False))

    End Sub

    Private Sub CopyMetafile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMetafile.Click

        ' The metafile is 700 x 500, a 1.4 aspect ratio, narrower than the bitmap copy.
        Dim myMetaFile As System.Drawing.Imaging.Metafile = Me.CumSeriesChart.MasterPane.GetMetafile(700, 500, True)
        ClipboardMetafileHelper.PutEnhMetafileOnClipboard(Me.Handle, myMetaFile)

    End Sub

    Private Sub SaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChart.Click
        Dim ChartSaveAs As New SaveFileDialog
        Dim FileName As String

        ChartSaveAs.Title = "Save Cumulated Series Plot"
        ChartSaveAs.Filter = "Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|TIFF (*.tif)|*.tif"
        If ChartSaveAs.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileName = ChartSaveAs.FileName
            ' The format follows the ending of the file name, not the filter entry chosen. Every
            ' format is rendered at the same 2307 x 1500, 288 dpi size as the bitmap copy.
            If ChartSaveAs.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then    'IF THE STRING ENDS IN BMP THEN SAVE AS A BITMAP IMAGE
                CumSeriesChart.MasterPane.GetImage(2307, 1500, 288, False).Save(FileName, System.Drawing.Imaging.ImageFormat.Bmp)

            End If
            If ChartSaveAs.FileName.EndsWith("gif", StringComparison.OrdinalIgnoreCase) Then   'IF THE STRING ENDS IN GIF THEN SAVE AS A GIF IMAGE
                CumSeriesChart.MasterPane.GetImage(2307, 1500, 288, False).Save(FileName, System.Drawing.Imaging.ImageFormat.Gif)
            End If
            If ChartSaveAs.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then   'IF THE STRING ENDS IN JPG THEN SAVE AS A JPEG IMAGE
                CumSeriesChart.MasterPane.GetImage(2307, 1500, 288, False).Save(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
            If ChartSaveAs.FileName.EndsWith("png", StringComparison.OrdinalIgnoreCase) Then   'IF THE STRING ENDS IN PNG THEN SAVE AS A PNG IMAGE
                CumSeriesChart.MasterPane.GetImage(2307, 1500, 288, False).Save(FileName, System.Drawing.Imaging.ImageFormat.Png)
            End If
            If ChartSaveAs.FileName.EndsWith("tif", StringComparison.OrdinalIgnoreCase) Then   'IF THE STRING ENDS IN TIF THEN SAVE AS A TIFF IMAGE
                CumSeriesChart.MasterPane.GetImage(2307, 1500, 288, False).Save(FileName, System.Drawing.Imaging.ImageFormat.Tiff)
            End If
        End If

    End Sub

    Private Sub PrintChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintChart.Click
        CumSeriesChart.DoPrint()

    End Sub

    Private Sub CumSeriesChart_ContextMenuBuilder(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles CumSeriesChart.ContextMenuBuilder
        Dim copyItem As ToolStripMenuItem = Nothing
        Dim pageSetupItem As ToolStripMenuItem = Nothing
        Dim printItem As ToolStripMenuItem = Nothing
        Dim saveItem As ToolStripMenuItem = Nothing
        Dim defaultItem As ToolStripMenuItem = Nothing

        For Each item As ToolStripMenuItem In menuStrip.Items
            ' The default ZedGraph menu entries are found by their Tag strings. Removing them
            ' leaves the form buttons as the only copy, save and print path, while entries with
            ' other tags stay.
            If item.Tag = "copy" Then copyItem = item
            If item.Tag = "page_setup" Then pageSetupItem = item
            If item.Tag = "print" Then printItem = item
            If item.Tag = "save_as" Then saveItem = item
            If item.Tag = "set_default" Then defaultItem = item
        Next

        menuStrip.Items.Remove(copyItem)
        menuStrip.Items.Remove(pageSetupItem)
        menuStrip.Items.Remove(printItem)
        menuStrip.Items.Remove(saveItem)
        menuStrip.Items.Remove(defaultItem)

    End Sub

    Private Sub DoubleMassFig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Reset whenever the window closes, by any means.
        CumSeriesFigDisp = 0
    End Sub
 
End Class
