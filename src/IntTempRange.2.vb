' Drives a Windows Forms dialog that collects two temperature datasets, their start rows and
' columns, two time corrections, an optional sunrise/sunset file and an output file, then hands
' the work to a background job. Each file button and text box handler copies its value into an
' IntTempRange_ variable as soon as it changes, and flags unparsable numbers through the
' EntryError provider. Run_Click reads those flags and the text boxes and stops at the first
' missing or bad entry. When every check passes, it disables Run, sets the unit and interval
' values and calls BackgroundRun.RunWorkerAsync. The two interval lists decide whether the
' sunrise/sunset inputs are enabled and whether they are required.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class IntTempRange
    Inherits System.Windows.Forms.Form

    'Declare form level variables here

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The base paint runs first, then the gradient is laid over the whole client area; the
        ' Using block disposes the brush after each paint.
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to light slate gray at
        ' the bottom-right corner of the client area, so its end points follow the current size on
        ' every repaint.
        Using lgBrush As LinearGradientBrush = New LinearGradientBrush(New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(lgBrush, ClientRectangle)
        End Using
    End Sub

    Private Sub IntTempRange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ChrW(176) gives the degree sign, so the unit buttons read as degrees C and F.
        HistoricalDegC.Text = ChrW(176) & "C"
        HistoricalDegF.Text = ChrW(176) & "F"
        ModernDegC.Text = ChrW(176) & "C"
        ModernDegF.Text = ChrW(176) & "F"
        ' Setting SelectedIndex raises SelectedIndexChanged, so the two handlers below run during
        ' load; index 2 is neither sunrise/sunset choice (0 in Time1, 6 in Time2), so the
        ' sunrise/sunset controls start out disabled.
        Time1.SelectedIndex = 2
        Time2.SelectedIndex = 2
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub

    Private Sub HistoricalSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoricalSelect_Button.Click
        EntryError.SetError(HistoricalFileLocation, "")
        ' The output error is cleared too, because a "same as input" error on the output box may
        ' no longer hold once a different input file is picked.
        EntryError.SetError(OutputFileLocation, "")

        Dim OpenFileDialog As New OpenFileDialog
        With OpenFileDialog
            .Title = "Select Historical Temperature File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            ' The dialog reopens in the folder of the last chosen file; the folder comes from the
            ' stored path variable, not from the text box.
            If HistoricalFileLocation.Text <> "" Then .InitialDirectory = System.IO.Path.GetDirectoryName(IntTempRange_HistoricalInput)
            ' On Cancel nothing changes, so the earlier path and its variable stay as they were.
            If .ShowDialog() = DialogResult.OK Then
                IntTempRange_HistoricalInput = OpenFileDialog.FileName 'Variable to pass to background process
                HistoricalFileLocation.Text = IntTempRange_HistoricalInput
                ' Moving the caret to the end scrolls a long path so that the file name stays
                ' visible in the box.
                HistoricalFileLocation.SelectionStart = HistoricalFileLocation.Text.Length
            End If
        End With
    End Sub

    Private Sub HistDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistDataRowStart.TextChanged
        ' The old error is cleared on every change and is set again only if the new text fails to
        ' parse; an empty box gets no error here, because Run_Click reports missing values itself.
        EntryError.SetError(HistDataRowStart, "")

        If HistDataRowStart.Text <> "" Then
            Try
                ' CInt rounds decimals rather than rejecting them, so "12.6" is stored as 13; text
                ' such as "12a" throws, and the variable keeps its last good value, which is why
                ' Run_Click also refuses to start while this error is set.
                IntTempRange_HistRowStart = CInt(HistDataRowStart.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(HistDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub Column1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column1.TextChanged
        EntryError.SetError(Column1, "")

        If Column1.Text <> "" Then
            Try
                ' Same clear-then-parse rule as HistDataRowStart; a failed parse leaves the stored
                ' column number unchanged and the error icon in place.
                IntTempRange_HistColumnAM = CInt(Column1.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(Column1, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub Column2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Column2.TextChanged
        EntryError.SetError(Column2, "")

        If Column2.Text <> "" Then
            Try
                ' Same rule as Column1, storing into the second historical column value.
                IntTempRange_HistColumnPM = CInt(Column2.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(Column2, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub ModernSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModernSelect_Button.Click
        EntryError.SetError(ModernFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim OpenFileDialog As New OpenFileDialog
        With OpenFileDialog
            .Title = "Select Modern Temperature File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            If ModernFileLocation.Text <> "" Then .InitialDirectory = System.IO.Path.GetDirectoryName(IntTempRange_ModernInput)
            If .ShowDialog() = DialogResult.OK Then
                IntTempRange_ModernInput = OpenFileDialog.FileName 'Variable to pass to background process
                ModernFileLocation.Text = IntTempRange_ModernInput
                ModernFileLocation.SelectionStart = ModernFileLocation.Text.Length
            End If
        End With
    End Sub

    Private Sub ModDataRowStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModDataRowStart.TextChanged
        EntryError.SetError(ModDataRowStart, "")

        If ModDataRowStart.Text <> "" Then
            Try
                ' Same rule as HistDataRowStart, for the modern dataset's start row.
                IntTempRange_ModRowStart = CInt(ModDataRowStart.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(ModDataRowStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub TopHourCorrection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopHourCorrection.TextChanged
        EntryError.SetError(TopHourCorrection, "")

        If TopHourCorrection.Text <> "" Then
            Try
                ' Whole numbers only; a decimal entry is rounded by CInt rather than flagged.
                IntTempRange_TopHourCorrection = CInt(TopHourCorrection.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(TopHourCorrection, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub SolarTimeCorrection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolarTimeCorrection.TextChanged
        EntryError.SetError(SolarTimeCorrection, "")

        If SolarTimeCorrection.Text <> "" Then
            Try
                ' Unlike the other numeric fields, this one uses CDbl, so fractions are kept:
                ' "-0.5" is stored as -0.5.
                IntTempRange_SolarTime = CDbl(SolarTimeCorrection.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(SolarTimeCorrection, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub Time1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time1.SelectedIndexChanged
        ' Time1 index 0 and Time2 index 6 are the sunrise/sunset choices that Run_Click also tests
        ' for.
        If Time1.SelectedIndex = 0 Then
            'Sunrise/Sunset
            SunriseSunsetFileLocation.Enabled = True
            SunriseSunsetSelect_Button.Enabled = True
            SunriseSunsetDataStart.Enabled = True
        End If
        ' The controls are turned off only when neither list is on its sunrise/sunset choice. For
        ' example, with Time2 at 6 and Time1 changed from 0 to 3, the first test fails and the
        ' second fails because Time2 is 6, so the controls stay enabled.
        If Time1.SelectedIndex <> 0 And Time2.SelectedIndex <> 6 Then
            SunriseSunsetFileLocation.Enabled = False
            SunriseSunsetSelect_Button.Enabled = False
            SunriseSunsetDataStart.Enabled = False
        End If
    End Sub

    Private Sub Time2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time2.SelectedIndexChanged
        If Time2.SelectedIndex = 6 Then
            SunriseSunsetFileLocation.Enabled = True
            SunriseSunsetSelect_Button.Enabled = True
            SunriseSunsetDataStart.Enabled = True
        End If
        ' Mirror of the rule in Time1_SelectedIndexChanged, so either list alone keeps the
        ' sunrise/sunset inputs enabled.
        If Time2.SelectedIndex <> 6 And Time1.SelectedIndex <> 0 Then
            SunriseSunsetFileLocation.Enabled = False
            SunriseSunsetSelect_Button.Enabled = False
            SunriseSunsetDataStart.Enabled = False
        End If
    End Sub

    Private Sub SunriseSunsetSelect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunriseSunsetSelect_Button.Click
        EntryError.SetError(SunriseSunsetFileLocation, "")
        EntryError.SetError(OutputFileLocation, "")

        Dim OpenFileDialog As New OpenFileDialog
        With OpenFileDialog
            .Title = "Select Sunrise/Sunset File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            ' As with the other inputs, the dialog reopens in the folder of the previous pick, and
            ' Cancel keeps it.
            If SunriseSunsetFileLocation.Text <> "" Then .InitialDirectory = System.IO.Path.GetDirectoryName(IntTempRange_SunriseSunsetInput)
            If .ShowDialog() = DialogResult.OK Then
                IntTempRange_SunriseSunsetInput = OpenFileDialog.FileName 'Variable to pass to background process
                SunriseSunsetFileLocation.Text = IntTempRange_SunriseSunsetInput
                SunriseSunsetFileLocation.SelectionStart = SunriseSunsetFileLocation.Text.Length
            End If
        End With
    End Sub

    Private Sub SunriseSunsetDataStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunriseSunsetDataStart.TextChanged
        EntryError.SetError(SunriseSunsetDataStart, "")

        If SunriseSunsetDataStart.Text <> "" Then
            Try
                IntTempRange_SunriseSunsetDataStart = CInt(SunriseSunsetDataStart.Text) 'If entry is valid
            Catch xcp As Exception
                EntryError.SetError(SunriseSunsetDataStart, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")

        Dim SaveFileDialog As New SaveFileDialog
        With SaveFileDialog
            .Title = "Select Location and Enter Name for Output File"
            .Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
            ' The save dialog follows the same folder and Cancel rules as the open dialogs; only
            ' the path is recorded here, and no file is written by this form.
            If OutputFileLocation.Text <> "" Then .InitialDirectory = System.IO.Path.GetDirectoryName(IntTempRange_Output)
            If .ShowDialog() = DialogResult.OK Then
                IntTempRange_Output = SaveFileDialog.FileName 'Pass output variable to background process
                OutputFileLocation.Text = IntTempRange_Output
                OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
            End If
        End With
    End Sub

    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")

        ' The text is stored on every change, empty included; the empty case is rejected in
        ' Run_Click.
        IntTempRange_Header = HeaderInfo.Text 'Pass header variable to background process
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        Dim IntTempRange_UserA As Integer
        Dim IntTempRange_UserB As Integer

        'Verify that all required information has been input
        If IntTempRange_HistoricalInput = "" Then
            ' The checks run in a fixed order, and each click reports only the first problem
            ' found. The file checks read the stored path variables; the other checks read the
            ' text boxes directly.
            EntryError.SetError(HistoricalFileLocation, "Input historical dataset missing.")
        ElseIf HistDataRowStart.Text = "" Then
            EntryError.SetError(HistDataRowStart, "Required historical data information missing.")
        ElseIf Column1.Text = "" Then
            EntryError.SetError(Column1, "Required historical data information missing.")
        ElseIf Column2.Text = "" Then
            EntryError.SetError(Column2, "Required historical data information missing.")
        ElseIf IntTempRange_ModernInput = "" Then
            EntryError.SetError(ModernFileLocation, "Input modern dataset missing.")
        ElseIf ModDataRowStart.Text = "" Then
            EntryError.SetError(ModDataRowStart, "Required modern data information missing.")
        ElseIf TopHourCorrection.Text = "" Then
            EntryError.SetError(TopHourCorrection, "Required top of the hour correction information missing.")
        ElseIf SolarTimeCorrection.Text = "" Then
            EntryError.SetError(SolarTimeCorrection, "Required solar time correction information missing.")
        ElseIf EntryError.GetError(HistDataRowStart) <> "" Or EntryError.GetError(Column1) <> "" Or EntryError.GetError(Column2) <> "" Or EntryError.GetError(ModDataRowStart) <> "" Or EntryError.GetError(TopHourCorrection) <> "" Or EntryError.GetError(SolarTimeCorrection) <> "" Then
            ' A numeric entry that failed to parse keeps its error icon, and nothing starts.
        Else
            ' Only when either list is on a sunrise/sunset choice are that file and its start row
            ' required; otherwise those entries are ignored even if they are filled in.
            If Time1.SelectedIndex = 0 Or Time2.SelectedIndex = 6 Then 'One or both time relationships are sunrise/sunser
                If IntTempRange_SunriseSunsetInput = "" Then
                    EntryError.SetError(SunriseSunsetFileLocation, "Input sunrise/sunset dataset missing.")
                    ' Each Exit Sub here leaves Run enabled and starts nothing, so the user can
                    ' correct the entry and click again.
                    Exit Sub
                ElseIf SunriseSunsetDataStart.Text = "" Then
                    EntryError.SetError(SunriseSunsetDataStart, "Required sunrise/sunset data information missing.")
                    Exit Sub
                ElseIf EntryError.GetError(SunriseSunsetDataStart) <> "" Then
                    Exit Sub
                End If
            End If
            If IntTempRange_Output = "" Then
                EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            ElseIf IntTempRange_Output = IntTempRange_HistoricalInput Or IntTempRange_Output = IntTempRange_ModernInput Or IntTempRange_Output = IntTempRange_SunriseSunsetInput Then
                EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            ElseIf HeaderInfo.Text = "" Then
                EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Else
                'Disable buttons for the duration of the background process
                Run.Enabled = False
                ' Run was just disabled, so a second click cannot call RunWorkerAsync while the
                ' worker is still busy; the status text shows the job has started.
                Status_Label.Text = "Status:  Running..."

                'Assign global session variables for use in background process
                IntTempRange_Exception = 0

                'Units selection variables
                If HistoricalDegF.Checked = True Then IntTempRange_HistoricalDegF = 1 Else IntTempRange_HistoricalDegF = 0
                ' Each radio button yields its own 1/0 flag, so the Celsius and Fahrenheit flags
                ' are set separately rather than as a single unit value.
                If HistoricalDegC.Checked = True Then IntTempRange_HistoricalDegC = 1 Else IntTempRange_HistoricalDegC = 0
                If ModernDegF.Checked = True Then IntTempRange_ModernDegF = 1 Else IntTempRange_ModernDegF = 0
                If ModernDegC.Checked = True Then IntTempRange_ModernDegC = 1 Else IntTempRange_ModernDegC = 0

                'Sample interval variables
                Select Case Time1.SelectedIndex
                    ' Each index is copied unchanged; Time1 handles 0 to 7. An index outside that
                    ' range, such as -1 with nothing selected, matches no Case and leaves the
                    ' earlier IntTempRange_Time1 value in place.
                    Case 0
                        IntTempRange_Time1 = 0
                    Case 1
                        IntTempRange_Time1 = 1
                    Case 2
                        IntTempRange_Time1 = 2
                    Case 3
                        IntTempRange_Time1 = 3
                    Case 4
                        IntTempRange_Time1 = 4
                    Case 5
                        IntTempRange_Time1 = 5
                    Case 6
                        IntTempRange_Time1 = 6
                    Case 7
                        IntTempRange_Time1 = 7
                End Select
                Select Case Time2.SelectedIndex
                    ' Time2 handles 0 to 13 the same way. For example, index 6 (sunrise/sunset) is
                    ' stored as 6, and an unmatched index keeps the previous IntTempRange_Time2.
                    Case 0
                        IntTempRange_Time2 = 0
                    Case 1
                        IntTempRange_Time2 = 1
                    Case 2
                        IntTempRange_Time2 = 2
                    Case 3
                        IntTempRange_Time2 = 3
                    Case 4
                        IntTempRange_Time2 = 4
                    Case 5
                        IntTempRange_Time2 = 5
                    Case 6
                        IntTempRange_Time2 = 6
                    Case 7
                        IntTempRange_Time2 = 7
                    Case 8
                        IntTempRange_Time2 = 8
                    Case 9
                        IntTempRange_Time2 = 9
                    Case 10
                        IntTempRange_Time2 = 10
                    Case 11
                        IntTempRange_Time2 = 11
                    Case 12
                        IntTempRange_Time2 = 12
                    Case 13
                        IntTempRange_Time2 = 13
                End Select

                'Begin Background Processing
                BackgroundRun.RunWorkerAsync()
            End If
        End If
    End Sub

End Class
