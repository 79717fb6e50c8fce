Imports System.ComponentModel

Partial Public Class DailyMean
    Inherits System.Windows.Forms.Form

#Region " Background Worker Events "

    ' The background worker progress changed event is used to update the progress bar.
    Private Sub BackgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' The percentage must lie within the bar's Minimum and Maximum, or setting Value throws.
        ProgressBar.Value = e.ProgressPercentage

    End Sub

    ' The background worker completed event is used to update the run button, progress bar,
    ' and status label when the run finishes.
    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' Values other than 0, 1 or 2 match no case, so the status label keeps its previous text.
        If e.Error IsNot Nothing Then DailyMean_Exception = 1
        Select Case DailyMean_Exception
            Case 0
                Status_Label.Text = "Status:  Run Completed Successfully"
            Case 1
                Status_Label.Text = "Status:  Run Failed"
            Case 2
                Status_Label.Text = "Status:  Run Aborted"
        End Select

        ' This runs for every outcome, so the button works again after a failure or abort.
        Run.Enabled = True
        ProgressBar.Value = 0

    End Sub

#End Region

#Region " Form Events "

    Private Sub DailyMean_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        DailyMeanDisp = 0

    End Sub

#End Region

End Class
