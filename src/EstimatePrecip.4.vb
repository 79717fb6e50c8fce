' Reports a background run's progress and outcome on the form. Progress percentages from
' BackgroundRun drive the progress bar. On completion, the EstimatePrecip_Exception flag, forced
' to 1 when the worker raised an error, chooses the status text; then Run is re-enabled and the
' bar is reset. Closing the form sets EstimatePrecipDisp to 0.
Partial Public Class EstimatePrecip
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted
        If e.Error IsNot Nothing Then EstimatePrecip_Exception = 1
        ' Flag values other than 0 and 1 leave the status label unchanged.
        Select Case EstimatePrecip_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
        End Select
        Run.Enabled = True
        ProgressBar.Value = 0
    End Sub

    Private Sub EstimatePrecip_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        EstimatePrecipDisp = 0
    End Sub

End Class
