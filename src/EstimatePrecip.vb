' Declares the controls and private state of a Windows Forms window. It has input, output and
' estimate sections with text boxes for file locations, row starts and year and month entries,
' radio-button choices, a progress bar, a run button, and BackgroundWorker, ErrorProvider and
' HelpProvider components. Private fields hold the typed values of those entries: paths, row
' starts, two sets of date bounds, a type code, an input format, a header and an exception code.
' The constructor builds the controls before anything else uses them, and Dispose releases the
' component container before the base form.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EstimatePrecip
   Inherits System.Windows.Forms.Form

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   ''' <summary>
   ''' Friend WithEvents lets other parts of this partial class handle these controls' events
   ''' through Handles clauses.
   ''' </summary>
   Friend WithEvents EstimateGroup As System.Windows.Forms.GroupBox
   Friend WithEvents Status_Label As System.Windows.Forms.Label
   Friend WithEvents Percent100 As System.Windows.Forms.Label
   Friend WithEvents Percent0 As System.Windows.Forms.Label
   Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
   Friend WithEvents Run As System.Windows.Forms.Button
   Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
   Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
   Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
   Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
   Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
   Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
   Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
   Friend WithEvents DataType_Label As System.Windows.Forms.Label
   Friend WithEvents Amounts As System.Windows.Forms.RadioButton
   Friend WithEvents ThresholdDataRowStart As System.Windows.Forms.TextBox
   Friend WithEvents ThresholdDataRowStart_Label As System.Windows.Forms.Label
   Friend WithEvents AllDataRowStart As System.Windows.Forms.TextBox
   Friend WithEvents AllDataRowStart_Label As System.Windows.Forms.Label
   Friend WithEvents AllFileLocation As System.Windows.Forms.TextBox
   Friend WithEvents AllLocation_Label As System.Windows.Forms.Label
   Friend WithEvents AllInputSelect_Button As System.Windows.Forms.Button
   Friend WithEvents Days As System.Windows.Forms.RadioButton
   Friend WithEvents ThresholdFileLocation As System.Windows.Forms.TextBox
   Friend WithEvents ThresholdLocation_Label As System.Windows.Forms.Label
   Friend WithEvents ThresholdInputSelect_Button As System.Windows.Forms.Button
   Friend WithEvents InputFormat1 As System.Windows.Forms.RadioButton
   Friend WithEvents InputFormat2 As System.Windows.Forms.RadioButton
   Friend WithEvents InputFormat_Label As System.Windows.Forms.Label
   Friend WithEvents AdjEndMonthEntry_Label As System.Windows.Forms.Label
   Friend WithEvents AdjEndYearEntry_Label As System.Windows.Forms.Label
   Friend WithEvents AdjStartMonthEntry_Label As System.Windows.Forms.Label
   Friend WithEvents AdjStartYearEntry_Label As System.Windows.Forms.Label
   Friend WithEvents AdjEndMonthEntry As System.Windows.Forms.TextBox
   Friend WithEvents AdjEndYearEntry As System.Windows.Forms.TextBox
   Friend WithEvents AdjStartMonthEntry As System.Windows.Forms.TextBox
   Friend WithEvents AdjStartYearEntry As System.Windows.Forms.TextBox
   Friend WithEvents AdjEndDate_Label As System.Windows.Forms.Label
   Friend WithEvents AdjStartDate_Label As System.Windows.Forms.Label
   Friend WithEvents DerEndMonthEntry_Label As System.Windows.Forms.Label
   Friend WithEvents DerEndYearEntry_Label As System.Windows.Forms.Label
   Friend WithEvents DerStartMonthEntry_Label As System.Windows.Forms.Label
   Friend WithEvents DerStartYearEntry_Label As System.Windows.Forms.Label
   Friend WithEvents DerEndMonthEntry As System.Windows.Forms.TextBox
   Friend WithEvents DerEndYearEntry As System.Windows.Forms.TextBox
   Friend WithEvents DerStartMonthEntry As System.Windows.Forms.TextBox
   Friend WithEvents DerStartYearEntry As System.Windows.Forms.TextBox
   Friend WithEvents DerEndDate_Label As System.Windows.Forms.Label
   Friend WithEvents DerStartDate_Label As System.Windows.Forms.Label
   ''' <summary>
   ''' DoWork runs on a thread-pool thread, so code there should report progress through
   ''' ReportProgress rather than set ProgressBar or the labels directly.
   ''' </summary>
   Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
   ''' <summary>
   ''' Shows an icon and message beside whichever control SetError is called on, for flagging bad
   ''' entries without a modal dialog.
   ''' </summary>
   Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
   Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider

#Region " Variables "

   'Input Variables
   Private EstimatePrecip_AllPrecipInput As String
   ''' <summary>
   ''' Until assigned, these String fields are Nothing, not empty text.
   ''' </summary>
   Private EstimatePrecip_ThresholdPrecipInput As String
   Private EstimatePrecip_Output As String
   Private EstimatePrecip_OutputStats As String

   'Define Startup Variables
   Private EstimatePrecip_AllPrecipRowStart As Integer

   'Define Threshold Variables
   Private EstimatePrecip_ThresholdPrecipRowStart As Integer

   'Dates
   Private EstimatePrecip_AdjStartYear As Integer
   ''' <summary>
   ''' Each Integer date field starts at 0 until a value is stored in it.
   ''' </summary>
   Private EstimatePrecip_AdjStartMonth As Integer
   Private EstimatePrecip_AdjEndYear As Integer
   Private EstimatePrecip_AdjEndMonth As Integer

   'Dates
   Private EstimatePrecip_DerStartYear As Integer
   ''' <summary>
   ''' These form a second start and end year/month pair, kept separate from the Adj pair above.
   ''' </summary>
   Private EstimatePrecip_DerStartMonth As Integer
   Private EstimatePrecip_DerEndYear As Integer
   Private EstimatePrecip_DerEndMonth As Integer


   'Define Precip Type
   Private EstimatePrecip_PrecipType As Integer
   ''' <summary>
   ''' Declared as Double, so it starts at 0.0 until a value is assigned.
   ''' </summary>
   Private EstimatePrecip_InputFormat As Double

   'Define Header
   Private EstimatePrecip_Header As String

   'Exception Handing
   Private EstimatePrecip_Exception As Integer

#End Region

   ''' <summary>
   ''' InitializeComponent must run first, because every WithEvents field stays Nothing until it
   ''' does.
   ''' </summary>
   <System.Diagnostics.DebuggerNonUserCode()> _
   Public Sub New()
      InitializeComponent()
   End Sub

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
         ' disposing is False on the finalizer path, where managed components must not be touched.
         ' components can also be Nothing, so both checks guard the call.
         If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
         End If
      Finally
         ' Placed in Finally so the base form still releases its handle and child controls even if
         ' components.Dispose throws.
         MyBase.Dispose(disposing)
      End Try
   End Sub

End Class
