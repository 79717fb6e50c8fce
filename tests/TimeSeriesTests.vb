Imports ZedGraph

''' <summary>
''' Checks the Time Series Plot tool's statistics text and its ZedGraph chart on five yearly values,
''' one of them missing.
''' </summary>
Public Class TimeSeriesTests

    <Fact>
    Public Sub TimeSeriesPlotShowsTheSeriesStatisticsAndItsChart()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Value"), Row(2000, 1), Row(2001, 3), Row(2002, -99), Row(2003, 4), Row(2004, 6))
                 Dim Tool As TimeSeriesPlot = Open(Of TimeSeriesPlot)(MainParent.TimeSeriesPlotToolStripMenuItem)
                 SetMember(Tool, "TimeSeriesPlot_Input", Input)
                 Tool.InputFileLocation.Text = "input.txt"
                 Tool.DataRowStartEntry.Text = "1"
                 Tool.DataColumnEntry.Text = "2"
                 Tool.StartYearEntry.Text = "2000"
                 Tool.EndYearEntry.Text = "2004"
                 Tool.TitleEntry.Text = "Station"
                 Tool.YAxisEntry.Text = "Value"
                 Tool.Plot.PerformClick()

                 ' Four values: mean 3.5; the fitted trend is 1.1 a year, with its slope test from Student's t.
                 Assert.Equal("Mean = 3.5" & vbCrLf & "Standard Deviation = 1.8" & vbCrLf & "Trend per Year = 1.1 " & Chr(177) & " 0.2121" & vbCrLf & "Slope Test p = 0.0352", Tool.PlotStats.Text)
                 Dim Data As CurveItem = Tool.TimeSeriesChart.GraphPane.CurveList("Data")
                 ' The 2002 value -99 is plotted at Double.MaxValue, which ZedGraph treats as a
                 ' missing point.
                 Assert.Equal(Double.MaxValue, Data.Points(2).Y)
                 Assert.True(WhiteOnScreen(Tool.TimeSeriesChart) > 0.5, "The chart does not show on screen.")
             End Sub)
    End Sub

End Class
