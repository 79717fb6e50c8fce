' Stand-in for the old MathNet.Numerics.Distributions classes NormalDistribution and
' StudentsTDistribution, which the served MathNet.Numerics package no longer has. Both hand the
' work on to that package's Normal and StudentT. Unlike it, they raise an exception for a NaN
' argument, as the callers' Catch blocks expect.
Namespace MathNet.Numerics.Distributions

    ' The standard normal distribution.
    Public Class NormalDistribution
        Public Function CumulativeDistribution(ByVal x As Double) As Double
            If Double.IsNaN(x) Then Throw New ArgumentOutOfRangeException("x", "NaN has no cumulative probability.")
            Return Normal.CDF(0, 1, x)
        End Function
    End Class

    ' Student's t distribution, centred on 0 with unit scale.
    Public Class StudentsTDistribution
        Private DegreesOfFreedom As Double = 1

        Public Sub SetDistributionParameters(ByVal degreesOfFreedom As Integer)
            Me.DegreesOfFreedom = degreesOfFreedom
        End Sub

        Public Function CumulativeDistribution(ByVal t As Double) As Double
            If Double.IsNaN(t) Then Throw New ArgumentOutOfRangeException("t", "NaN has no cumulative probability.")
            Return StudentT.CDF(0, 1, DegreesOfFreedom, t)
        End Function
    End Class

End Namespace
