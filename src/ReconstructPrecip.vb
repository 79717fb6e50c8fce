''' <summary>
''' Reconstructs precipitation with the station-to-station regression of the Reconstruct
''' Temperature window, which holds nothing specific to temperature.
''' </summary>
Public Class ReconstructPrecip
    Inherits ReconstructTemp

    Public Sub New()
        MyBase.New()
        Me.Text = "Reconstruct Precipitation"
    End Sub

    Private Sub ReconstructPrecip_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ReconstructPrecipDisp = 0

    End Sub

End Class
