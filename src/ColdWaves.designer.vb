<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColdWaves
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColdWaves))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.AnalysisGroup = New System.Windows.Forms.GroupBox
        Me.ComputationType = New System.Windows.Forms.Panel
        Me.Month = New System.Windows.Forms.ComboBox
        Me.EndMonth = New System.Windows.Forms.ComboBox
        Me.StartMonth = New System.Windows.Forms.ComboBox
        Me.ComputeMonth = New System.Windows.Forms.RadioButton
        Me.ComputeRange = New System.Windows.Forms.RadioButton
        Me.TempChangeEntry = New System.Windows.Forms.TextBox
        Me.TempChangeEntry_Label = New System.Windows.Forms.Label
        Me.Percentile = New System.Windows.Forms.RadioButton
        Me.SpecificValue = New System.Windows.Forms.RadioButton
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.ErrorColumn = New System.Windows.Forms.TextBox
        Me.ErrorColumn_Label = New System.Windows.Forms.Label
        Me.ErrorBars = New System.Windows.Forms.CheckBox
        Me.TempColumnEntry = New System.Windows.Forms.TextBox
        Me.DataColumn_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.AnalysisGroup.SuspendLayout()
        Me.ComputationType.SuspendLayout()
        Me.InputGroup.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(7, 534)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 49
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(3, 503)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 43
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(642, 504)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 42
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(38, 504)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(598, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 41
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(274, 458)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 345)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(666, 98)
        Me.OutputGroup.TabIndex = 3
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(138, 63)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(369, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 62)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(127, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(138, 28)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(369, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(81, 24)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(513, 27)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'AnalysisGroup
        '
        Me.AnalysisGroup.BackColor = System.Drawing.Color.Transparent
        Me.AnalysisGroup.Controls.Add(Me.ComputationType)
        Me.AnalysisGroup.Controls.Add(Me.TempChangeEntry)
        Me.AnalysisGroup.Controls.Add(Me.TempChangeEntry_Label)
        Me.AnalysisGroup.Controls.Add(Me.Percentile)
        Me.AnalysisGroup.Controls.Add(Me.SpecificValue)
        Me.AnalysisGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisGroup.Location = New System.Drawing.Point(12, 142)
        Me.AnalysisGroup.Name = "AnalysisGroup"
        Me.AnalysisGroup.Size = New System.Drawing.Size(666, 197)
        Me.AnalysisGroup.TabIndex = 2
        Me.AnalysisGroup.TabStop = False
        Me.AnalysisGroup.Text = "Analysis Type"
        '
        'ComputationType
        '
        Me.ComputationType.Controls.Add(Me.Month)
        Me.ComputationType.Controls.Add(Me.EndMonth)
        Me.ComputationType.Controls.Add(Me.StartMonth)
        Me.ComputationType.Controls.Add(Me.ComputeMonth)
        Me.ComputationType.Controls.Add(Me.ComputeRange)
        Me.ComputationType.Location = New System.Drawing.Point(11, 53)
        Me.ComputationType.Name = "ComputationType"
        Me.ComputationType.Size = New System.Drawing.Size(381, 133)
        Me.ComputationType.TabIndex = 52
        '
        'Month
        '
        Me.Month.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Month.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Month.Items.AddRange(New Object() {"Select Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.Month.Location = New System.Drawing.Point(63, 36)
        Me.Month.Name = "Month"
        Me.Month.Size = New System.Drawing.Size(136, 24)
        Me.Month.TabIndex = 5
        '
        'EndMonth
        '
        Me.EndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndMonth.Enabled = False
        Me.EndMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth.Items.AddRange(New Object() {"End Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.EndMonth.Location = New System.Drawing.Point(228, 96)
        Me.EndMonth.Name = "EndMonth"
        Me.EndMonth.Size = New System.Drawing.Size(136, 24)
        Me.EndMonth.TabIndex = 8
        '
        'StartMonth
        '
        Me.StartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartMonth.Enabled = False
        Me.StartMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth.Items.AddRange(New Object() {"Start Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.StartMonth.Location = New System.Drawing.Point(63, 96)
        Me.StartMonth.Name = "StartMonth"
        Me.StartMonth.Size = New System.Drawing.Size(136, 24)
        Me.StartMonth.TabIndex = 7
        '
        'ComputeMonth
        '
        Me.ComputeMonth.Checked = True
        Me.ComputeMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeMonth.Location = New System.Drawing.Point(13, 6)
        Me.ComputeMonth.Name = "ComputeMonth"
        Me.ComputeMonth.Size = New System.Drawing.Size(268, 24)
        Me.ComputeMonth.TabIndex = 4
        Me.ComputeMonth.TabStop = True
        Me.ComputeMonth.Text = "Count Cold Waves By Month:"
        '
        'ComputeRange
        '
        Me.ComputeRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeRange.Location = New System.Drawing.Point(13, 66)
        Me.ComputeRange.Name = "ComputeRange"
        Me.ComputeRange.Size = New System.Drawing.Size(268, 24)
        Me.ComputeRange.TabIndex = 6
        Me.ComputeRange.Text = "Count Cold Waves By Range:"
        '
        'TempChangeEntry
        '
        Me.TempChangeEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempChangeEntry.Location = New System.Drawing.Point(148, 24)
        Me.TempChangeEntry.Name = "TempChangeEntry"
        Me.TempChangeEntry.Size = New System.Drawing.Size(56, 22)
        Me.TempChangeEntry.TabIndex = 1
        '
        'TempChangeEntry_Label
        '
        Me.TempChangeEntry_Label.AutoSize = True
        Me.TempChangeEntry_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempChangeEntry_Label.Location = New System.Drawing.Point(8, 27)
        Me.TempChangeEntry_Label.Name = "TempChangeEntry_Label"
        Me.TempChangeEntry_Label.Size = New System.Drawing.Size(131, 16)
        Me.TempChangeEntry_Label.TabIndex = 2
        Me.TempChangeEntry_Label.Text = "Temperature Change:"
        '
        'Percentile
        '
        Me.Percentile.AutoSize = True
        Me.Percentile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percentile.Location = New System.Drawing.Point(343, 27)
        Me.Percentile.Name = "Percentile"
        Me.Percentile.Size = New System.Drawing.Size(84, 20)
        Me.Percentile.TabIndex = 3
        Me.Percentile.Text = "Percentile"
        Me.Percentile.UseVisualStyleBackColor = True
        '
        'SpecificValue
        '
        Me.SpecificValue.AutoSize = True
        Me.SpecificValue.Checked = True
        Me.SpecificValue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpecificValue.Location = New System.Drawing.Point(218, 27)
        Me.SpecificValue.Name = "SpecificValue"
        Me.SpecificValue.Size = New System.Drawing.Size(108, 20)
        Me.SpecificValue.TabIndex = 2
        Me.SpecificValue.TabStop = True
        Me.SpecificValue.Text = "Specific Value"
        Me.SpecificValue.UseVisualStyleBackColor = True
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.ErrorColumn)
        Me.InputGroup.Controls.Add(Me.ErrorColumn_Label)
        Me.InputGroup.Controls.Add(Me.ErrorBars)
        Me.InputGroup.Controls.Add(Me.TempColumnEntry)
        Me.InputGroup.Controls.Add(Me.DataColumn_Label)
        Me.InputGroup.Controls.Add(Me.DataRowStart)
        Me.InputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.InputGroup.Controls.Add(Me.FileSelect_Button)
        Me.InputGroup.Controls.Add(Me.FileLocation_Label)
        Me.InputGroup.Controls.Add(Me.InputFileLocation)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(666, 124)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'ErrorColumn
        '
        Me.ErrorColumn.Enabled = False
        Me.ErrorColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.Location = New System.Drawing.Point(513, 92)
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Size = New System.Drawing.Size(56, 22)
        Me.ErrorColumn.TabIndex = 5
        '
        'ErrorColumn_Label
        '
        Me.ErrorColumn_Label.Enabled = False
        Me.ErrorColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn_Label.Location = New System.Drawing.Point(334, 90)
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
        Me.ErrorBars.Location = New System.Drawing.Point(317, 65)
        Me.ErrorBars.Name = "ErrorBars"
        Me.ErrorBars.Size = New System.Drawing.Size(118, 20)
        Me.ErrorBars.TabIndex = 4
        Me.ErrorBars.Text = "Input Error Bars"
        Me.ErrorBars.UseVisualStyleBackColor = True
        '
        'TempColumnEntry
        '
        Me.TempColumnEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempColumnEntry.Location = New System.Drawing.Point(201, 93)
        Me.TempColumnEntry.Name = "TempColumnEntry"
        Me.TempColumnEntry.Size = New System.Drawing.Size(56, 22)
        Me.TempColumnEntry.TabIndex = 3
        '
        'DataColumn_Label
        '
        Me.DataColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn_Label.Location = New System.Drawing.Point(8, 92)
        Me.DataColumn_Label.Name = "DataColumn_Label"
        Me.DataColumn_Label.Size = New System.Drawing.Size(180, 24)
        Me.DataColumn_Label.TabIndex = 40
        Me.DataColumn_Label.Text = "Data Column Number:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(201, 60)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 59)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(180, 24)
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
        Me.FileSelect_Button.Location = New System.Drawing.Point(513, 26)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(8, 26)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileLocation_Label.TabIndex = 3
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(138, 27)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(369, 22)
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
        'ColdWaves
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(693, 558)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.AnalysisGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "coldwaves.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColdWaves"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cold Wave Analysis"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.AnalysisGroup.ResumeLayout(False)
        Me.AnalysisGroup.PerformLayout()
        Me.ComputationType.ResumeLayout(False)
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents AnalysisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TempChangeEntry As System.Windows.Forms.TextBox
    Friend WithEvents TempChangeEntry_Label As System.Windows.Forms.Label
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TempColumnEntry As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents ComputationType As System.Windows.Forms.Panel
    Friend WithEvents Month As System.Windows.Forms.ComboBox
    Friend WithEvents EndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents StartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents ComputeMonth As System.Windows.Forms.RadioButton
    Friend WithEvents ComputeRange As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorColumn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorColumn_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorBars As System.Windows.Forms.CheckBox
    Friend WithEvents Percentile As System.Windows.Forms.RadioButton
    Friend WithEvents SpecificValue As System.Windows.Forms.RadioButton
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
