<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TempUnits
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TempUnits))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.Status_Label = New System.Windows.Forms.Label()
        Me.Percent100 = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Percent0 = New System.Windows.Forms.Label()
        Me.Run = New System.Windows.Forms.Button()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.OutputUnitsPanel = New System.Windows.Forms.Panel()
        Me.OutputDegC = New System.Windows.Forms.RadioButton()
        Me.OutputDegF = New System.Windows.Forms.RadioButton()
        Me.OutputUnits_Label = New System.Windows.Forms.Label()
        Me.HeaderInfo = New System.Windows.Forms.TextBox()
        Me.HeaderInfo_Label = New System.Windows.Forms.Label()
        Me.OutputFileLocation = New System.Windows.Forms.TextBox()
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label()
        Me.FileOutput_Button = New System.Windows.Forms.Button()
        Me.TempInputGroup = New System.Windows.Forms.GroupBox()
        Me.ErrorColumn = New System.Windows.Forms.TextBox()
        Me.ErrorColumn_Label = New System.Windows.Forms.Label()
        Me.ErrorBars = New System.Windows.Forms.CheckBox()
        Me.DataColumn = New System.Windows.Forms.TextBox()
        Me.DataColumn_Label = New System.Windows.Forms.Label()
        Me.InputUnitsPanel = New System.Windows.Forms.Panel()
        Me.InputDegC = New System.Windows.Forms.RadioButton()
        Me.InputDegF = New System.Windows.Forms.RadioButton()
        Me.InputUnits_Label = New System.Windows.Forms.Label()
        Me.DataRowStart = New System.Windows.Forms.TextBox()
        Me.HeaderRows_Label = New System.Windows.Forms.Label()
        Me.FileSelect_Button = New System.Windows.Forms.Button()
        Me.FileLocation_Label = New System.Windows.Forms.Label()
        Me.InputFileLocation = New System.Windows.Forms.TextBox()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider()
        Me.OutputGroup.SuspendLayout()
        Me.OutputUnitsPanel.SuspendLayout()
        Me.TempInputGroup.SuspendLayout()
        Me.InputUnitsPanel.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundRun
        '
        Me.BackgroundRun.WorkerReportsProgress = True
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(11, 395)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 48
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(622, 364)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 39
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(43, 364)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(576, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 38
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(8, 364)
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
        Me.Run.Location = New System.Drawing.Point(263, 320)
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
        Me.OutputGroup.Location = New System.Drawing.Point(12, 181)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(649, 127)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'OutputUnitsPanel
        '
        Me.OutputUnitsPanel.Controls.Add(Me.OutputDegC)
        Me.OutputUnitsPanel.Controls.Add(Me.OutputDegF)
        Me.OutputUnitsPanel.Location = New System.Drawing.Point(180, 51)
        Me.OutputUnitsPanel.Name = "OutputUnitsPanel"
        Me.OutputUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.OutputUnitsPanel.TabIndex = 2
        Me.OutputUnitsPanel.TabStop = True
        '
        'OutputDegC
        '
        Me.OutputDegC.Checked = True
        Me.OutputDegC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputDegC.Location = New System.Drawing.Point(8, 8)
        Me.OutputDegC.Name = "OutputDegC"
        Me.OutputDegC.Size = New System.Drawing.Size(64, 24)
        Me.OutputDegC.TabIndex = 3
        Me.OutputDegC.TabStop = True
        '
        'OutputDegF
        '
        Me.OutputDegF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputDegF.Location = New System.Drawing.Point(80, 8)
        Me.OutputDegF.Name = "OutputDegF"
        Me.OutputDegF.Size = New System.Drawing.Size(64, 24)
        Me.OutputDegF.TabIndex = 4
        '
        'OutputUnits_Label
        '
        Me.OutputUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputUnits_Label.Location = New System.Drawing.Point(8, 59)
        Me.OutputUnits_Label.Name = "OutputUnits_Label"
        Me.OutputUnits_Label.Size = New System.Drawing.Size(162, 24)
        Me.OutputUnits_Label.TabIndex = 33
        Me.OutputUnits_Label.Text = "Temperature Units:"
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
        'TempInputGroup
        '
        Me.TempInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.TempInputGroup.Controls.Add(Me.ErrorColumn)
        Me.TempInputGroup.Controls.Add(Me.ErrorColumn_Label)
        Me.TempInputGroup.Controls.Add(Me.ErrorBars)
        Me.TempInputGroup.Controls.Add(Me.DataColumn)
        Me.TempInputGroup.Controls.Add(Me.DataColumn_Label)
        Me.TempInputGroup.Controls.Add(Me.InputUnitsPanel)
        Me.TempInputGroup.Controls.Add(Me.InputUnits_Label)
        Me.TempInputGroup.Controls.Add(Me.DataRowStart)
        Me.TempInputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.TempInputGroup.Controls.Add(Me.FileSelect_Button)
        Me.TempInputGroup.Controls.Add(Me.FileLocation_Label)
        Me.TempInputGroup.Controls.Add(Me.InputFileLocation)
        Me.TempInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.TempInputGroup.Name = "TempInputGroup"
        Me.TempInputGroup.Size = New System.Drawing.Size(649, 163)
        Me.TempInputGroup.TabIndex = 1
        Me.TempInputGroup.TabStop = False
        Me.TempInputGroup.Text = "Temperature Input"
        '
        'ErrorColumn
        '
        Me.ErrorColumn.Enabled = False
        Me.ErrorColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.Location = New System.Drawing.Point(586, 86)
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Size = New System.Drawing.Size(56, 22)
        Me.ErrorColumn.TabIndex = 6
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
        Me.ErrorBars.TabIndex = 5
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
        Me.DataColumn_Label.Size = New System.Drawing.Size(162, 24)
        Me.DataColumn_Label.TabIndex = 48
        Me.DataColumn_Label.Text = "Data Column Number:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputUnitsPanel
        '
        Me.InputUnitsPanel.Controls.Add(Me.InputDegC)
        Me.InputUnitsPanel.Controls.Add(Me.InputDegF)
        Me.InputUnitsPanel.Location = New System.Drawing.Point(180, 119)
        Me.InputUnitsPanel.Name = "InputUnitsPanel"
        Me.InputUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.InputUnitsPanel.TabIndex = 3
        Me.InputUnitsPanel.TabStop = True
        '
        'InputDegC
        '
        Me.InputDegC.Checked = True
        Me.InputDegC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDegC.Location = New System.Drawing.Point(7, 8)
        Me.InputDegC.Name = "InputDegC"
        Me.InputDegC.Size = New System.Drawing.Size(64, 24)
        Me.InputDegC.TabIndex = 4
        Me.InputDegC.TabStop = True
        '
        'InputDegF
        '
        Me.InputDegF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDegF.Location = New System.Drawing.Point(80, 8)
        Me.InputDegF.Name = "InputDegF"
        Me.InputDegF.Size = New System.Drawing.Size(64, 24)
        Me.InputDegF.TabIndex = 5
        '
        'InputUnits_Label
        '
        Me.InputUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputUnits_Label.Location = New System.Drawing.Point(8, 126)
        Me.InputUnits_Label.Name = "InputUnits_Label"
        Me.InputUnits_Label.Size = New System.Drawing.Size(162, 24)
        Me.InputUnits_Label.TabIndex = 44
        Me.InputUnits_Label.Text = "Temperature Units:"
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
        Me.HeaderRows_Label.Size = New System.Drawing.Size(162, 24)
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
        Me.FileLocation_Label.Size = New System.Drawing.Size(120, 24)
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
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'TempUnits
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(674, 418)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.TempInputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "tempunits.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TempUnits"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convert Temperature Units"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.OutputUnitsPanel.ResumeLayout(False)
        Me.TempInputGroup.ResumeLayout(False)
        Me.TempInputGroup.PerformLayout()
        Me.InputUnitsPanel.ResumeLayout(False)
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Percent0 As System.Windows.Forms.Label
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
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents TempInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InputUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents InputDegC As System.Windows.Forms.RadioButton
    Friend WithEvents InputDegF As System.Windows.Forms.RadioButton
    Friend WithEvents InputUnits_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorColumn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorColumn_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorBars As System.Windows.Forms.CheckBox
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
