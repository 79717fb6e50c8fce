' Collects the settings for a precipitation estimation run on a Windows form and stores each
' parsed value in the EstimatePrecip_ variables that the background job reads. As the user types,
' each date box's TextChanged handler parses its text and marks bad input with an EntryError icon.
' That means validation state lives in those icons rather than in separate flags. InputFormat1
' decides whether the month boxes take part: its handler enables or disables them, and Run_Click
' only requires and checks months while it is checked. Run_Click then confirms every required
' field, turns the radio-button choices into numeric codes and starts BackgroundRun.
Partial Public Class EstimatePrecip
    Inherits System.Windows.Forms.Form

    Private Sub InputFormat1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFormat1.CheckedChanged
        ' Checked means Year/Month entry and unchecked means year only. The month boxes are
        ' disabled but not cleared, so their text, stored values and any error icons stay and come
        ' back when the option is checked again.
        Select Case InputFormat1.Checked
            Case True
                AdjStartDate_Label.Text = "Year/Month to Start Adjustment:"
                AdjStartMonthEntry_Label.Enabled = True
                AdjStartMonthEntry.Enabled = True
                AdjEndDate_Label.Text = "Year/Month to End Adjustment:"
                AdjEndMonthEntry_Label.Enabled = True
                AdjEndMonthEntry.Enabled = True
                DerStartDate_Label.Text = "Year/Month to Start Derivation:"
                DerStartMonthEntry_Label.Enabled = True
                DerStartMonthEntry.Enabled = True
                DerEndDate_Label.Text = "Year/Month to End Derivation:"
                DerEndMonthEntry_Label.Enabled = True
                DerEndMonthEntry.Enabled = True
            Case False
                AdjStartDate_Label.Text = "Year to Start Adjustment:"
                AdjStartMonthEntry_Label.Enabled = False
                AdjStartMonthEntry.Enabled = False
                AdjEndDate_Label.Text = "Year to End Adjustment:"
                AdjEndMonthEntry_Label.Enabled = False
                AdjEndMonthEntry.Enabled = False
                DerStartDate_Label.Text = "Year to Start Derivation:"
                DerStartMonthEntry_Label.Enabled = False
                DerStartMonthEntry.Enabled = False
                DerEndDate_Label.Text = "Year to End Derivation:"
                DerEndMonthEntry_Label.Enabled = False
                DerEndMonthEntry.Enabled = False
        End Select
    End Sub

    Private Sub AdjStartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjStartYearEntry.TextChanged
        ' Clearing first removes the icon from a corrected entry. An empty box also ends up with
        ' no icon and leaves the stored year at its previous value, so Run_Click has to catch a
        ' blank by testing the text.
        EntryError.SetError(AdjStartYearEntry, "")
        If AdjStartYearEntry.Text <> "" Then
            Try
                ' CInt accepts any text that converts to a number and rounds it, so "2024.6"
                ' becomes 2025 and no range is enforced. Text such as "20a4", or a number too
                ' large for Integer, throws and is flagged in the Catch.
                EstimatePrecip_AdjStartYear = CInt(AdjStartYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(AdjStartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub AdjStartMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjStartMonthEntry.TextChanged
        EntryError.SetError(AdjStartMonthEntry, "")
        If AdjStartMonthEntry.Text <> "" Then
            Try
                ' The month is stored before the range check, so 13 is kept in
                ' EstimatePrecip_AdjStartMonth and only flagged. Run_Click will not start while
                ' that icon is showing in Year/Month mode.
                EstimatePrecip_AdjStartMonth = CInt(AdjStartMonthEntry.Text)
                If EstimatePrecip_AdjStartMonth > 12 Or EstimatePrecip_AdjStartMonth < 1 Then
                    EntryError.SetError(AdjStartMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(AdjStartMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub AdjEndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjEndYearEntry.TextChanged
        ' Same parse-and-flag steps as the start year; the result feeds EstimatePrecip_AdjEndYear.
        EntryError.SetError(AdjEndYearEntry, "")
        If AdjEndYearEntry.Text <> "" Then
            Try
                EstimatePrecip_AdjEndYear = CInt(AdjEndYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(AdjEndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub AdjEndMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdjEndMonthEntry.TextChanged
        EntryError.SetError(AdjEndMonthEntry, "")
        If AdjEndMonthEntry.Text <> "" Then
            Try
                ' As with the start month, 0 or 13 is saved first and then flagged.
                EstimatePrecip_AdjEndMonth = CInt(AdjEndMonthEntry.Text)
                If EstimatePrecip_AdjEndMonth > 12 Or EstimatePrecip_AdjEndMonth < 1 Then
                    EntryError.SetError(AdjEndMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(AdjEndMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DerStartYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerStartYearEntry.TextChanged
        ' Derivation years follow the same steps as the adjustment years; blanks leave the stored
        ' value untouched.
        EntryError.SetError(DerStartYearEntry, "")
        If DerStartYearEntry.Text <> "" Then
            Try
                EstimatePrecip_DerStartYear = CInt(DerStartYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(DerStartYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DerStartMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerStartMonthEntry.TextChanged
        EntryError.SetError(DerStartMonthEntry, "")
        If DerStartMonthEntry.Text <> "" Then
            Try
                ' Values outside 1 to 12 are stored and then flagged, as in the adjustment months.
                EstimatePrecip_DerStartMonth = CInt(DerStartMonthEntry.Text)
                If EstimatePrecip_DerStartMonth > 12 Or EstimatePrecip_DerStartMonth < 1 Then
                    EntryError.SetError(DerStartMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(DerStartMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DerEndYearEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerEndYearEntry.TextChanged
        EntryError.SetError(DerEndYearEntry, "")
        If DerEndYearEntry.Text <> "" Then
            Try
                EstimatePrecip_DerEndYear = CInt(DerEndYearEntry.Text)
            Catch ex As Exception
                EntryError.SetError(DerEndYearEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub DerEndMonthEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerEndMonthEntry.TextChanged
        EntryError.SetError(DerEndMonthEntry, "")
        If DerEndMonthEntry.Text <> "" Then
            Try
                ' Same store-then-flag rule; this box is the last month checked by Run_Click.
                EstimatePrecip_DerEndMonth = CInt(DerEndMonthEntry.Text)
                If EstimatePrecip_DerEndMonth > 12 Or EstimatePrecip_DerEndMonth < 1 Then
                    EntryError.SetError(DerEndMonthEntry, "Month does not exist.")
                End If
            Catch ex As Exception
                EntryError.SetError(DerEndMonthEntry, "Numerical values are the only valid characters.")
            End Try
        End If
    End Sub

    Private Sub FileOutput_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOutput_Button.Click
        EntryError.SetError(OutputFileLocation, "")
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.Title = "Select Location and Enter Name for Output File"
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        ' The starting folder comes from the stored path, not from the box text. For example,
        ' C:\Data\out.txt gives C:\Data.
        If OutputFileLocation.Text <> "" Then
            SaveFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(EstimatePrecip_Output)
        End If
        ' If the dialog is cancelled, the earlier output path and box text stay as they were.
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            EstimatePrecip_Output = SaveFileDialog.FileName
            OutputFileLocation.Text = EstimatePrecip_Output
            ' Putting the caret at the end makes a long path show its file name rather than its
            ' drive.
            OutputFileLocation.SelectionStart = OutputFileLocation.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Each keystroke copies the header. Clearing the error removes the icon Run_Click set for a
    ''' blank header as soon as typing starts.
    ''' </summary>
    Private Sub HeaderInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderInfo.TextChanged
        EntryError.SetError(HeaderInfo, "")
        EstimatePrecip_Header = HeaderInfo.Text
    End Sub

    ''' <summary>
    ''' Checks run in on-screen order and stop at the first gap, so only one error icon is set per
    ''' click. Most checks test only that text is present. Whether the numbers are valid or in range
    ''' is left to the TextChanged handlers, and a run does not start while one of their error icons
    ''' is showing on an enabled date box.
    ''' </summary>
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' The input files are tested through their stored paths, while the row starts and dates
        ' are tested only by whether their boxes hold text.
        If EstimatePrecip_AllPrecipInput = "" Then
            EntryError.SetError(AllFileLocation, "Input dataset missing.")
            Exit Sub
        ElseIf AllDataRowStart.Text = "" Then
            EntryError.SetError(AllDataRowStart, "Required input data information missing.")
            Exit Sub
        ElseIf EstimatePrecip_ThresholdPrecipInput = "" Then
            EntryError.SetError(ThresholdFileLocation, "Input dataset missing.")
            Exit Sub
        ElseIf ThresholdDataRowStart.Text = "" Then
            EntryError.SetError(ThresholdDataRowStart, "Required input data information missing.")
            Exit Sub
        ElseIf AdjStartYearEntry.Text = "" Then
            EntryError.SetError(AdjStartYearEntry, "Required estimation information missing.")
            Exit Sub
        End If
        ' Month boxes are required only in Year/Month mode. Putting each month check right after
        ' its year keeps the icon on the first blank box in screen order.
        If InputFormat1.Checked = True Then
            If AdjStartMonthEntry.Text = "" Then
                EntryError.SetError(AdjStartMonthEntry, "Required estimation information missing.")
                Exit Sub
            End If
        End If
        If AdjEndYearEntry.Text = "" Then
            EntryError.SetError(AdjEndYearEntry, "Required estimation information missing.")
            Exit Sub
        End If
        If InputFormat1.Checked = True Then
            If AdjEndMonthEntry.Text = "" Then
                EntryError.SetError(AdjEndMonthEntry, "Required estimation information missing.")
                Exit Sub
            End If
        End If
        If DerStartYearEntry.Text = "" Then
            EntryError.SetError(DerStartYearEntry, "Required estimation information missing.")
            Exit Sub
        End If
        If InputFormat1.Checked = True Then
            If DerStartMonthEntry.Text = "" Then
                EntryError.SetError(DerStartMonthEntry, "Required estimation information missing.")
                Exit Sub
            End If
        End If
        If DerEndYearEntry.Text = "" Then
            EntryError.SetError(DerEndYearEntry, "Required estimation information missing.")
            Exit Sub
        End If
        If InputFormat1.Checked = True Then
            If DerEndMonthEntry.Text = "" Then
                EntryError.SetError(DerEndMonthEntry, "Required estimation information missing.")
                Exit Sub
            End If
        End If
        ' These exits set no new icon because the TextChanged handler has already shown one. Year
        ' icons block a run in both modes.
        If EntryError.GetError(AdjStartYearEntry) <> "" Or EntryError.GetError(AdjEndYearEntry) <> "" Or EntryError.GetError(DerStartYearEntry) <> "" Or EntryError.GetError(DerEndYearEntry) <> "" Then
            Exit Sub
        End If
        ' Month icons count only in Year/Month mode, so a stale icon left on a disabled month box
        ' does not block a year-only run.
        If InputFormat1.Checked = True Then
            If EntryError.GetError(AdjStartMonthEntry) <> "" Or EntryError.GetError(AdjEndMonthEntry) <> "" Or EntryError.GetError(DerStartMonthEntry) <> "" Or EntryError.GetError(DerEndMonthEntry) <> "" Then
                Exit Sub
            End If
        End If
        ' The output checks come after the dates, so a missing output file is reported only once
        ' every date box is filled and free of icons.
        If EstimatePrecip_Output = "" Then
            EntryError.SetError(OutputFileLocation, "Output dataset missing.")
            Exit Sub
        ElseIf EstimatePrecip_Output = EstimatePrecip_AllPrecipInput Or EstimatePrecip_Output = EstimatePrecip_ThresholdPrecipInput Then
            EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
            Exit Sub
        ElseIf HeaderInfo.Text = "" Then
            EntryError.SetError(HeaderInfo, "Required output header information missing.")
            Exit Sub
        Else
            ' The row start boxes block the run only when they are enabled and carry an icon left
            ' by their own validation.
            For Each NumberBox As Control In New Control() {AllDataRowStart, ThresholdDataRowStart}
                If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
            Next
            ' Disabling Run before starting the worker stops a second click from calling
            ' RunWorkerAsync while BackgroundRun is busy, which would throw
            ' InvalidOperationException.
            Run.Enabled = False
            Status_Label.Text = "Status:  Running..."
            ' This resets the shared exception code, so each run starts from 0 rather than keeping
            ' the result of the last one.
            EstimatePrecip_Exception = 0
            ' Amounts gives type 1 and Days gives type 2. If neither is checked, the type keeps
            ' its value from an earlier run.
            If Amounts.Checked = True Then
                EstimatePrecip_PrecipType = 1
            End If
            If Days.Checked = True Then
                EstimatePrecip_PrecipType = 2
            End If
            ' Format 1 is Year/Month entry and format 2 is year only, matching how the month boxes
            ' were handled above.
            If InputFormat1.Checked = True Then
                EstimatePrecip_InputFormat = 1
            End If
            If InputFormat2.Checked = True Then
                EstimatePrecip_InputFormat = 2
            End If
            ' The estimation runs on the worker thread, so this handler returns at once and the
            ' form stays responsive while it works.
            BackgroundRun.RunWorkerAsync()
        End If
    End Sub

End Class
