' Collects the settings for a daily-mean temperature run (historical, modern and sunrise/sunset
' input files, data start rows, column numbers, corrections, units, observation times and an
' output file), checks them and starts a background run. The mode handlers (MinMax, HourlyTwo,
' HourlyThree, SecondObPM, SecondObEve, Time1, Time2) only switch controls on and off. The
' TextChanged and Browse handlers copy each entry into a shared DailyMean_ variable and put a
' message on EntryError when the entry is bad. Run_Click reads those EntryError messages, checks
' the remaining fields in a fixed order, copies the option states into DailyMean_ flag variables
' and then calls BackgroundRun.RunWorkerAsync.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class DailyMean
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the form background as a diagonal gradient, running from white at the top-left corner
    ''' of the client area to LightSlateGray at the bottom-right corner.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim gBrush As LinearGradientBrush = New LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)

        e.Graphics.FillRectangle(gBrush, Me.ClientRectangle)
        ' A new brush is made on every paint, so it is disposed as soon as the fill is done rather
        ' than waiting for finalization.
        gBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the unit labels, the default time selections and the help namespace before the form is
    ''' first shown.
    ''' </summary>
    Private Sub DailyMean_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ChrW takes a Unicode code point, where 176 is the degree sign on any system code
        ' page.
        HistoricalDegC.Text = ChrW(176) + "C"
        HistoricalDegF.Text = ChrW(176) + "F"
        ModernDegC.Text = ChrW(176) + "C"
        ModernDegF.Text = ChrW(176) + "F"
        OutputDegC.Text = ChrW(176) + "C"
        OutputDegF.Text = ChrW(176) + "F"

        ' Setting SelectedIndex raises SelectedIndexChanged, so the Time1 and Time2 handlers run
        ' here. With Time1 at 2 and Time2 at 2, neither 0 nor 6 is selected, so the sunrise/sunset
        ' controls start disabled.
        Time1.SelectedIndex = 2
        Time2.SelectedIndex = 2
        Time3.SelectedIndex = 3

        ' The help provider's namespace comes from SyriZaUG as it stands.
        SyriZaHelp.HelpNamespace = SyriZaUG

    End Sub

    ''' <summary>
    ''' Acts only when HourlyThree becomes checked. Nothing is undone here when it is cleared, so
    ''' the handler of whichever mode is checked next must set every control it depends on.
    ''' </summary>
    Private Sub HourlyThree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HourlyThree.CheckedChanged

        If HourlyThree.Checked Then

            Column3.Enabled = True

            If ModernInputGroup.Enabled = False Then
                ModernInputGroup.Enabled = True
            End If

            ' The second-observation choice is turned off in this mode, and
            ' SecondObPM_CheckedChanged does nothing while this panel is disabled. Both time lists
            ' are re-enabled because two-hourly evening mode may have disabled Time2.
            SecondObPanel.Enabled = False

            If Time2.Enabled = False Then
                Time2.Enabled = True
            End If

            If Time3.Enabled = False Then
                Time3.Enabled = True
            End If

            ' The sunrise/sunset inputs are needed only when Time1 is at index 0 or Time2 is at
            ' index 6. The same rule is repeated in each handler that can change either choice.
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
    ''' Two-hourly mode has no third historical column, so Column3 is disabled and Run_Click skips
    ''' its checks. Which time list applies depends on the second-observation choice.
    ''' </summary>
    Private Sub HourlyTwo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HourlyTwo.CheckedChanged

        If HourlyTwo.Checked Then

            Column3.Enabled = False

            If ModernInputGroup.Enabled = False Then
                ModernInputGroup.Enabled = True
            End If

            SecondObPanel.Enabled = True

            ' In PM mode Time3 is unused. Time2 is still enabled, so the index-6 test on Time2
            ' counts toward the sunrise/sunset rule.
            If SecondObPM.Checked Then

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

            ' In evening mode Time2 is disabled, so only Time1 at index 0 decides whether the
            ' sunrise/sunset inputs are needed.
            If SecondObEve.Checked Then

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
    ''' Min/max mode uses neither the third column nor any modern data. Run_Click also skips the
    ''' modern and sunrise/sunset checks whenever MinMax is checked.
    ''' </summary>
    Private Sub MinMax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinMax.CheckedChanged

        If MinMax.Checked Then
            Column3.Enabled = False
            ModernInputGroup.Enabled = False
        End If

    End Sub

    Private Sub HistoricalBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoricalBrowse.Click

        ' The output field's error is cleared as well, because Run_Click puts the "same as input"
        ' error on OutputFileLocation and a new input choice may resolve it.
        EntryError.SetError(HistoricalFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim InputOpen As New OpenFileDialog

        InputOpen.Title = "Select Historical Temperature File"
        InputOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        ' When a file was chosen before, the dialog reopens in that file's folder. The stored path
        ' is used, not the text box contents.
        If Not HistoricalFileLocation.Text = "" Then
            InputOpen.InitialDirectory = Path.GetDirectoryName(DailyMean_HistoricalInput)
        End If

        ' On Cancel, both the stored path and the text box keep their earlier values.
        If InputOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            DailyMean_HistoricalInput = InputOpen.FileName
            HistoricalFileLocation.Text = DailyMean_HistoricalInput
            ' The caret is moved to the end so that a long path shows its file name rather than
            ' its leading folders.
            HistoricalFileLocation.SelectionStart = HistoricalFileLocation.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' Each numeric TextChanged handler follows the same pattern. It clears the control's error and
    ''' copies the text into its DailyMean_ variable. If that conversion throws, the error text is
    ''' left on the control, and Run_Click refuses to start while it is there.
    ''' </summary>
    Private Sub HistDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistDataRowStart.TextChanged

        EntryError.SetError(HistDataRowStart, "")

        ' Empty text is not converted, so the variable keeps its last value. Run_Click therefore
        ' tests the box's Text for emptiness rather than the variable.
        If Not HistDataRowStart.Text = "" Then
            Try
                DailyMean_HistRowStart = HistDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(HistDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Stores the first historical column number. A conversion failure here blocks Run_Click at its
    ''' Column1 error check.
    ''' </summary>
    Private Sub Column1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column1.TextChanged

        EntryError.SetError(Column1, "")

        If Not Column1.Text = "" Then
            Try
                DailyMean_HistColumn1 = Column1.Text
            Catch ex As Exception
                EntryError.SetError(Column1, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Stores the second historical column number. A failure here blocks Run_Click at its Column2
    ''' error check.
    ''' </summary>
    Private Sub Column2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column2.TextChanged

        EntryError.SetError(Column2, "")

        If Not Column2.Text = "" Then
            Try
                DailyMean_HistColumn2 = Column2.Text
            Catch ex As Exception
                EntryError.SetError(Column2, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Stores the third historical column number. Run_Click checks this value and its error only
    ''' while Column3 is enabled, which happens in three-hourly mode.
    ''' </summary>
    Private Sub Column3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column3.TextChanged

        EntryError.SetError(Column3, "")

        If Not Column3.Text = "" Then
            Try
                DailyMean_HistColumn3 = Column3.Text
            Catch ex As Exception
                EntryError.SetError(Column3, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Works the same way as HistoricalBrowse_Click, but for the modern dataset path.
    ''' </summary>
    Private Sub ModernBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModernBrowse.Click

        EntryError.SetError(ModernFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim InputOpen As New OpenFileDialog

        InputOpen.Title = "Select Modern Temperature File"
        InputOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If Not ModernFileLocation.Text = "" Then
            InputOpen.InitialDirectory = System.IO.Path.GetDirectoryName(DailyMean_ModernInput)
        End If

        If InputOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            DailyMean_ModernInput = InputOpen.FileName
            ModernFileLocation.Text = DailyMean_ModernInput
            ModernFileLocation.SelectionStart = ModernFileLocation.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' Stores the modern data start row. Run_Click checks it only when MinMax is not checked.
    ''' </summary>
    Private Sub ModDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModDataRowStart.TextChanged

        EntryError.SetError(ModDataRowStart, "")

        If Not ModDataRowStart.Text = "" Then
            Try
                DailyMean_ModRowStart = ModDataRowStart.Text
            Catch ex As Exception
                EntryError.SetError(ModDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Run_Click checks this box for emptiness in its modern section, but reads its conversion
    ''' error only in the final loop over numeric boxes.
    ''' </summary>
    Private Sub TopHourCorrection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopHourCorrection.TextChanged

        EntryError.SetError(TopHourCorrection, "")

        If Not TopHourCorrection.Text = "" Then
            Try
                DailyMean_TopHourCorrection = TopHourCorrection.Text
            Catch ex As Exception
                EntryError.SetError(TopHourCorrection, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Handled like TopHourCorrection. Its error is also read only in Run_Click's final loop.
    ''' </summary>
    Private Sub SolarTimeCorrection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolarTimeCorrection.TextChanged

        EntryError.SetError(SolarTimeCorrection, "")

        If Not SolarTimeCorrection.Text = "" Then
            Try
                DailyMean_SolarTime = SolarTimeCorrection.Text
            Catch ex As Exception
                EntryError.SetError(SolarTimeCorrection, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The panel-enabled guard keeps this handler from changing the time lists while three-hourly
    ''' mode owns them. It enables Time2, which evening mode may have disabled, and turns Time3 off.
    ''' </summary>
    Private Sub SecondObPM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondObPM.CheckedChanged

        If SecondObPM.Checked And SecondObPanel.Enabled = True Then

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

    ''' <summary>
    ''' The mirror of the PM case: Time2 is disabled and Time3 is enabled, so only Time1 can call
    ''' for sunrise/sunset data.
    ''' </summary>
    Private Sub SecondObEve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondObEve.CheckedChanged

        If SecondObEve.Checked Then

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

    ''' <summary>
    ''' For example, with Time1 moved to 2 while two-hourly evening mode has disabled Time2, Time2
    ''' at 6 no longer counts, so the sunrise/sunset controls are disabled.
    ''' </summary>
    Private Sub Time1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time1.SelectedIndexChanged

        If Time1.SelectedIndex = 0 Then
            SunriseSunsetFileLocation.Enabled = True
            SunriseSunsetBrowse.Enabled = True
            SunriseSunsetDataStart.Enabled = True
        End If

        ' Not binds tighter than And, so the controls are disabled only when neither Time1 is 0
        ' nor an enabled Time2 is 6.
        If Not Time1.SelectedIndex = 0 And Not (Time2.SelectedIndex = 6 And Time2.Enabled = True) Then
            SunriseSunsetFileLocation.Enabled = False
            SunriseSunsetBrowse.Enabled = False
            SunriseSunsetDataStart.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Unlike the Time1 handler, this handler does not test Time2.Enabled.
    ''' </summary>
    Private Sub Time2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time2.SelectedIndexChanged

        If Time2.SelectedIndex = 6 Then
            SunriseSunsetFileLocation.Enabled = True
            SunriseSunsetBrowse.Enabled = True
            SunriseSunsetDataStart.Enabled = True
        End If

        ' For example, Time2 moved from 6 to 3 with Time1 at 2 disables the controls. The same
        ' change with Time1 at 0 leaves them enabled.
        If Not Time2.SelectedIndex = 6 And Not Time1.SelectedIndex = 0 Then
            SunriseSunsetFileLocation.Enabled = False
            SunriseSunsetBrowse.Enabled = False
            SunriseSunsetDataStart.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Works the same way as the other browse handlers, for the sunrise/sunset file.
    ''' </summary>
    Private Sub SunriseSunsetBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunriseSunsetBrowse.Click

        EntryError.SetError(SunriseSunsetFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim InputOpen As New OpenFileDialog

        InputOpen.Title = "Select Sunrise/Sunset File"
        InputOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If Not SunriseSunsetFileLocation.Text = "" Then
            InputOpen.InitialDirectory = System.IO.Path.GetDirectoryName(DailyMean_SunriseSunsetInput)
        End If

        If InputOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            DailyMean_SunriseSunsetInput = InputOpen.FileName
            SunriseSunsetFileLocation.Text = DailyMean_SunriseSunsetInput
            SunriseSunsetFileLocation.SelectionStart = SunriseSunsetFileLocation.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' Stores the sunrise/sunset data start row. Run_Click reads its error only in the final loop,
    ''' and only while the box is enabled.
    ''' </summary>
    Private Sub SunriseSunsetDataStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunriseSunsetDataStart.TextChanged

        EntryError.SetError(SunriseSunsetDataStart, "")

        If Not SunriseSunsetDataStart.Text = "" Then
            Try
                DailyMean_SunriseSunsetDataStart = SunriseSunsetDataStart.Text
            Catch ex As Exception
                EntryError.SetError(SunriseSunsetDataStart, "Numerical values are the only valid characters.")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Uses a save dialog because this path names the file to be written. The folder of the
    ''' previously chosen output file is reused in the same way as for the inputs.
    ''' </summary>
    Private Sub OutputBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputBrowse.Click

        EntryError.SetError(OutputFileLocation, "")

        Dim OutputOpen As New SaveFileDialog

        OutputOpen.Title = "Select Location and Enter Name for Output File"
        OutputOpen.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"

        If Not OutputFileLocation.Text = "" Then
            OutputOpen.InitialDirectory = System.IO.Path.GetDirectoryName(DailyMean_Output)
        End If

        If OutputOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            DailyMean_Output = OutputOpen.FileName
            OutputFileLocation.Text = DailyMean_Output
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' The header is stored as typed, with no conversion. Its error is cleared so that a "missing"
    ''' error set by Run_Click disappears once text is entered.
    ''' </summary>
    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged

        EntryError.SetError(HeaderInfo, "")

        DailyMean_Header = HeaderInfo.Text

    End Sub

    ''' <summary>
    ''' Validates in a fixed order and stops at the first problem, leaving one error icon on that
    ''' control. Only when every check passes does it copy the settings into the shared variables
    ''' and start the background run.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click

        If DailyMean_HistoricalInput = "" Then

            EntryError.SetError(HistoricalFileLocation, "Input historical dataset missing.")

            Exit Sub

        End If

        If HistDataRowStart.Text = "" Then

            EntryError.SetError(HistDataRowStart, "Required historical data information missing.")

            Exit Sub

        End If

        ' An error left by the TextChanged handler stops the run without adding a new message, so
        ' the conversion message stays visible.
        If Not EntryError.GetError(HistDataRowStart) = "" Then Exit Sub

        If Column1.Text = "" Then

            EntryError.SetError(Column1, "Required historical data information missing.")

            Exit Sub

        End If

        If Not EntryError.GetError(Column1) = "" Then Exit Sub

        If Column2.Text = "" Then

            EntryError.SetError(Column2, "Required historical data information missing.")

            Exit Sub

        End If

        If Not EntryError.GetError(Column2) = "" Then Exit Sub

        ' Column3 is enabled only in three-hourly mode, so two-hourly and min/max runs need only
        ' two historical columns.
        If Column3.Enabled = True Then

            If Column3.Text = "" Then

                EntryError.SetError(Column3, "Required historical data information missing.")

                Exit Sub

            End If

            If Not EntryError.GetError(Column3) = "" Then Exit Sub

        End If

        ' Every modern-data check, including the sunrise/sunset checks, is skipped in min/max
        ' mode.
        If Not MinMax.Checked Then

            If DailyMean_ModernInput = "" Then

                EntryError.SetError(ModernFileLocation, "Input modern dataset missing.")

                Exit Sub

            End If

            If ModDataRowStart.Text = "" Then

                EntryError.SetError(ModDataRowStart, "Required modern data information missing.")

                Exit Sub

            End If

            If Not EntryError.GetError(ModDataRowStart) = "" Then Exit Sub

            If TopHourCorrection.Text = "" Then

                EntryError.SetError(TopHourCorrection, "Required top of the hour correction information missing.")

                Exit Sub

            End If

            If SolarTimeCorrection.Text = "" Then

                EntryError.SetError(SolarTimeCorrection, "Required solar time correction information missing.")

                Exit Sub

            End If

            ' And binds tighter than Or, so this reads as Time1 at index 0, or Time2 at index 6
            ' while Time2 is enabled. This matches the enable rule in Time1_SelectedIndexChanged.
            If Time1.SelectedIndex = 0 Or Time2.SelectedIndex = 6 And Time2.Enabled = True Then

                If DailyMean_SunriseSunsetInput = "" Then

                    EntryError.SetError(SunriseSunsetFileLocation, "Input sunrise/sunset dataset missing.")

                    Exit Sub

                End If

                If SunriseSunsetDataStart.Text = "" Then

                    EntryError.SetError(SunriseSunsetDataStart, "Required sunrise/sunset data information missing.")

                    Exit Sub

                End If

            End If

        End If

        If DailyMean_Output = "" Then

            EntryError.SetError(OutputFileLocation, "Output dataset missing.")

            Exit Sub

        End If

        ' The output path is compared as a string with every stored input path. A match with any
        ' one of them is rejected, so a run never writes over one of its own inputs.
        If DailyMean_Output = DailyMean_HistoricalInput Or DailyMean_Output = DailyMean_ModernInput Or DailyMean_Output = DailyMean_SunriseSunsetInput Then

            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")

            Exit Sub

        End If

        If HeaderInfo.Text = "" Then

            EntryError.SetError(HeaderInfo, "Required output header information missing.")

            Exit Sub

        End If

        ' TopHourCorrection, SolarTimeCorrection and SunriseSunsetDataStart have not yet had their
        ' conversion errors checked. A box that is disabled, and so unused in the current mode,
        ' cannot block the run.
        For Each NumberBox As Control In New Control() {TopHourCorrection, SolarTimeCorrection, SunriseSunsetDataStart}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' Run is disabled before the background run starts, so it cannot be started twice from
        ' this button. Nothing in this handler enables it again.
        Run.Enabled = False
        Status_Label.Text = "Status:  Running..."

        ' Reset to 0 before each run, so a value left by a previous run does not carry over into
        ' this one.
        DailyMean_Exception = 0

        ' The mode, unit and time choices are copied into plain 1/0 and index variables here, on
        ' the form's thread, before the background run starts.
        If MinMax.Checked Then
            DailyMean_MinMax = 1
        Else
            DailyMean_MinMax = 0
        End If

        If HourlyTwo.Checked Then
            DailyMean_HourlyTwo = 1
        Else
            DailyMean_HourlyTwo = 0
        End If

        If HistoricalDegF.Checked Then
            DailyMean_HistoricalDegF = 1
        Else
            DailyMean_HistoricalDegF = 0
        End If

        If HistoricalDegC.Checked Then
            DailyMean_HistoricalDegC = 1
        Else
            DailyMean_HistoricalDegC = 0
        End If

        If ModernDegF.Checked Then
            DailyMean_ModernDegF = 1
        Else
            DailyMean_ModernDegF = 0
        End If

        If ModernDegC.Checked Then
            DailyMean_ModernDegC = 1
        Else
            DailyMean_ModernDegC = 0
        End If

        If OutputDegF.Checked Then
            DailyMean_OutputDegF = 1
        Else
            DailyMean_OutputDegF = 0
        End If

        If OutputDegC.Checked Then
            DailyMean_OutputDegC = 1
        Else
            DailyMean_OutputDegC = 0
        End If

        ' Each case copies the selected index unchanged. If no item is selected (index -1), the
        ' case is not matched and the previous value of DailyMean_Time1 stays.
        Select Case Time1.SelectedIndex

            Case Is = 0
                DailyMean_Time1 = 0

            Case Is = 1
                DailyMean_Time1 = 1

            Case Is = 2
                DailyMean_Time1 = 2

            Case Is = 3
                DailyMean_Time1 = 3

            Case Is = 4
                DailyMean_Time1 = 4

            Case Is = 5
                DailyMean_Time1 = 5

            Case Is = 6
                DailyMean_Time1 = 6

        End Select

        Select Case Time2.SelectedIndex

            Case Is = 0
                DailyMean_Time2 = 0

            Case Is = 1
                DailyMean_Time2 = 1

            Case Is = 2
                DailyMean_Time2 = 2

            Case Is = 3
                DailyMean_Time2 = 3

            Case Is = 4
                DailyMean_Time2 = 4

            Case Is = 5
                DailyMean_Time2 = 5

            Case Is = 6
                DailyMean_Time2 = 6

        End Select

        ' Only indices 0 through 5 are mapped for Time3. Any other index leaves DailyMean_Time3 at
        ' its previous value.
        Select Case Time3.SelectedIndex

            Case Is = 0
                DailyMean_Time3 = 0

            Case Is = 1
                DailyMean_Time3 = 1

            Case Is = 2
                DailyMean_Time3 = 2

            Case Is = 3
                DailyMean_Time3 = 3

            Case Is = 4
                DailyMean_Time3 = 4

            Case Is = 5
                DailyMean_Time3 = 5

        End Select

        ' Records whether Time2 applies. Time2 is disabled only in two-hourly evening mode, so its
        ' index is then not meant to be used.
        If Time2.Enabled = True Then
            DailyMean_Time2Enabled = 1
        Else
            DailyMean_Time2Enabled = 0
        End If

        ' Starts the run on the BackgroundRun worker. Everything it needs has already been stored
        ' in the DailyMean_ variables above.
        BackgroundRun.RunWorkerAsync()

    End Sub

End Class
