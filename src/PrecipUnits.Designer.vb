<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrecipUnits
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrecipUnits))
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Percent0 = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.OutputUnitsPanel = New System.Windows.Forms.Panel
        Me.Outputmm = New System.Windows.Forms.RadioButton
        Me.Outputinches = New System.Windows.Forms.RadioButton
        Me.Outputcm = New System.Windows.Forms.RadioButton
        Me.OutputUnits_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.PrecipInputGroup = New System.Windows.Forms.GroupBox
        Me.InputFormat1 = New System.Windows.Forms.RadioButton
        Me.InputFormat2 = New System.Windows.Forms.RadioButton
        Me.InputFormat_Label = New System.Windows.Forms.Label
        Me.ErrorColumn = New System.Windows.Forms.TextBox
        Me.ErrorColumn_Label = New System.Windows.Forms.Label
        Me.ErrorBars = New System.Windows.Forms.CheckBox
        Me.DataColumn = New System.Windows.Forms.TextBox
        Me.DataColumn_Label = New System.Windows.Forms.Label
        Me.InputUnitsPanel = New System.Windows.Forms.Panel
        Me.Inputmm = New System.Windows.Forms.RadioButton
        Me.Inputinches = New System.Windows.Forms.RadioButton
        Me.Inputcm = New System.Windows.Forms.RadioButton
        Me.InputUnits_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.OutputUnitsPanel.SuspendLayout()
        Me.PrecipInputGroup.SuspendLayout()
        Me.InputUnitsPanel.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(11, 428)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 48
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(622, 397)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 39
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(43, 397)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(576, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 38
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(8, 397)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 37
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(263, 353)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 3
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.OutputUnitsPanel)
        Me.OutputGroup.Controls.Add(Me.OutputUnits_Label)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 213)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(649, 127)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'OutputUnitsPanel
        '
        Me.OutputUnitsPanel.Controls.Add(Me.Outputmm)
        Me.OutputUnitsPanel.Controls.Add(Me.Outputinches)
        Me.OutputUnitsPanel.Controls.Add(Me.Outputcm)
        Me.OutputUnitsPanel.Location = New System.Drawing.Point(174, 51)
        Me.OutputUnitsPanel.Name = "OutputUnitsPanel"
        Me.OutputUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.OutputUnitsPanel.TabIndex = 2
        Me.OutputUnitsPanel.TabStop = True
        '
        'Outputmm
        '
        Me.Outputmm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Outputmm.Location = New System.Drawing.Point(152, 8)
        Me.Outputmm.Name = "Outputmm"
        Me.Outputmm.Size = New System.Drawing.Size(64, 24)
        Me.Outputmm.TabIndex = 5
        Me.Outputmm.Text = "mm"
        '
        'Outputinches
        '
        Me.Outputinches.Checked = True
        Me.Outputinches.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Outputinches.Location = New System.Drawing.Point(8, 8)
        Me.Outputinches.Name = "Outputinches"
        Me.Outputinches.Size = New System.Drawing.Size(64, 24)
        Me.Outputinches.TabIndex = 3
        Me.Outputinches.TabStop = True
        Me.Outputinches.Text = "inches"
        '
        'Outputcm
        '
        Me.Outputcm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Outputcm.Location = New System.Drawing.Point(80, 8)
        Me.Outputcm.Name = "Outputcm"
        Me.Outputcm.Size = New System.Drawing.Size(64, 24)
        Me.Outputcm.TabIndex = 4
        Me.Outputcm.Text = "cm"
        '
        'OutputUnits_Label
        '
        Me.OutputUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputUnits_Label.Location = New System.Drawing.Point(8, 59)
        Me.OutputUnits_Label.Name = "OutputUnits_Label"
        Me.OutputUnits_Label.Size = New System.Drawing.Size(162, 24)
        Me.OutputUnits_Label.TabIndex = 33
        Me.OutputUnits_Label.Text = "Precipitation Units:"
        Me.OutputUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(180, 91)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(308, 22)
        Me.HeaderInfo.TabIndex = 5
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 91)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(162, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(180, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(308, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 13
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(498, 25)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'PrecipInputGroup
        '
        Me.PrecipInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PrecipInputGroup.Controls.Add(Me.InputFormat1)
        Me.PrecipInputGroup.Controls.Add(Me.InputFormat2)
        Me.PrecipInputGroup.Controls.Add(Me.InputFormat_Label)
        Me.PrecipInputGroup.Controls.Add(Me.ErrorColumn)
        Me.PrecipInputGroup.Controls.Add(Me.ErrorColumn_Label)
        Me.PrecipInputGroup.Controls.Add(Me.ErrorBars)
        Me.PrecipInputGroup.Controls.Add(Me.DataColumn)
        Me.PrecipInputGroup.Controls.Add(Me.DataColumn_Label)
        Me.PrecipInputGroup.Controls.Add(Me.InputUnitsPanel)
        Me.PrecipInputGroup.Controls.Add(Me.InputUnits_Label)
        Me.PrecipInputGroup.Controls.Add(Me.DataRowStart)
        Me.PrecipInputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.PrecipInputGroup.Controls.Add(Me.FileSelect_Button)
        Me.PrecipInputGroup.Controls.Add(Me.FileLocation_Label)
        Me.PrecipInputGroup.Controls.Add(Me.InputFileLocation)
        Me.PrecipInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.PrecipInputGroup.Name = "PrecipInputGroup"
        Me.PrecipInputGroup.Size = New System.Drawing.Size(649, 195)
        Me.PrecipInputGroup.TabIndex = 1
        Me.PrecipInputGroup.TabStop = False
        Me.PrecipInputGroup.Text = "Precipitation Input"
        '
        'InputFormat1
        '
        Me.InputFormat1.Checked = True
        Me.InputFormat1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat1.Location = New System.Drawing.Point(180, 125)
        Me.InputFormat1.Name = "InputFormat1"
        Me.InputFormat1.Size = New System.Drawing.Size(143, 24)
        Me.InputFormat1.TabIndex = 4
        Me.InputFormat1.TabStop = True
        Me.InputFormat1.Text = "Year/Month/Data"
        '
        'InputFormat2
        '
        Me.InputFormat2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat2.Location = New System.Drawing.Point(329, 125)
        Me.InputFormat2.Name = "InputFormat2"
        Me.InputFormat2.Size = New System.Drawing.Size(179, 24)
        Me.InputFormat2.TabIndex = 59
        Me.InputFormat2.Text = "Year/Data"
        '
        'InputFormat_Label
        '
        Me.InputFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFormat_Label.Location = New System.Drawing.Point(8, 125)
        Me.InputFormat_Label.Name = "InputFormat_Label"
        Me.InputFormat_Label.Size = New System.Drawing.Size(146, 24)
        Me.InputFormat_Label.TabIndex = 60
        Me.InputFormat_Label.Text = "Input Data Format:"
        Me.InputFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorColumn
        '
        Me.ErrorColumn.Enabled = False
        Me.ErrorColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.Location = New System.Drawing.Point(586, 86)
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Size = New System.Drawing.Size(56, 22)
        Me.ErrorColumn.TabIndex = 7
        '
        'ErrorColumn_Label
        '
        Me.ErrorColumn_Label.Enabled = False
        Me.ErrorColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn_Label.Location = New System.Drawing.Point(403, 85)
        Me.ErrorColumn_Label.Name = "ErrorColumn_Label"
        Me.ErrorColumn_Label.Size = New System.Drawing.Size(153, 24)
        Me.ErrorColumn_Label.TabIndex = 55
        Me.ErrorColumn_Label.Text = "Error Column Number:"
        Me.ErrorColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorBars
        '
        Me.ErrorBars.AutoSize = True
        Me.ErrorBars.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorBars.Location = New System.Drawing.Point(386, 60)
        Me.ErrorBars.Name = "ErrorBars"
        Me.ErrorBars.Size = New System.Drawing.Size(118, 20)
        Me.ErrorBars.TabIndex = 6
        Me.ErrorBars.Text = "Input Error Bars"
        Me.ErrorBars.UseVisualStyleBackColor = True
        '
        'DataColumn
        '
        Me.DataColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn.Location = New System.Drawing.Point(178, 92)
        Me.DataColumn.Name = "DataColumn"
        Me.DataColumn.Size = New System.Drawing.Size(56, 22)
        Me.DataColumn.TabIndex = 3
        '
        'DataColumn_Label
        '
        Me.DataColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn_Label.Location = New System.Drawing.Point(8, 91)
        Me.DataColumn_Label.Name = "DataColumn_Label"
        Me.DataColumn_Label.Size = New System.Drawing.Size(146, 24)
        Me.DataColumn_Label.TabIndex = 48
        Me.DataColumn_Label.Text = "Data Column Number:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputUnitsPanel
        '
        Me.InputUnitsPanel.Controls.Add(Me.Inputmm)
        Me.InputUnitsPanel.Controls.Add(Me.Inputinches)
        Me.InputUnitsPanel.Controls.Add(Me.Inputcm)
        Me.InputUnitsPanel.Location = New System.Drawing.Point(173, 152)
        Me.InputUnitsPanel.Name = "InputUnitsPanel"
        Me.InputUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.InputUnitsPanel.TabIndex = 3
        Me.InputUnitsPanel.TabStop = True
        '
        'Inputmm
        '
        Me.Inputmm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inputmm.Location = New System.Drawing.Point(152, 8)
        Me.Inputmm.Name = "Inputmm"
        Me.Inputmm.Size = New System.Drawing.Size(64, 24)
        Me.Inputmm.TabIndex = 6
        Me.Inputmm.Text = "mm"
        '
        'Inputinches
        '
        Me.Inputinches.Checked = True
        Me.Inputinches.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inputinches.Location = New System.Drawing.Point(7, 8)
        Me.Inputinches.Name = "Inputinches"
        Me.Inputinches.Size = New System.Drawing.Size(64, 24)
        Me.Inputinches.TabIndex = 5
        Me.Inputinches.TabStop = True
        Me.Inputinches.Text = "inches"
        '
        'Inputcm
        '
        Me.Inputcm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inputcm.Location = New System.Drawing.Point(80, 8)
        Me.Inputcm.Name = "Inputcm"
        Me.Inputcm.Size = New System.Drawing.Size(64, 24)
        Me.Inputcm.TabIndex = 5
        Me.Inputcm.Text = "cm"
        '
        'InputUnits_Label
        '
        Me.InputUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputUnits_Label.Location = New System.Drawing.Point(8, 160)
        Me.InputUnits_Label.Name = "InputUnits_Label"
        Me.InputUnits_Label.Size = New System.Drawing.Size(146, 24)
        Me.InputUnits_Label.TabIndex = 44
        Me.InputUnits_Label.Text = "Precipitation Units:"
        Me.InputUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(178, 57)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 56)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(146, 24)
        Me.HeaderRows_Label.TabIndex = 36
        Me.HeaderRows_Label.Text = "Start Row:"
        Me.HeaderRows_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileSelect_Button
        '
        Me.FileSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSelect_Button.Location = New System.Drawing.Point(498, 18)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(8, 18)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(146, 24)
        Me.FileLocation_Label.TabIndex = 3
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(178, 19)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(310, 22)
        Me.InputFileLocation.TabIndex = 4
        Me.InputFileLocation.TabStop = False
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'PrecipUnits
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(676, 450)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.PrecipInputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "precipunits.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrecipUnits"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convert Precipitation Units"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.OutputUnitsPanel.ResumeLayout(False)
        Me.PrecipInputGroup.ResumeLayout(False)
        Me.PrecipInputGroup.PerformLayout()
        Me.InputUnitsPanel.ResumeLayout(False)
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents Outputinches As System.Windows.Forms.RadioButton
    Friend WithEvents Outputcm As System.Windows.Forms.RadioButton
    Friend WithEvents OutputUnits_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents PrecipInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorColumn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorColumn_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorBars As System.Windows.Forms.CheckBox
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents InputUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents Inputinches As System.Windows.Forms.RadioButton
    Friend WithEvents Inputcm As System.Windows.Forms.RadioButton
    Friend WithEvents InputUnits_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Outputmm As System.Windows.Forms.RadioButton
    Friend WithEvents Inputmm As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents InputFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents InputFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents InputFormat_Label As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
