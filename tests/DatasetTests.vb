Imports System.IO

Public Class DatasetTests

    <Fact>
    Public Sub DataEntryReportsGapsAndDuplicatedDays()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Temp"), Row(2000, 1, 1, 5), Row(2000, 1, 2, 6), Row(2000, 1, 3, 6), Row(2000, 1, 5, 7))
                 Dim Tool As DataEntry = Open(Of DataEntry)(MainParent.DataEntryAndGapToolStripMenuItem)
                 SetMember(Tool, "DataEntry_DataInput", Input)
                 Tool.DataRowStart.Text = "1"
                 Tool.DataColumnsEntry.Text = "1"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Assert.Equal("Missing Days Detected = 1", Tool.MissingDays_Label.Text)
                 Assert.Equal(CStr(#1/3/2000#) & " > " & CStr(#1/5/2000#), Tool.MissingDaysDetailsDisplay.Text)
                 Assert.Equal("Duplicate Entries Detected = 1", Tool.DuplicateEntry_Label.Text)
                 Assert.Equal(CStr(#1/2/2000#) & " - " & CStr(#1/3/2000#), Tool.DuplicateEntryDetailsDisplay.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddMissingDatesFillsTheGapWithMissingRows()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Month", "Day", "Precip"), Row(2000, 2, 2, 0.1), Row(2000, 2, 5, 0.2))
                 Dim Tool As AddMissingDates = Open(Of AddMissingDates)(MainParent.AddMissingDatesToolStripMenuItem)
                 SetMember(Tool, "AddMissingDates_DataInput", Input)
                 SetMember(Tool, "AddMissingDates_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.Format7.Checked = True
                 Tool.HeaderInfo.Text = "Complete"
                 RunTool(Tool)
                 Assert.Equal("Status:  Run Completed Successfully", Tool.Status_Label.Text)
                 Assert.Equal({"Complete", "", Row("Year", "Month", "Day", "Precip"), Row(2000, 2, 1, -99), Row(2000, 2, 2, 0.1), Row(2000, 2, 3, -99), Row(2000, 2, 4, -99), Row(2000, 2, 5, 0.2)},
                              File.ReadAllLines(OutputBeside(Input)))
             End Sub)
    End Sub

    <Fact>
    Public Sub TransformMonthlyDataPutsEachMonthOnItsOwnLine()
        OnUi(Sub()
                 Dim Input As String = DataFile(Row("Year", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"),
                                                Row(1950, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, -99))
                 Dim Tool As TransformMonth = Open(Of TransformMonth)(MainParent.TransformMonthlyPrecipDataToolStripMenuItem)
                 SetMember(Tool, "TransformMonth_Input", Input)
                 SetMember(Tool, "TransformMonth_Output", OutputBeside(Input))
                 Tool.DataRowStart.Text = "1"
                 Tool.HeaderInfo.Text = "Monthly"
                 RunTool(Tool)
                 Dim Output() As String = File.ReadAllLines(OutputBeside(Input))
                 Assert.Equal(15, Output.Length)
                 Assert.Equal(Row("Year", "Month", "Data"), Output(2))
                 Assert.Equal(Row(1950, 1, 1), Output(3))
                 Assert.Equal(Row(1950, 12, -99), Output(14))
             End Sub)
    End Sub

End Class
