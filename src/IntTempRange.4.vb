' Shows a background worker's progress on this form's progress bar and, when the worker finishes,
' turns the shared outcome code IntTempRange_Exception into a status message. A successful run
' opens one IntTempRangeFig child under MainParent, guarded by the shared IntTempRangeFigDisp
' flag. Every finish re-enables Run and clears the bar.
Partial Public Class IntTempRange
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ' Reported percentages must stay within the bar's Minimum and Maximum, or setting Value
        ' throws.
        ProgressBar.Value = e.ProgressPercentage
    End Sub
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' A worker exception overrides any code the worker set, so it is shown as a failed run.
        If e.Error IsNot Nothing Then IntTempRange_Exception = 1
        Select Case IntTempRange_Exception
            Case 0 'run sucessful
                Status_Label.Text = "Status:  Run Completed Successfully"
                ' While the flag is nonzero, a further successful run shows the message instead of
                ' opening a second figure.
                If IntTempRangeFigDisp = 0 Then
                    IntTempRangeFigDisp = 1
                    Dim NewMDIChild_IntTempRange As New IntTempRangeFig
                    NewMDIChild_IntTempRange.MdiParent = MainParent
                    NewMDIChild_IntTempRange.Show()
                Else
                    MsgBox("Only one time series can be displayed at a time.  Please close the displayed time series, and run the Screen Interhourly Temperature Ranges Tool check again.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Screen Interhourly Temperature Ranges")
                End If
            Case 1 'exited without running
                Status_Label.Text = "Status:  Run Failed"
            Case 2
                Status_Label.Text = "Status:  Run Aborted"
        End Select

        ' Any outcome code other than 0, 1 or 2 leaves the status label unchanged but still
        ' reaches these resets.
        Run.Enabled = True 'enable run button when completed
        ProgressBar.Value = 0 'reset progressbar to 0
        Exit Sub
    End Sub
    Private Sub IntTempRange_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        IntTempRangeDisp = 0 'form is closed
    End Sub
End Class
