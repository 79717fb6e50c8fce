' Declares the designer-managed half of a Windows Forms dialog. It lists the controls: input
' groups for historical, modern and sunrise/sunset files, output and header settings, an hourly
' format choice, a progress bar with percent labels, a Run button, and a BackgroundWorker,
' ErrorProvider and HelpProvider. It also holds form-level fields that carry options and paths
' between the class's methods, and it handles disposal. Controls are declared WithEvents, so
' handlers elsewhere in the partial class can attach through Handles clauses, and they stay
' Nothing until the constructor's InitializeComponent call assigns them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AdjustStationSegments
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so renaming one breaks any Handles clause that refers
    ''' to it.
    ''' </summary>
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The bar sits between the Percent0 and Percent100 labels.
    ''' </summary>
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputBrowse As System.Windows.Forms.Button
    Friend WithEvents ModernInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TopHourCorrection As System.Windows.Forms.TextBox
    Friend WithEvents TopHourCorrection_Label As System.Windows.Forms.Label
    Friend WithEvents SunriseSunsetDataStart As System.Windows.Forms.TextBox
    Friend WithEvents SunriseSunsetDataStart_Label As System.Windows.Forms.Label
    Friend WithEvents SunriseSunsetBrowse As System.Windows.Forms.Button
    Friend WithEvents SunriseSunsetFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents SunriseSunset_Label As System.Windows.Forms.Label
    Friend WithEvents SecondObPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The two radio buttons share SecondObPanel, so checking one clears the other.
    ''' </summary>
    Friend WithEvents SecondObPM As System.Windows.Forms.RadioButton
    Friend WithEvents SecondObEve As System.Windows.Forms.RadioButton
    Friend WithEvents SecondOb_Label As System.Windows.Forms.Label
    Friend WithEvents Time3 As System.Windows.Forms.ComboBox
    Friend WithEvents ModernBrowse As System.Windows.Forms.Button
    Friend WithEvents ModDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents ModDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents Time2 As System.Windows.Forms.ComboBox
    Friend WithEvents Time1 As System.Windows.Forms.ComboBox
    Friend WithEvents RangeSelect_Label As System.Windows.Forms.Label
    Friend WithEvents SolarTimeCorrection As System.Windows.Forms.TextBox
    Friend WithEvents SolarTimeCorrection_Label As System.Windows.Forms.Label
    Friend WithEvents ModernUnitsPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' ModernDegC and ModernDegF are grouped in their own panel, apart from the historical unit
    ''' buttons, so each file's units are picked independently.
    ''' </summary>
    Friend WithEvents ModernDegC As System.Windows.Forms.RadioButton
    Friend WithEvents ModernDegF As System.Windows.Forms.RadioButton
    Friend WithEvents ModernUnits_Label As System.Windows.Forms.Label
    Friend WithEvents ModernFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents ModernLocation_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Column3 As System.Windows.Forms.TextBox
    Friend WithEvents Column2 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.TextBox
    Friend WithEvents ColumnEntry_Label As System.Windows.Forms.Label
    Friend WithEvents HistDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HistDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents HistoricalDegC As System.Windows.Forms.RadioButton
    Friend WithEvents HistoricalDegF As System.Windows.Forms.RadioButton
    Friend WithEvents HistoricalUnits_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HistoricalLocation_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalBrowse As System.Windows.Forms.Button
    Friend WithEvents TempFormatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TempFormatPanel As System.Windows.Forms.Panel
    Friend WithEvents HourlyThree As System.Windows.Forms.RadioButton
    Friend WithEvents HourlyTwo As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A BackgroundWorker raises its progress and completion events on the UI thread when started
    ''' from it, which lets long work update the form without blocking input.
    ''' </summary>
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' An ErrorProvider shows an icon and message beside whichever control it is set on, for
    ''' marking bad entries.
    ''' </summary>
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider

    'Variables shared between methods. Listed by Tab.
    '   Input
    Dim AdjustStationSegments_HistoricalInput As String
    ''' <summary>
    ''' String fields start as Nothing, not an empty string, until a method assigns them.
    ''' </summary>
    Dim AdjustStationSegments_ModernInput As String
    Dim AdjustStationSegments_SunriseSunsetInput As String
    '   Output
    Dim AdjustStationSegments_Output As String
    Dim AdjustStationSegments_OutputAdjustments As String
    '   Options
    Dim AdjustStationSegments_HistRowStart As Integer
    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Dim AdjustStationSegments_HistColumn1 As Integer
    Dim AdjustStationSegments_HistColumn2 As Integer
    Dim AdjustStationSegments_HistColumn3 As Integer
    Dim AdjustStationSegments_ModRowStart As Integer
    ''' <summary>
    ''' This is the only option field with a nonzero initializer, so 20 applies until a method
    ''' overwrites it.
    ''' </summary>
    Dim AdjustStationSegments_TopHourCorrection As Integer = 20
    ''' <summary>
    ''' This is held as Double, unlike the other numeric options, so fractional values survive.
    ''' </summary>
    Dim AdjustStationSegments_SolarTime As Double
    Dim AdjustStationSegments_MinMax As Integer
    Dim AdjustStationSegments_HourlyTwo As Integer
    Dim AdjustStationSegments_HistoricalDegF As Integer
    Dim AdjustStationSegments_HistoricalDegC As Integer
    Dim AdjustStationSegments_ModernDegF As Integer
    Dim AdjustStationSegments_ModernDegC As Integer
    Dim AdjustStationSegments_SunriseSunsetDataStart As Integer
    Dim AdjustStationSegments_AMTime As String
    Dim AdjustStationSegments_PMTime As String
    Dim AdjustStationSegments_EveTime As String
    Dim AdjustStationSegments_Time1 As Integer
    Dim AdjustStationSegments_Time2 As Integer
    Dim AdjustStationSegments_Time3 As Integer
    ''' <summary>
    ''' Time2Enabled is an Integer, not a Boolean, so any code that reads it compares numbers.
    ''' </summary>
    Dim AdjustStationSegments_Time2Enabled As Integer
    '   Miscellaneous
    Dim AdjustStationSegments_Header As String
    ''' <summary>
    ''' AdjustStationSegments_Exception is an Integer, so any code that reads it compares numbers.
    ''' </summary>
    Dim AdjustStationSegments_Exception As Integer

    ''' <summary>
    ''' Everything else on the form depends on InitializeComponent running here first, because until
    ''' it does every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form releases its own resources even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched. components is Nothing when the form never needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
