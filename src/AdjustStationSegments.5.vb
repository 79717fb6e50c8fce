' Shows background run progress on the bar, turns the run's outcome code into a status message
' when the worker ends, and resets a shared value when the form closes.
Imports VB = Microsoft.VisualBasic.Interaction
Partial Public Class AdjustStationSegments
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        ' A worker error forces code 1 (Run Failed), overriding any 0 or 2 already set; codes
        ' other than 0–2 leave the label unchanged.
        If e.Error IsNot Nothing Then AdjustStationSegments_Exception = 1
        Select Case AdjustStationSegments_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
            Case 2
                Status_Label.Text = "Status:  Run Aborted"
        End Select
        ' Re-enabling Run and zeroing the bar readies the form for another run.
        Run.Enabled = True
        ProgressBar.Value = 0

    End Sub


    Private Sub AdjustStationSegments_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        AdjustStationSegmentsDisp = 0
    End Sub

End Class
