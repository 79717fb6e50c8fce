' Defines a Windows Forms window with controls for choosing an input file, its first data row and
' columns, a temperature statistic and base temperature, a month range or single months, and an
' output file with header text, plus a progress bar and status label. Next to the controls it
' keeps private string and integer fields named for those same settings. The constructor builds
' the controls through InitializeComponent, and Dispose releases the component container before
' the base form cleans up.
Partial Public Class TempAnalysis
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents, so handlers written with Handles clauses attach when a
    ''' control is assigned to the field. Each field is Nothing until then.
    ''' </summary>
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents TempOutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents AnalysisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BaseTemp_Label As System.Windows.Forms.Label
    Friend WithEvents BaseTemp As System.Windows.Forms.TextBox
    Friend WithEvents HDDCDDButton As System.Windows.Forms.RadioButton
    Friend WithEvents MeanButton As System.Windows.Forms.RadioButton
    Friend WithEvents MinButton As System.Windows.Forms.RadioButton
    Friend WithEvents MaxButton As System.Windows.Forms.RadioButton
    Friend WithEvents TempInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorColumn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorColumn_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorBars As System.Windows.Forms.CheckBox
    Friend WithEvents ComputationType As System.Windows.Forms.Panel
    Friend WithEvents EndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents StartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents CheckDec As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNov As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOct As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSep As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAug As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJul As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJun As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMay As System.Windows.Forms.CheckBox

    Dim TempAnalysis_Input As String
    Dim TempAnalysis_Output As String
    Dim TempAnalysis_RowStart As Int32
    Dim TempAnalysis_DataColumn As Int32
    Dim TempAnalysis_ErrorBars As Int32
    Dim TempAnalysis_ErrorColumn As Int32
    Dim TempAnalysis_MeanButton As Int32
    Dim TempAnalysis_MinButton As Int32
    Dim TempAnalysis_MaxButton As Int32
    Dim TempAnalysis_StdDevButton As Int32
    Dim TempAnalysis_HDDCDDButton As Int32
    Dim TempAnalysis_DegDayBaseTemp As Int32

    Dim TempAnalysis_ComputeJulian As Int32
    Dim TempAnalysis_ComputeMonth As Int32
    Dim TempAnalysis_ComputeRange As Int32
    Dim TempAnalysis_IncludeLeapDays As Int32
    ''' <summary>
    ''' A bound of 11 gives twelve elements, indexed 0 through 11, so month number 12 maps to index
    ''' 11. Every element starts at 0.
    ''' </summary>
    Dim TempAnalysis_Month(11) As Int32
    Dim TempAnalysis_StartMonth As Int32
    Dim TempAnalysis_EndMonth As Int32

    Dim TempAnalysis_Header As String
    Dim TempAnalysis_Exception As Int32

    ''' <summary>
    ''' InitializeComponent has to run first, because until it does the control fields above are
    ''' Nothing and touching them would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. On the finalizer path, other managed
        ' objects may already be finalized, so the container is left alone.
        If disposing Then
            ' The container may never have been created, so it is checked for Nothing before it is
            ' disposed.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own handle and child controls are
        ' released after the container.
        MyBase.Dispose(disposing)
    End Sub

End Class
