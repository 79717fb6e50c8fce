<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtractGHCNMonthly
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtractGHCNMonthly))
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.OutputUnitsPanel = New System.Windows.Forms.Panel
        Me.Output3 = New System.Windows.Forms.RadioButton
        Me.Output1 = New System.Windows.Forms.RadioButton
        Me.Output2 = New System.Windows.Forms.RadioButton
        Me.OutputUnits_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.InputDataType = New System.Windows.Forms.Label
        Me.InputDataTypePanel = New System.Windows.Forms.Panel
        Me.TempInput = New System.Windows.Forms.RadioButton
        Me.PrecipInput = New System.Windows.Forms.RadioButton
        Me.StationNumber = New System.Windows.Forms.TextBox
        Me.StationNumber_Label = New System.Windows.Forms.Label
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
        Me.InputGroup.SuspendLayout()
        Me.InputDataTypePanel.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(6, 400)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 47
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(563, 370)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 39
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(3, 370)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 38
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(35, 370)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(528, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 37
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(232, 323)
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
        Me.OutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 183)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(584, 124)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'OutputUnitsPanel
        '
        Me.OutputUnitsPanel.Controls.Add(Me.Output3)
        Me.OutputUnitsPanel.Controls.Add(Me.Output1)
        Me.OutputUnitsPanel.Controls.Add(Me.Output2)
        Me.OutputUnitsPanel.Location = New System.Drawing.Point(154, 15)
        Me.OutputUnitsPanel.Name = "OutputUnitsPanel"
        Me.OutputUnitsPanel.Size = New System.Drawing.Size(240, 32)
        Me.OutputUnitsPanel.TabIndex = 44
        Me.OutputUnitsPanel.TabStop = True
        '
        'Output3
        '
        Me.Output3.Enabled = False
        Me.Output3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Output3.Location = New System.Drawing.Point(152, 8)
        Me.Output3.Name = "Output3"
        Me.Output3.Size = New System.Drawing.Size(64, 24)
        Me.Output3.TabIndex = 3
        '
        'Output1
        '
        Me.Output1.Checked = True
        Me.Output1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Output1.Location = New System.Drawing.Point(8, 8)
        Me.Output1.Name = "Output1"
        Me.Output1.Size = New System.Drawing.Size(64, 24)
        Me.Output1.TabIndex = 1
        Me.Output1.TabStop = True
        '
        'Output2
        '
        Me.Output2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Output2.Location = New System.Drawing.Point(80, 8)
        Me.Output2.Name = "Output2"
        Me.Output2.Size = New System.Drawing.Size(64, 24)
        Me.Output2.TabIndex = 2
        '
        'OutputUnits_Label
        '
        Me.OutputUnits_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputUnits_Label.Location = New System.Drawing.Point(8, 24)
        Me.OutputUnits_Label.Name = "OutputUnits_Label"
        Me.OutputUnits_Label.Size = New System.Drawing.Size(120, 24)
        Me.OutputUnits_Label.TabIndex = 43
        Me.OutputUnits_Label.Text = "Output Units:"
        Me.OutputUnits_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(432, 56)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 5
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 56)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 13
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(154, 57)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(272, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 89)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(143, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(154, 90)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(272, 22)
        Me.HeaderInfo.TabIndex = 6
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.InputDataType)
        Me.InputGroup.Controls.Add(Me.InputDataTypePanel)
        Me.InputGroup.Controls.Add(Me.StationNumber)
        Me.InputGroup.Controls.Add(Me.StationNumber_Label)
        Me.InputGroup.Controls.Add(Me.DataRowStart)
        Me.InputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.InputGroup.Controls.Add(Me.FileSelect_Button)
        Me.InputGroup.Controls.Add(Me.FileLocation_Label)
        Me.InputGroup.Controls.Add(Me.InputFileLocation)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(584, 165)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'InputDataType
        '
        Me.InputDataType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDataType.Location = New System.Drawing.Point(11, 126)
        Me.InputDataType.Name = "InputDataType"
        Me.InputDataType.Size = New System.Drawing.Size(117, 24)
        Me.InputDataType.TabIndex = 40
        Me.InputDataType.Text = "Data Type:"
        Me.InputDataType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputDataTypePanel
        '
        Me.InputDataTypePanel.Controls.Add(Me.TempInput)
        Me.InputDataTypePanel.Controls.Add(Me.PrecipInput)
        Me.InputDataTypePanel.Location = New System.Drawing.Point(154, 119)
        Me.InputDataTypePanel.Name = "InputDataTypePanel"
        Me.InputDataTypePanel.Size = New System.Drawing.Size(323, 32)
        Me.InputDataTypePanel.TabIndex = 39
        Me.InputDataTypePanel.TabStop = True
        '
        'TempInput
        '
        Me.TempInput.Checked = True
        Me.TempInput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempInput.Location = New System.Drawing.Point(7, 8)
        Me.TempInput.Name = "TempInput"
        Me.TempInput.Size = New System.Drawing.Size(107, 24)
        Me.TempInput.TabIndex = 4
        Me.TempInput.TabStop = True
        Me.TempInput.Text = "Temperature"
        '
        'PrecipInput
        '
        Me.PrecipInput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipInput.Location = New System.Drawing.Point(129, 8)
        Me.PrecipInput.Name = "PrecipInput"
        Me.PrecipInput.Size = New System.Drawing.Size(107, 24)
        Me.PrecipInput.TabIndex = 5
        Me.PrecipInput.Text = "Precipitation"
        '
        'StationNumber
        '
        Me.StationNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationNumber.Location = New System.Drawing.Point(154, 93)
        Me.StationNumber.Name = "StationNumber"
        Me.StationNumber.Size = New System.Drawing.Size(195, 22)
        Me.StationNumber.TabIndex = 3
        '
        'StationNumber_Label
        '
        Me.StationNumber_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StationNumber_Label.Location = New System.Drawing.Point(11, 92)
        Me.StationNumber_Label.Name = "StationNumber_Label"
        Me.StationNumber_Label.Size = New System.Drawing.Size(117, 24)
        Me.StationNumber_Label.TabIndex = 38
        Me.StationNumber_Label.Text = "Station Number:"
        Me.StationNumber_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(155, 60)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(11, 59)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(117, 24)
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
        Me.FileSelect_Button.Location = New System.Drawing.Point(432, 26)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(11, 26)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(117, 24)
        Me.FileLocation_Label.TabIndex = 3
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(154, 27)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(272, 22)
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
        'ExtractGHCNMonthly
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(610, 422)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "extractghcnmonthly.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExtractGHCNMonthly"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Extract GHCN Monthly Station Data"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.OutputUnitsPanel.ResumeLayout(False)
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.InputDataTypePanel.ResumeLayout(False)
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputUnits_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents StationNumber As System.Windows.Forms.TextBox
    Friend WithEvents StationNumber_Label As System.Windows.Forms.Label
    Friend WithEvents InputDataType As System.Windows.Forms.Label
    Friend WithEvents InputDataTypePanel As System.Windows.Forms.Panel
    Friend WithEvents TempInput As System.Windows.Forms.RadioButton
    Friend WithEvents PrecipInput As System.Windows.Forms.RadioButton
    Friend WithEvents OutputUnitsPanel As System.Windows.Forms.Panel
    Friend WithEvents Output3 As System.Windows.Forms.RadioButton
    Friend WithEvents Output1 As System.Windows.Forms.RadioButton
    Friend WithEvents Output2 As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
