' Partial form class that declares the form's controls as WithEvents fields, grouped into
' historical input, modern input and output group boxes, plus private fields for settings kept
' apart from those controls. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container before handing off to the base form.
Partial Public Class IntTempRange

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-visual components. It can still be Nothing when Dispose runs, which is why
    ''' Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents ModernInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SunriseSunsetDataStart As System.Windows.Forms.TextBox
    Friend WithEvents SunriseSunsetDataStart_Label As System.Windows.Forms.Label
    Friend WithEvents SunriseSunsetSelect_Button As System.Windows.Forms.Button
    Friend WithEvents SunriseSunsetFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents SunriseSunset_Label As System.Windows.Forms.Label
    Friend WithEvents ModDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents ModDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents Time2 As System.Windows.Forms.ComboBox
    Friend WithEvents Time1 As System.Windows.Forms.ComboBox
    Friend WithEvents ModernAnd_Label As System.Windows.Forms.Label
    Friend WithEvents RangeSelect_Label As System.Windows.Forms.Label
    Friend WithEvents SolarTimeCorrection As System.Windows.Forms.TextBox
    Friend WithEvents SolarTimeCorrection_Label As System.Windows.Forms.Label
    Friend WithEvents ModernUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents ModernDegC As System.Windows.Forms.RadioButton
    Friend WithEvents ModernDegF As System.Windows.Forms.RadioButton
    Friend WithEvents ModernUnits_Label As System.Windows.Forms.Label
    Friend WithEvents ModernFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents ModernLocation_Label As System.Windows.Forms.Label
    Friend WithEvents ModernSelect_Button As System.Windows.Forms.Button
    Friend WithEvents HistoricalInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HistoricalAnd_Label As System.Windows.Forms.Label
    Friend WithEvents Column2 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.TextBox
    Friend WithEvents RangeEntry_Label As System.Windows.Forms.Label
    Friend WithEvents HistDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HistDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents HistoricalDegC As System.Windows.Forms.RadioButton
    Friend WithEvents HistoricalDegF As System.Windows.Forms.RadioButton
    Friend WithEvents HistoricalUnits_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HistoricalLocation_Label As System.Windows.Forms.Label
    ''' <summary>
    ''' Nothing here ties these fields to the text boxes, combo boxes and radio buttons above. Each
    ''' one keeps its default (Nothing or 0) until code assigns it.
    ''' </summary>
    Private IntTempRange_HistoricalInput As String
    Private IntTempRange_ModernInput As String
    Private IntTempRange_SunriseSunsetInput As String
    Private IntTempRange_HistRowStart As Integer
    Private IntTempRange_HistColumnAM As Integer
    Private IntTempRange_HistColumnPM As Integer
    Private IntTempRange_ModRowStart As Integer
    ''' <summary>
    ''' This is the only setting with an initializer, so it starts at 20 while the other Integer
    ''' fields start at 0.
    ''' </summary>
    Private IntTempRange_TopHourCorrection As Integer = 20
    ''' <summary>
    ''' It is declared Double, unlike the Integer settings around it, so it can hold fractional
    ''' values.
    ''' </summary>
    Private IntTempRange_SolarTime As Double
    ''' <summary>
    ''' These two are Integer flags, separate from the ModernDegF and ModernDegC radio buttons, so
    ''' changing a radio button does not update them by itself.
    ''' </summary>
    Private IntTempRange_ModernDegF As Integer
    Private IntTempRange_ModernDegC As Integer
    Private IntTempRange_SunriseSunsetDataStart As Integer
    Private IntTempRange_Time1 As Integer
    Private IntTempRange_Time2 As Integer
    Private IntTempRange_Exception As Integer

    ''' <summary>
    ''' InitializeComponent must run first. Until it does, every control field is Nothing and any
    ''' use of one throws.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A True value means Dispose was called explicitly, so managed objects may be released. A
        ' False value means the call came from finalization, and managed objects are skipped.
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        ' The base call must run whether or not disposing is True, so that the form's own
        ' resources are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
