' Collects the settings for a temperature-adjustment run on this form, stores them in shared
' AdjustStationSegments_ variables and starts a background worker. The radio-button and combo-box
' handlers keep the enabled controls consistent. The hourly choice decides whether Column3 and the
' second-observation panel can be used, and the sunrise/sunset file controls are enabled when
' Time1 is at index 0 or Time2 is at index 6. Text handlers store each entry as it is typed and
' flag it on EntryError when the assignment throws, while browse handlers fill the path variables
' from file dialogs. Run_Click reads those flags and variables back in a fixed order and stops at
' the first problem, then writes the remaining option values and calls RunWorkerAsync.
Partial Public Class AdjustStationSegments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Choosing three observations per day enables Column3, which Run_Click then requires because
    ''' it checks Column3 only while enabled. It also disables SecondObPanel and makes both Time2
    ''' and Time3 usable. Nothing happens when this button is being unchecked, because the state is
    ''' set by the handler of the button that became checked.
    ''' </summary>
    Private Sub HourlyThree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourlyThree.CheckedChanged
        If HourlyThree.Checked = True Then
            Column3.Enabled = True
            If ModernInputGroup.Enabled = False Then
                ModernInputGroup.Enabled = True
            End If
            SecondObPanel.Enabled = False
            If Time2.Enabled = False Then
                Time2.Enabled = True
            End If
            If Time3.Enabled = False Then
                Time3.Enabled = True
            End If
            ' This is the same sunrise/sunset trigger used by the other handlers: Time1 at index 0
            ' or Time2 at index 6. Time2 has just been enabled, so its index counts here without
            ' an Enabled test.
            If Time1.SelectedIndex = 0 Or Time2.SelectedIndex = 6 Then
                SunriseSunsetFileLocation.Enabled = True
                SunriseSunsetBrowse.Enabled = True
                SunriseSunsetDataStart.Enabled = True
            Else
                SunriseSunsetFileLocation.Enabled = False
                SunriseSunsetBrowse.Enabled = False
                SunriseSunsetDataStart.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two observations per day disable Column3, so Run_Click skips its check, and enable
    ''' SecondObPanel so the PM or evening choice can be made. Which time list stays usable depends
    ''' on which button in that panel is already checked.
    ''' </summary>
    Private Sub HourlyTwo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourlyTwo.CheckedChanged
        If HourlyTwo.Checked = True Then
            Column3.Enabled = False
            If ModernInputGroup.Enabled = False Then
                ModernInputGroup.Enabled = True
            End If
            SecondObPanel.Enabled = True
            ' With the PM option, the evening list Time3 is disabled, and Time2 keeps whatever
            ' enabled state it already had.
            If SecondObPM.Checked = True Then
                Time3.Enabled = False
                If Time1.SelectedIndex = 0 Or Time2.SelectedIndex = 6 Then
                    SunriseSunsetFileLocation.Enabled = True
                    SunriseSunsetBrowse.Enabled = True
                    SunriseSunsetDataStart.Enabled = True
                Else
                    SunriseSunsetFileLocation.Enabled = False
                    SunriseSunsetBrowse.Enabled = False
                    SunriseSunsetDataStart.Enabled = False
                End If
            End If
            ' With the evening option, Time2 is disabled, so only Time1 at index 0 enables the
            ' sunrise/sunset controls. This matches the Time2.Enabled term tested in Run_Click.
            If SecondObEve.Checked = True Then
                Time2.Enabled = False
                If Time1.SelectedIndex = 0 Then
                    SunriseSunsetFileLocation.Enabled = True
                    SunriseSunsetBrowse.Enabled = True
                    SunriseSunsetDataStart.Enabled = True
                Else
                    SunriseSunsetFileLocation.Enabled = False
                    SunriseSunsetBrowse.Enabled = False
                    SunriseSunsetDataStart.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel leaves the stored path and the text box unchanged. The OutputFileLocation error is
    ''' cleared as well, since it may hold the same-file message raised by Run_Click against this
    ''' input.
    ''' </summary>
    Private Sub HistoricalBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoricalBrowse.Click
        EntryError.SetError(HistoricalFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim InputPath As New OpenFileDialog
        InputPath.Title = "Select Historical Temperature File"
        InputPath.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If HistoricalFileLocation.Text <> "" Then
            ' The last folder is reused only while the box shows a path, and GetDirectoryName
            ' reads the stored variable rather than the box text.
            InputPath.InitialDirectory = System.IO.Path.GetDirectoryName(AdjustStationSegments_HistoricalInput)
        End If
        Dim Result As DialogResult = InputPath.ShowDialog()
        If Result = DialogResult.OK Then
            AdjustStationSegments_HistoricalInput = InputPath.FileName
            HistoricalFileLocation.Text = AdjustStationSegments_HistoricalInput
            ' Moving the caret to the end scrolls a long path so that its file name is visible.
            HistoricalFileLocation.SelectionStart = HistoricalFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' This revalidates on every keystroke. The old error is cleared first, then the text is
    ''' assigned to the shared variable. If that assignment throws, the message stays set and
    ''' Run_Click stops on it through GetError. An empty box sets no error and leaves the variable
    ''' at its last value, so Run_Click tests the text itself for emptiness.
    ''' </summary>
    Private Sub HistDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistDataRowStart.TextChanged
        EntryError.SetError(HistDataRowStart, "")
        If HistDataRowStart.Text <> "" Then
            Try
                AdjustStationSegments_HistRowStart = HistDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(HistDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the same clear, assign and flag pattern as the historical row start, here for the first
    ''' historical column.
    ''' </summary>
    Private Sub Column1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column1.TextChanged
        EntryError.SetError(Column1, "")
        If Column1.Text <> "" Then
            Try
                AdjustStationSegments_HistColumn1 = Column1.Text
            Catch ex As Exception
                EntryError.SetError(Column1, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern for the second historical column, which Run_Click always requires.
    ''' </summary>
    Private Sub Column2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column2.TextChanged
        EntryError.SetError(Column2, "")
        If Column2.Text <> "" Then
            Try
                AdjustStationSegments_HistColumn2 = Column2.Text
            Catch ex As Exception
                EntryError.SetError(Column2, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern for the third column. Its value is checked by Run_Click only while
    ''' Column3 is enabled.
    ''' </summary>
    Private Sub Column3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column3.TextChanged
        EntryError.SetError(Column3, "")
        If Column3.Text <> "" Then
            Try
                AdjustStationSegments_HistColumn3 = Column3.Text
            Catch ex As Exception
                EntryError.SetError(Column3, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This is the modern-file counterpart of HistoricalBrowse_Click. Cancel changes nothing, and
    ''' the output error is cleared because the same-file check also compares against this path.
    ''' </summary>
    Private Sub ModernBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModernBrowse.Click
        EntryError.SetError(ModernFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim InputPath As New OpenFileDialog
        InputPath.Title = "Select Modern Temperature File"
        InputPath.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If ModernFileLocation.Text <> "" Then
            InputPath.InitialDirectory = System.IO.Path.GetDirectoryName(AdjustStationSegments_ModernInput)
        End If
        Dim Result As DialogResult = InputPath.ShowDialog
        If Result = DialogResult.OK Then
            AdjustStationSegments_ModernInput = InputPath.FileName
            ModernFileLocation.Text = AdjustStationSegments_ModernInput
            ModernFileLocation.SelectionStart = ModernFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Uses the same store-and-flag pattern for the first data row of the modern file.
    ''' </summary>
    Private Sub ModDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModDataRowStart.TextChanged
        EntryError.SetError(ModDataRowStart, "")
        If ModDataRowStart.Text <> "" Then
            Try
                AdjustStationSegments_ModRowStart = ModDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(ModDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the same store-and-flag pattern. Run_Click blocks the run while this box is flagged or
    ''' empty.
    ''' </summary>
    Private Sub TopHourCorrection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopHourCorrection.TextChanged
        EntryError.SetError(TopHourCorrection, "")
        If TopHourCorrection.Text <> "" Then
            Try
                AdjustStationSegments_TopHourCorrection = TopHourCorrection.Text
            Catch ex As Exception
                EntryError.SetError(TopHourCorrection, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the same store-and-flag pattern for the solar time value, which is required just like
    ''' the top-of-hour value.
    ''' </summary>
    Private Sub SolarTimeCorrection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolarTimeCorrection.TextChanged
        EntryError.SetError(SolarTimeCorrection, "")
        If SolarTimeCorrection.Text <> "" Then
            Try
                AdjustStationSegments_SolarTime = SolarTimeCorrection.Text
            Catch ex As Exception
                EntryError.SetError(SolarTimeCorrection, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub SecondObPM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondObPM.CheckedChanged
        ' This acts only while SecondObPanel is enabled, so checking PM while three observations
        ' are selected changes nothing. Otherwise Time2 becomes the usable second list and Time3
        ' is disabled.
        If SecondObPM.Checked = True And SecondObPanel.Enabled = True Then
            Time2.Enabled = True
            Time3.Enabled = False
            If Time1.SelectedIndex = 0 Or Time2.SelectedIndex = 6 Then
                SunriseSunsetFileLocation.Enabled = True
                SunriseSunsetBrowse.Enabled = True
                SunriseSunsetDataStart.Enabled = True
            Else
                SunriseSunsetFileLocation.Enabled = False
                SunriseSunsetBrowse.Enabled = False
                SunriseSunsetDataStart.Enabled = False
            End If
        End If
    End Sub

    Private Sub SecondObEve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondObEve.CheckedChanged
        ' Unlike the PM handler, this does not test SecondObPanel.Enabled. Because Time2 is
        ' disabled here, its index 6 is ignored and only Time1 at index 0 turns the sunrise/sunset
        ' controls on.
        If SecondObEve.Checked = True Then
            Time2.Enabled = False
            Time3.Enabled = True
            If Time1.SelectedIndex = 0 Then
                SunriseSunsetFileLocation.Enabled = True
                SunriseSunsetBrowse.Enabled = True
                SunriseSunsetDataStart.Enabled = True
            Else
                SunriseSunsetFileLocation.Enabled = False
                SunriseSunsetBrowse.Enabled = False
                SunriseSunsetDataStart.Enabled = False
            End If
        End If
    End Sub

    Private Sub Time1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time1.SelectedIndexChanged
        ' Index 0 alone is enough to enable the sunrise/sunset controls, whatever Time2 shows.
        If Time1.SelectedIndex = 0 Then
            SunriseSunsetFileLocation.Enabled = True
            SunriseSunsetBrowse.Enabled = True
            SunriseSunsetDataStart.Enabled = True
        End If
        ' This disables only when neither trigger holds, so an enabled Time2's index 6 selection
        ' keeps the controls enabled after Time1 moves off index 0.
        If Time1.SelectedIndex <> 0 And Not (Time2.SelectedIndex = 6 And Time2.Enabled = True) Then
            SunriseSunsetFileLocation.Enabled = False
            SunriseSunsetBrowse.Enabled = False
            SunriseSunsetDataStart.Enabled = False
        End If
    End Sub

    Private Sub Time2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time2.SelectedIndexChanged
        ' This mirrors Time1's handler: index 6 enables the controls, and they are disabled only
        ' when Time1 is also off index 0. For example, with Time1 at 2, moving Time2 from 6 to 3
        ' disables them, but with Time1 at 0 they stay enabled. This test does not check
        ' Time2.Enabled.
        If Time2.SelectedIndex = 6 Then
            SunriseSunsetFileLocation.Enabled = True
            SunriseSunsetBrowse.Enabled = True
            SunriseSunsetDataStart.Enabled = True
        End If
        If Time2.SelectedIndex <> 6 And Time1.SelectedIndex <> 0 Then
            SunriseSunsetFileLocation.Enabled = False
            SunriseSunsetBrowse.Enabled = False
            SunriseSunsetDataStart.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same dialog pattern as the other input browsers. Cancel keeps the previous
    ''' sunrise/sunset path and box text.
    ''' </summary>
    Private Sub SunriseSunsetBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunriseSunsetBrowse.Click
        EntryError.SetError(SunriseSunsetFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")
        Dim InputPath As New OpenFileDialog
        InputPath.Title = "Select Sunrise/Sunset File"
        InputPath.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If SunriseSunsetFileLocation.Text <> "" Then
            InputPath.InitialDirectory = System.IO.Path.GetDirectoryName(AdjustStationSegments_SunriseSunsetInput)
        End If
        Dim Result As DialogResult = InputPath.ShowDialog()
        If Result = DialogResult.OK Then
            AdjustStationSegments_SunriseSunsetInput = InputPath.FileName
            SunriseSunsetFileLocation.Text = AdjustStationSegments_SunriseSunsetInput
            SunriseSunsetFileLocation.SelectionStart = SunriseSunsetFileLocation.Text.Length
        End If
    End Sub

    Private Sub SunriseSunsetDataStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunriseSunsetDataStart.TextChanged
        EntryError.SetError(SunriseSunsetDataStart, "")
        If SunriseSunsetDataStart.Text <> "" Then
            Try
                AdjustStationSegments_SunriseSunsetDataStart = SunriseSunsetDataStart.Text
            Catch ex As Exception
                EntryError.SetError(SunriseSunsetDataStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A SaveFileDialog is used so that a new file name can be typed. Only the output error is
    ''' cleared, because no input path changes here.
    ''' </summary>
    Private Sub OutputBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputBrowse.Click
        EntryError.SetError(OutputFileLocation, "")
        Dim OutputPath As New SaveFileDialog
        OutputPath.Title = "Select Location and Enter Name for Output File"
        OutputPath.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        If OutputFileLocation.Text <> "" Then
            OutputPath.InitialDirectory = System.IO.Path.GetDirectoryName(AdjustStationSegments_Output)
        End If
        Dim Result As DialogResult = OutputPath.ShowDialog()
        If Result = DialogResult.OK Then
            AdjustStationSegments_Output = OutputPath.FileName
            OutputFileLocation.Text = AdjustStationSegments_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        ' There is no numeric check, so any text, including empty, is stored. Run_Click rejects an
        ' empty header by testing HeaderInfo.Text.
        AdjustStationSegments_Header = HeaderInfo.Text
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' Checks run top to bottom and exit at the first failure, so at most one new error appears
        ' per click. For each numeric box, the GetError test comes before the empty test, so a
        ' message already set by a TextChanged handler blocks the run without being overwritten.
        ' Input and output paths are checked through the shared variables rather than the box
        ' text.
        If AdjustStationSegments_HistoricalInput = "" Then
            EntryError.SetError(HistoricalFileLocation, "Input historical dataset missing.")
            Exit Sub
        End If
        If EntryError.GetError(HistDataRowStart) <> "" Then Exit Sub
        If HistDataRowStart.Text = "" Then
            EntryError.SetError(HistDataRowStart, "Required historical data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Column1) <> "" Then Exit Sub
        If Column1.Text = "" Then
            EntryError.SetError(Column1, "Required historical data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(Column2) <> "" Then Exit Sub
        If Column2.Text = "" Then
            EntryError.SetError(Column2, "Required historical data information missing.")
            Exit Sub
        End If
        ' Column3 is required only while it is enabled, which is the three-observations-per-day
        ' setting.
        If Column3.Enabled = True Then
            If EntryError.GetError(Column3) <> "" Then Exit Sub
            If Column3.Text = "" Then
                EntryError.SetError(Column3, "Required historical data information missing.")
                Exit Sub
            End If
        End If
        If AdjustStationSegments_ModernInput = "" Then
            EntryError.SetError(ModernFileLocation, "Input modern dataset missing.")
            Exit Sub
        End If
        If EntryError.GetError(ModDataRowStart) <> "" Then Exit Sub
        If ModDataRowStart.Text = "" Then
            EntryError.SetError(ModDataRowStart, "Required modern data information missing.")
            Exit Sub
        End If
        If EntryError.GetError(TopHourCorrection) <> "" Then Exit Sub
        If TopHourCorrection.Text = "" Then
            EntryError.SetError(TopHourCorrection, "Required top of the hour correction information missing.")
            Exit Sub
        End If
        If EntryError.GetError(SolarTimeCorrection) <> "" Then Exit Sub
        If SolarTimeCorrection.Text = "" Then
            EntryError.SetError(SolarTimeCorrection, "Required solar time correction information missing.")
            Exit Sub
        End If
        ' And binds tighter than Or, so this reads Time1 index 0 Or (Time2 index 6 And Time2
        ' enabled). For example, with Time1 at 2, Time2 at 6 and the evening option (Time2
        ' disabled), this gives False Or (True And False) = False, so no sunrise/sunset file is
        ' required.
        If Time1.SelectedIndex = 0 Or Time2.SelectedIndex = 6 And Time2.Enabled = True Then
            If AdjustStationSegments_SunriseSunsetInput = "" Then
                EntryError.SetError(SunriseSunsetFileLocation, "Input sunrise/sunset dataset missing.")
                Exit Sub
            End If
            If EntryError.GetError(SunriseSunsetDataStart) <> "" Then Exit Sub
            If SunriseSunsetDataStart.Text = "" Then
                EntryError.SetError(SunriseSunsetDataStart, "Required sunrise/sunset data information missing.")
                Exit Sub
            End If
        End If
        If AdjustStationSegments_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        End If
        ' The output path is compared as a string with every input path, including the
        ' sunrise/sunset path even when that file is not required. When that variable is empty and
        ' the output is set, that term is False.
        If AdjustStationSegments_Output = AdjustStationSegments_HistoricalInput Or AdjustStationSegments_Output = AdjustStationSegments_ModernInput Or AdjustStationSegments_Output = AdjustStationSegments_SunriseSunsetInput Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        End If
        If HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        End If
        ' Run is disabled before the worker starts, so a second click cannot call RunWorkerAsync
        ' while the worker is busy, which would throw. AdjustStationSegments_Exception is reset to
        ' 0 for this run.
        Run.Enabled = False
        Status_Label.Text = "Status:  Running..."
        AdjustStationSegments_Exception = 0
        ' Check states are handed over as 1 or 0 integers. Each of the four unit flags is set from
        ' its own control, independently of the others.
        If HourlyTwo.Checked = True Then
            AdjustStationSegments_HourlyTwo = 1
        Else
            AdjustStationSegments_HourlyTwo = 0
        End If
        If HistoricalDegF.Checked = True Then
            AdjustStationSegments_HistoricalDegF = 1
        Else
            AdjustStationSegments_HistoricalDegF = 0
        End If
        If HistoricalDegC.Checked = True Then
            AdjustStationSegments_HistoricalDegC = 1
        Else
            AdjustStationSegments_HistoricalDegC = 0
        End If
        If ModernDegF.Checked = True Then
            AdjustStationSegments_ModernDegF = 1
        Else
            AdjustStationSegments_ModernDegF = 0
        End If
        If ModernDegC.Checked = True Then
            AdjustStationSegments_ModernDegC = 1
        Else
            AdjustStationSegments_ModernDegC = 0
        End If
        ' The selected item objects are stored here, and their indexes are stored separately
        ' below.
        AdjustStationSegments_AMTime = Time1.SelectedItem
        AdjustStationSegments_PMTime = Time2.SelectedItem
        AdjustStationSegments_EveTime = Time3.SelectedItem
        ' Each Select copies the index unchanged. An index outside the listed cases, such as -1
        ' when nothing is selected, leaves the variable at its earlier value. Time3's cases stop
        ' at 5.
        Select Case Time1.SelectedIndex
            Case 0
                AdjustStationSegments_Time1 = 0
            Case 1
                AdjustStationSegments_Time1 = 1
            Case 2
                AdjustStationSegments_Time1 = 2
            Case 3
                AdjustStationSegments_Time1 = 3
            Case 4
                AdjustStationSegments_Time1 = 4
            Case 5
                AdjustStationSegments_Time1 = 5
            Case 6
                AdjustStationSegments_Time1 = 6
            Case 7
                AdjustStationSegments_Time1 = 7
        End Select
        Select Case Time2.SelectedIndex
            Case 0
                AdjustStationSegments_Time2 = 0
            Case 1
                AdjustStationSegments_Time2 = 1
            Case 2
                AdjustStationSegments_Time2 = 2
            Case 3
                AdjustStationSegments_Time2 = 3
            Case 4
                AdjustStationSegments_Time2 = 4
            Case 5
                AdjustStationSegments_Time2 = 5
            Case 6
                AdjustStationSegments_Time2 = 6
            Case 7
                AdjustStationSegments_Time2 = 7
        End Select
        Select Case Time3.SelectedIndex
            Case 0
                AdjustStationSegments_Time3 = 0
            Case 1
                AdjustStationSegments_Time3 = 1
            Case 2
                AdjustStationSegments_Time3 = 2
            Case 3
                AdjustStationSegments_Time3 = 3
            Case 4
                AdjustStationSegments_Time3 = 4
            Case 5
                AdjustStationSegments_Time3 = 5
        End Select
        ' Time2's index is copied above even when Time2 is disabled, so this flag records whether
        ' that selection was in use. It is 0 under the evening option.
        If Time2.Enabled = True Then
            AdjustStationSegments_Time2Enabled = 1
        Else
            AdjustStationSegments_Time2Enabled = 0
        End If
        ' RunWorkerAsync returns at once, and BackgroundRun's DoWork handler then runs on a
        ' background thread. The UI thread stays free, with Run left disabled.
        BackgroundRun.RunWorkerAsync()
    End Sub

End Class
