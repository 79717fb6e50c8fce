' Reports a background run's progress and outcome on this form: the bar follows each reported
' percentage, and on completion a status message is chosen from TempAnalysis_Exception, Run is
' re-enabled and the bar is reset. Closing clears TempAnalysisDisp and disposes the form.
Partial Public Class TempAnalysis
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        Me.ProgressBar.Value = e.ProgressPercentage

    End Sub
    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' A worker error forces the failed status, whatever flag the run set.
        If e.Error IsNot Nothing Then TempAnalysis_Exception = 1
        ' A value other than 0 or 1 leaves the label unchanged.
        Select Case TempAnalysis_Exception
            Case 0
                Me.Status_Label.Text = "Status:  Run Completed Successfully"

            Case 1
                Me.Status_Label.Text = "Status:  Run Failed"

        End Select
        Me.Run.Enabled = True
        Me.ProgressBar.Value = 0

    End Sub
    Private Sub TempAnalysis_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        TempAnalysisDisp = 0
        Me.Dispose()

    End Sub

End Class
