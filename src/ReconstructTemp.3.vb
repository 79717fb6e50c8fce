' Handles the run controls of the temperature reconstruction form. It validates inputs on the
' first run, turns the run options and the residual checklist into a job number and shared flags,
' and then starts BackgroundRun. Residuals are read from one of two tab-separated files:
' ResidualsSet1 when Forward is checked or neither direction is enabled, and ResidualsSet2 when
' Backward is enabled and checked. ViewPlots uses the same file choice and opens
' ReconstructTempFig, while the ReconstructTempFigDisp flag keeps a second plot from opening.
Partial Public Class ReconstructTemp
    Inherits System.Windows.Forms.Form

#Region " GUI "

#End Region

    Private Sub Backward_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Backward.CheckedChanged
        If Backward.Checked Then
            ' Only checking Backward refills the list, so each item index matches a line of
            ' ResidualsSet2, and Run_Click depends on that when it maps checked items to dates.
            ' Unchecking leaves the list as it was.
            ResidualsList.Items.Clear()
            Dim ReadResiduals As New System.IO.StreamReader(ReconstructTemp_ResidualsSet2)
            While ReadResiduals.Peek <> -1
                Dim ReadLine As String = ReadResiduals.ReadLine()
                Dim Residual As String() = ReadLine.Split(vbTab)
                ' Column 0, column 1 and column 5 of each tab-separated line make the display
                ' text, so every line needs at least six fields.
                ResidualsList.Items.Add(Residual(0) & " Model " & Residual(1) & " Residual = " & Residual(5))
            End While
            ReadResiduals.Close()
        End If
    End Sub

    Private Sub ViewPlots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPlots.Click
        ' And binds tighter than Or, so this reads as (both directions disabled) Or (Forward
        ' enabled and checked). This is the same test Run_Click uses to pick the residual file.
        If Not Forward.Enabled And Not Backward.Enabled Or Forward.Enabled And Forward.Checked Then
            ReconstructTemp_OutputResiduals = ReconstructTemp_ResidualsSet1
        End If
        If Backward.Enabled And Backward.Checked Then
            ReconstructTemp_OutputResiduals = ReconstructTemp_ResidualsSet2
        End If
        ' The dependent station is always the first reconstruction station name, and the
        ' independent one is the station at the current StationNumber.
        ReconstructTemp_DepStation = ReconstructTemp_ReconstructionStationNames(0)
        ReconstructTemp_IndStation = ReconstructTemp_ReconstructionStationNames(ReconstructTemp_StationNumber)
        ' The flag is set before the plot is shown, and while it is nonzero any further click only
        ' shows the error.
        If ReconstructTempFigDisp = 0 Then
            ReconstructTempFigDisp = 1
            Dim ReconstructTempFigView As New ReconstructTempFig
            ReconstructTempFigView.MdiParent = MainParent
            ReconstructTempFigView.Show()
        Else
            MsgBox("A plot of residuals is already open for display.  Please close this plot before launching a new one.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Reconstruct Temperature")
        End If
    End Sub

    Private Sub Run1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run1.CheckedChanged
        ' Calibrating (Run1) allows outlier removal, and Run2 turns it off.
        If Run1.Checked And Not RemoveOutliers.Enabled Then
            RemoveOutliers.Enabled = True
        End If
    End Sub

    Private Sub Run2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run2.CheckedChanged
        If Run2.Checked And RemoveOutliers.Enabled Then
            RemoveOutliers.Enabled = False
        End If
    End Sub

    Private Sub Run3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run3.CheckedChanged
        If Run3.Checked Then
            ' StationNumber counts from zero, so Stations - 1 is the last station. For example,
            ' with 4 stations, station 3 cannot continue, so outlier removal is turned off and the
            ' button reads Finish Run.
            If ReconstructTemp_StationNumber <> ReconstructTemp_ReconstructionStations - 1 Then
                RemoveOutliers.Enabled = True
            Else
                RemoveOutliers.Enabled = False
                Run.Text = "Finish Run"
            End If
        Else
            Run.Text = "Continue Run"
        End If
    End Sub

    Private Sub RemoveOutliers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveOutliers.CheckedChanged
        ' When RemoveOutliers is checked, Run_Click ignores the checked residuals and sets job 3,
        ' so the caption drops the removal wording.
        If RemoveOutliers.Checked Then
            Run1.Text = "Calibrate and Verify Models"
        Else
            Run1.Text = "Remove Selected Residuals / Calibrate and Verify Models"
        End If
    End Sub

    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Run.Click
        ' JobNumber 0 marks the first run, and only then are the file paths and header checked.
        ' Each failure flags its control and returns before Run is disabled, so the user can
        ' correct it and click again.
        If ReconstructTemp_JobNumber = 0 Then
            If ReconstructTemp_ReconstructionInput = "" Then
                EntryError.SetError(ReconstructionFileLocation, "Input data for reconstruction missing.")
                Exit Sub
            End If
            If ReconstructionDataRowStart.Text = "" Then
                EntryError.SetError(ReconstructionDataRowStart, "Required reconstruction data information missing.")
                Exit Sub
            End If
            If ReconstructionStations.Text = "" Then
                EntryError.SetError(ReconstructionStations, "Required reconstruction data information missing.")
                Exit Sub
            End If
            If ReconstructTemp_ScreeningInput = "" Then
                EntryError.SetError(ScreeningFileLocation, "Input data for inter-station screening missing.")
                Exit Sub
            End If
            If ScreeningDataRowStart.Text = "" Then
                EntryError.SetError(ScreeningDataRowStart, "Required screening data information missing.")
                Exit Sub
            End If
            If ScreeningStations.Text = "" Then
                EntryError.SetError(ScreeningStations, "Required screening data information missing.")
                Exit Sub
            End If
            If ReconstructTemp_Output = "" Then
                EntryError.SetError(OutputFileLocation, "Output dataset missing.")
                Exit Sub
            End If
            ' This stops the output from overwriting either input dataset.
            If ReconstructTemp_Output = ReconstructTemp_ReconstructionInput Or ReconstructTemp_Output = ReconstructTemp_ScreeningInput Then
                EntryError.SetError(OutputFileLocation, "Input and output datasets cannot be the same.")
                Exit Sub
            End If
            If HeaderInfo.Text = "" Then
                EntryError.SetError(HeaderInfo, "Required output header information missing.")
                Exit Sub
            End If
        End If
        ' Errors set on these numeric boxes elsewhere are respected here too. Only enabled boxes
        ' count, and any message still showing cancels the run.
        For Each NumberBox As Control In New Control() {ReconstructionDataRowStart, ReconstructionStations, ScreeningDataRowStart, ScreeningStations}
            If NumberBox.Enabled And EntryError.GetError(NumberBox) <> "" Then Exit Sub
        Next
        ' Run stays disabled from here on, which prevents a second RunWorkerAsync while the worker
        ' is busy. The only path that re-enables it is the no-residuals error below.
        Run.Enabled = False
        If ReconstructTemp_JobNumber <> 0 Then
            If Run1.Checked Then
                If Not RemoveOutliers.Checked Then
                    If ResidualsList.CheckedItems.Count <> 0 Then
                        Status_Label.Text = "Status:  Preparing Selected Residuals..."
                        ' Both counts start at zero, and each line read grows the array by one
                        ' with ReDim Preserve, so ResidualDates ends with exactly one entry per
                        ' line.
                        ReconstructTemp_ResidualDatesCount = 0
                        ReconstructTemp_RemoveResidualDatesCount = 0
                        If Not Forward.Enabled And Not Backward.Enabled Or Forward.Enabled And Forward.Checked Then
                            Dim ReadResiduals As New System.IO.StreamReader(ReconstructTemp_ResidualsSet1)
                            While ReadResiduals.Peek <> -1
                                ReDim Preserve ReconstructTemp_ResidualDates(ReconstructTemp_ResidualDatesCount)
                                Dim ReadLine As String = ReadResiduals.ReadLine()
                                Dim DataPoint As String() = ReadLine.Split(vbTab)
                                ' Column 6 holds the date of the residual. Its position in the
                                ' array is the line number, which matches the list index.
                                ReconstructTemp_ResidualDates(ReconstructTemp_ResidualDatesCount) = DataPoint(6)
                                ReconstructTemp_ResidualDatesCount += 1
                            End While
                            ReadResiduals.Close()
                        End If
                        If Backward.Enabled And Backward.Checked Then
                            Dim ReadResiduals As New System.IO.StreamReader(ReconstructTemp_ResidualsSet2)
                            While ReadResiduals.Peek <> -1
                                ReDim Preserve ReconstructTemp_ResidualDates(ReconstructTemp_ResidualDatesCount)
                                Dim ReadLine As String = ReadResiduals.ReadLine()
                                Dim DataPoint As String() = ReadLine.Split(vbTab)
                                ReconstructTemp_ResidualDates(ReconstructTemp_ResidualDatesCount) = DataPoint(6)
                                ReconstructTemp_ResidualDatesCount += 1
                            End While
                            ReadResiduals.Close()
                        End If
                        ' Checked indices are turned into dates by position. For example, with
                        ' five items and items 1 and 3 checked, RemoveResidualDates becomes
                        ' {ResidualDates(1), ResidualDates(3)} and its count becomes 2.
                        For DateCount As Integer = 0 To ResidualsList.Items.Count - 1
                            If ResidualsList.GetItemChecked(DateCount) = True Then
                                ReDim Preserve ReconstructTemp_RemoveResidualDates(ReconstructTemp_RemoveResidualDatesCount)
                                ReconstructTemp_RemoveResidualDates(ReconstructTemp_RemoveResidualDatesCount) = ReconstructTemp_ResidualDates(DateCount)
                                ReconstructTemp_RemoveResidualDatesCount += 1
                            End If
                        Next
                        ' Job 4 removes the selected residuals and then calibrates.
                        ReconstructTemp_JobNumber = 4
                    Else
                        EntryError.SetError(ResidualsList, "No residuals have been checked.")
                        Run.Enabled = True
                        Exit Sub
                    End If
                Else
                    ReconstructTemp_JobNumber = 3
                End If
            End If
            ' The options are tested in order, so if more than one were checked, the last test
            ' that matches (Run3 to job 1) decides the job number.
            If Run2.Checked Then
                ReconstructTemp_JobNumber = 6
            End If
            If Run3.Checked Then
                ReconstructTemp_JobNumber = 1
            End If
        End If
        ' The worker receives the checkbox state as 1 or 0 in a shared variable.
        If RemoveOutliers.Checked Then
            ReconstructTemp_RemoveOutliers = 1
        Else
            ReconstructTemp_RemoveOutliers = 0
        End If
        ' The exception flag is cleared so that a failure recorded on an earlier run does not
        ' carry into this one.
        ReconstructTemp_Exception = 0
        Status_Label.Text = "Status:  Running..."
        BackgroundRun.RunWorkerAsync()
    End Sub

End Class
