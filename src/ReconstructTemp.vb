' Partial Windows Forms class that declares a form's controls and the private state behind a run.
' The controls cover input and output file selection, row and station entry, progress display,
' regression text, a residual checklist and run options. The private fields hold entered settings,
' loaded station data arrays with separate counts, date ranges, regression result text, residual
' date lists and per-index coefficient arrays. The constructor builds the control layout, and
' Dispose releases the component container before the base form is torn down.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReconstructTemp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field
    ''' below is Nothing and any code touching them would fail.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own window resources are still released.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True). The
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents ScreeningDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents ScreeningDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents ScreeningFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents ScreeningLocation_Label As System.Windows.Forms.Label
    Friend WithEvents ScreeningSelect_Button As System.Windows.Forms.Button
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ReconstructionDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents ReconstructionDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents ReconstructionFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents ReconstructionLocation_Label As System.Windows.Forms.Label
    Friend WithEvents ReconstructionSelect_Button As System.Windows.Forms.Button
    Friend WithEvents ScreeningStations As System.Windows.Forms.TextBox
    Friend WithEvents ScreeningStations_Label As System.Windows.Forms.Label
    Friend WithEvents ReconstructionStations As System.Windows.Forms.TextBox
    Friend WithEvents ReconstructionStations_Label As System.Windows.Forms.Label
    ''' <summary>
    ''' BackgroundWorker raises its DoWork event on a thread-pool thread. Its progress and
    ''' completion events are raised back on the creating thread, which is where controls such as
    ''' ProgressBar may be updated.
    ''' </summary>
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' ErrorProvider shows an error icon and tooltip beside whichever control it is given an error
    ''' for. It does not block input by itself.
    ''' </summary>
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents RegressionModelGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RegressionResults As System.Windows.Forms.TextBox
    Friend WithEvents ResidualGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedListBox keeps each item's checked state separately from the selection, so checked
    ''' items are read from its CheckedItems collection.
    ''' </summary>
    Friend WithEvents ResidualsList As System.Windows.Forms.CheckedListBox
    Friend WithEvents ViewPlots As System.Windows.Forms.Button
    Friend WithEvents Run3 As System.Windows.Forms.RadioButton
    Friend WithEvents Run1 As System.Windows.Forms.RadioButton
    Friend WithEvents Run2 As System.Windows.Forms.RadioButton
    Friend WithEvents IndependentStation_Label As System.Windows.Forms.Label
    Friend WithEvents DependentStation_Label As System.Windows.Forms.Label
    Friend WithEvents RemoveOutliers As System.Windows.Forms.CheckBox
    Friend WithEvents Backward As System.Windows.Forms.RadioButton
    Friend WithEvents Forward As System.Windows.Forms.RadioButton
    Friend WithEvents Run As System.Windows.Forms.Button
    ''' <summary>
    ''' HelpProvider attaches help strings or help topics to individual controls, shown when the
    ''' user presses F1 on them.
    ''' </summary>
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider

    Private ReconstructTemp_ReconstructionInput As String
    Private ReconstructTemp_ScreeningInput As String
    Private ReconstructTemp_Output As String
    Private ReconstructTemp_OutputTestModels As String
    Private ReconstructTemp_OutputFinalModels As String
    Private ReconstructTemp_ResidualsSet1 As String
    Private ReconstructTemp_ResidualsSet2 As String
    Private ReconstructTemp_ReconstructionRowStart As Integer
    Private ReconstructTemp_ReconstructionStations As Integer
    Private ReconstructTemp_ScreeningRowStart As Integer
    Private ReconstructTemp_ScreeningStations As Integer
    Private ReconstructTemp_Header As String
    Private ReconstructTemp_HeaderTestModels As String
    Private ReconstructTemp_HeaderFinalModels As String
    Private ReconstructTemp_Exception As Integer
    Private ReconstructTemp_JobNumber As Integer
    Private ReconstructTemp_RemoveOutliers As Integer

    Private ReconstructTemp_ReconstructionStationNames As String()
    ''' <summary>
    ''' Starts as a one-element array with both upper bounds 0 rather than Nothing, so reading its
    ''' bounds before data is loaded does not raise a null reference. Its size is tracked apart from
    ''' the Count field beside it.
    ''' </summary>
    Private ReconstructTemp_ReconstructionStationData(,) As Double = New Double(0, 0) {}
    Private ReconstructTemp_ReconstructionStationDataCount As Integer
    ''' <summary>
    ''' Initialized the same way as the reconstruction data array, a 1-by-1 Double array, with its
    ''' own separate count.
    ''' </summary>
    Private ReconstructTemp_ScreeningStationData(,) As Double = New Double(0, 0) {}
    Private ReconstructTemp_ScreeningStationDataCount As Integer
    ''' <summary>
    ''' Has no initializer, so it stays Nothing until assigned and must be checked before use.
    ''' </summary>
    Private ReconstructTemp_FinalReconstruction(,) As String

    Private ReconstructTemp_StationNumber As Integer
    Private ReconstructTemp_DepStartDate As Date
    Private ReconstructTemp_DepEndDate As Date
    Private ReconstructTemp_IndStartDate As Date
    Private ReconstructTemp_IndEndDate As Date
    ''' <summary>
    ''' Also uninitialized, unlike the two station data arrays above, so it is Nothing until first
    ''' assigned.
    ''' </summary>
    Private ReconstructTemp_DepIndData(,) As Double
    Private ReconstructTemp_DepIndDataCount As Integer

    Private ReconstructTemp_RegressionResultsForwardCal As String
    Private ReconstructTemp_RegressionResultsForwardVer As String
    Private ReconstructTemp_RegressionResultsBackwardCal As String
    Private ReconstructTemp_RegressionResultsBackwardVer As String
    Private ReconstructTemp_RegressionResultsFinal As String

    Private ReconstructTemp_ResidualDates As Date()
    Private ReconstructTemp_ResidualDatesCount As Integer
    Private ReconstructTemp_RemoveResidualDates As Date()
    Private ReconstructTemp_RemoveResidualDatesCount As Integer

    ''' <summary>
    ''' A VB upper bound of 35 gives 36 elements, indices 0 through 35. The B1 and StdErr arrays
    ''' below use the same index range, so one index addresses matching entries in all three.
    ''' </summary>
    Private ReconstructTemp_FinalB0(35) As Double
    Private ReconstructTemp_FinalB1(35) As Double
    Private ReconstructTemp_FinalStdErr(35) As Double

End Class
