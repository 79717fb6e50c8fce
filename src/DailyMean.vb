' Declares the controls and state of a Windows Forms window that gathers input file locations,
' data start rows, observation times, temperature units and output settings, and it releases its
' designer components on disposal. The constructor relies on InitializeComponent to create the
' controls. Event handlers elsewhere in the partial class can bind to the controls through Handles
' clauses. The Private fields carry settings between the class's methods, and only the top-hour
' correction is given a starting value here.
Imports Microsoft.VisualBasic.FileIO

Partial Public Class DailyMean
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control stays Nothing until InitializeComponent assigns it, so code that runs before
    ''' the constructor finishes must not touch these controls. Friend access lets other code in the
    ''' same assembly reach them.
    ''' </summary>
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents OutputDegC As System.Windows.Forms.RadioButton
    Friend WithEvents OutputDegF As System.Windows.Forms.RadioButton
    Friend WithEvents OutputUnits_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputBrowse As System.Windows.Forms.Button
    Friend WithEvents ModernInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SunriseSunsetDataStart As System.Windows.Forms.TextBox
    Friend WithEvents SunriseSunsetDataStart_Label As System.Windows.Forms.Label
    Friend WithEvents SunriseSunsetBrowse As System.Windows.Forms.Button
    Friend WithEvents SunriseSunsetFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents SunriseSunset_Label As System.Windows.Forms.Label
    Friend WithEvents SecondObPanel As System.Windows.Forms.Panel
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
    Friend WithEvents ModernDegC As System.Windows.Forms.RadioButton
    Friend WithEvents ModernDegF As System.Windows.Forms.RadioButton
    Friend WithEvents ModernUnits_Label As System.Windows.Forms.Label
    Friend WithEvents ModernFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents ModernLocation_Label As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields are never assigned in this part of the class. Strings start as Nothing and
    ''' numbers start as 0, apart from the top-hour correction.
    ''' </summary>
    Private DailyMean_HistoricalInput As String
    Private DailyMean_ModernInput As String
    Private DailyMean_SunriseSunsetInput As String
    Private DailyMean_Output As String
    Private DailyMean_HistRowStart As Integer
    Private DailyMean_HistColumn1 As Integer
    Private DailyMean_HistColumn2 As Integer
    Private DailyMean_HistColumn3 As Integer
    Private DailyMean_ModRowStart As Integer
    ''' <summary>
    ''' Because this starts at 20 rather than the Integer default of 0, any method that reads it
    ''' before another assignment gets 20.
    ''' </summary>
    Private DailyMean_TopHourCorrection As Integer = 20
    Private DailyMean_SolarTime As Double
    Private DailyMean_MinMax As Integer
    Private DailyMean_HourlyTwo As Integer
    Private DailyMean_HistoricalDegF As Integer
    Private DailyMean_HistoricalDegC As Integer
    Private DailyMean_ModernDegF As Integer
    Private DailyMean_ModernDegC As Integer
    Private DailyMean_SunriseSunsetDataStart As Integer
    Private DailyMean_OutputDegF As Integer
    Private DailyMean_OutputDegC As Integer
    Private DailyMean_Time1 As Integer
    Private DailyMean_Time2 As Integer
    Private DailyMean_Time3 As Integer
    Private DailyMean_Time2Enabled As Integer
    Private DailyMean_Header As String
    Private DailyMean_Exception As Integer

    ' Initiation of the form.
    Public Sub New()

        ' Set up all the controls in the form.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when cleanup comes from an explicit Dispose call and False when it
        ' comes from the finalizer. Managed components are released only in the first case,
        ' because during finalization they may already have been collected.
        If disposing Then
            ' components stays Nothing when the designer adds no non-visual components, so this
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the form's own handle and
        ' child controls are released either way.
        MyBase.Dispose(disposing)
    End Sub

End Class
