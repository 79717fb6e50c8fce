' Drives the reconstruction form from its background worker's events and resets a shared display
' flag when the form closes. Progress reports move the progress bar. On completion, the shared
' ReconstructTemp_Exception code picks the branch, and any error raised by the worker forces it to
' 1. The success branch uses ReconstructTemp_JobNumber to decide which regression text, controls
' and residual file (tab-separated) the form shows.
Imports System.IO

Partial Public Class ReconstructTemp
    Inherits System.Windows.Forms.Form

    '##############################################################################################################################################################

    Private Sub BackgroundRun_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundRun.ProgressChanged

        ' ProgressPercentage is whatever the worker passed to ReportProgress, so it must stay
        ' within the bar's Minimum to Maximum range or setting Value throws.
        ProgressBar.Value = e.ProgressPercentage

    End Sub

    Private Sub BackgroundRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundRun.RunWorkerCompleted

        ' A worker exception overrides any code the worker set, so the failure branch runs. A code
        ' other than 0, 1 or 2 matches no Case, and only the final two lines run.
        If e.Error IsNot Nothing Then ReconstructTemp_Exception = 1
        Select Case ReconstructTemp_Exception
            Case Is = 0        'Run Completed with out Error
                Status_Label.Text = "Status:  Modeling Cycle Completed Successfully"
                ' Element 0 holds the dependent station, and the current station number picks the
                ' independent one, so station number 3 shows element 3.
                DependentStation_Label.Text = "Dependent Station:  " & ReconstructTemp_ReconstructionStationNames(0)
                IndependentStation_Label.Text = "Independent Station:  " & ReconstructTemp_ReconstructionStationNames(ReconstructTemp_StationNumber)

                '##############################################################################################################################################################

                If ReconstructTemp_JobNumber = 5 Then

                    ' Four blocks go in a fixed order, forward calibration, forward verification,
                    ' backward calibration and backward verification, each pair separated by one
                    ' blank line.
                    RegressionResults.Text = ReconstructTemp_RegressionResultsForwardCal & vbNewLine & vbNewLine & _
                                             ReconstructTemp_RegressionResultsForwardVer & vbNewLine & vbNewLine & _
                                             ReconstructTemp_RegressionResultsBackwardCal & vbNewLine & vbNewLine & _
                                             ReconstructTemp_RegressionResultsBackwardVer


                    ' After job 5 the user can pick a direction, view plots and toggle outlier
                    ' removal. Run3 stays locked and Run1 is preselected.
                    Forward.Enabled = True
                    Backward.Enabled = True
                    ViewPlots.Enabled = True
                    Run3.Text = "Proceed to Next Station"
                    Run3.Checked = False
                    Run3.Enabled = False
                    RemoveOutliers.Checked = False
                    RemoveOutliers.Enabled = True
                    Run1.Enabled = True
                    Run2.Enabled = True
                    Run1.Checked = True
                    Run.Text = "Continue Run"

                    ' If neither direction is selected, Forward is checked and no residual file is
                    ' read in this pass.
                    If Forward.Checked = False And Backward.Checked = False Then

                        Forward.Checked = True

                    Else

                        If Forward.Checked = True Then

                            ' Each direction block clears the list first. If both boxes were
                            ' checked, the backward block runs second and its contents replace the
                            ' forward list.
                            ResidualsList.Items.Clear()

                            Dim Residual_Data As String
                            Dim Read_Data As String()
                            Dim Residual_ID As StreamReader

                            Residual_ID = New StreamReader(ReconstructTemp_ResidualsSet1)

                            While Residual_ID.Peek <> -1

                                Residual_Data = Residual_ID.ReadLine
                                ' Fields 0, 1 and 5 are read, so every line must hold at least six
                                ' tab-separated fields or indexing throws inside this handler.
                                Read_Data = Residual_Data.Split(vbTab)
                                ResidualsList.Items.Add(Read_Data(0) & " Model " & Read_Data(1) & " Residual = " & Read_Data(5))

                            End While

                            Residual_ID.Close()

                        End If

                        If Backward.Checked = True Then

                            ResidualsList.Items.Clear()

                            Dim Residual_Data As String
                            Dim Read_Data As String()
                            Dim Residual_ID As StreamReader

                            Residual_ID = New StreamReader(ReconstructTemp_ResidualsSet2)

                            While Residual_ID.Peek <> -1

                                Residual_Data = Residual_ID.ReadLine
                                Read_Data = Residual_Data.Split(vbTab)
                                ResidualsList.Items.Add(Read_Data(0) & " Model " & Read_Data(1) & " Residual = " & Read_Data(5))

                            End While

                            Residual_ID.Close()

                        End If

                    End If

                End If

                If ReconstructTemp_JobNumber = 6 Then

                    ' Job 6 shows only the final regression text, locks outlier removal off and
                    ' disables both direction choices.
                    RegressionResults.Text = ReconstructTemp_RegressionResultsFinal
                    Run3.Enabled = True
                    Run2.Checked = True
                    RemoveOutliers.Checked = False
                    RemoveOutliers.Enabled = False

                    ' The last station has number ReconstructionStations minus one. With 4
                    ' stations, station number 3 relabels Run3 to finish the reconstruction.
                    If ReconstructTemp_StationNumber = ReconstructTemp_ReconstructionStations - 1 Then

                        Run3.Text = "Complete Reconstruction"

                    End If

                    Forward.Enabled = False
                    Forward.Checked = False
                    Backward.Enabled = False
                    Backward.Checked = False
                    ViewPlots.Enabled = True


                    '##############################################################################################################################################################

                    ResidualsList.Items.Clear()

                    Dim Residual_Data As String
                    Dim Read_Data As String()
                    Dim Residual_ID As StreamReader

                    ' Job 6 always lists the first residual set, whatever direction was chosen
                    ' earlier.
                    Residual_ID = New StreamReader(ReconstructTemp_ResidualsSet1)

                    While Residual_ID.Peek <> -1

                        Residual_Data = Residual_ID.ReadLine
                        Read_Data = Residual_Data.Split(vbTab)
                        ResidualsList.Items.Add(Read_Data(0) & " Model " & Read_Data(1) & " Residual = " & Read_Data(5))

                    End While

                    Residual_ID.Close()

                    '##############################################################################################################################################################

                End If

            ' Failure clears the results and returns the controls to their starting state, so the
            ' next run begins again from the first station.
            Case Is = 1        'Run Failed
                Status_Label.Text = "Status:  Run Failed"
                DependentStation_Label.Text = "Dependent Station:  NA"
                IndependentStation_Label.Text = "Independent Station:  NA"
                RegressionResults.Text = ""
                ResidualsList.Items.Clear()
                Forward.Enabled = False
                Backward.Enabled = False
                ViewPlots.Enabled = False
                Run1.Enabled = False
                Run2.Enabled = False
                Run3.Text = "Proceed to First Station"
                RemoveOutliers.Enabled = True
                Run.Text = "Run"
            ' Code 2 applies the same reset as a failure and differs only in the status text.
            Case Is = 2        'Run Completes for-loops

                Status_Label.Text = "Status:  Reconstruction Completed Successfully"
                DependentStation_Label.Text = "Dependent Station:  NA"
                IndependentStation_Label.Text = "Independent Station:  NA"
                RegressionResults.Text = ""
                ResidualsList.Items.Clear()
                Forward.Enabled = False
                Backward.Enabled = False
                ViewPlots.Enabled = False
                Run1.Enabled = False
                Run2.Enabled = False
                Run3.Text = "Proceed to First Station"
                RemoveOutliers.Enabled = True
                Run.Text = "Run"


        End Select

        ' These run for every code, including unmatched ones, so the Run button is usable again
        ' and the bar starts empty for the next run.
        Run.Enabled = True
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' The Is comparison checks the exact runtime type, so an instance of an inheriting form runs
    ''' this handler but leaves ReconstructTempDisp unchanged.
    ''' </summary>
    Private Sub ReconstructTemp_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' Reconstruct Precipitation inherits this window and clears its own flag.
        If Me.GetType() Is GetType(ReconstructTemp) Then ReconstructTempDisp = 0

    End Sub

End Class 'ReconstructTemp
