<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThresholdAnalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThresholdAnalysis))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.AnalysisGroup = New System.Windows.Forms.GroupBox
        Me.ComputationType = New System.Windows.Forms.Panel
        Me.FirstLastOccurrence = New System.Windows.Forms.CheckBox
        Me.Month = New System.Windows.Forms.ComboBox
        Me.PersistentSpells_Label = New System.Windows.Forms.Label
        Me.EndMonth = New System.Windows.Forms.ComboBox
        Me.StartMonth = New System.Windows.Forms.ComboBox
        Me.PersistentSpells = New System.Windows.Forms.TextBox
        Me.ThresholdPersistence = New System.Windows.Forms.CheckBox
        Me.ComputeMonth = New System.Windows.Forms.RadioButton
        Me.ComputeRange = New System.Windows.Forms.RadioButton
        Me.CriticalValueTypePanel = New System.Windows.Forms.Panel
        Me.SpecificValue = New System.Windows.Forms.RadioButton
        Me.Percentile = New System.Windows.Forms.RadioButton
        Me.ThresholdAboveBelow = New System.Windows.Forms.ComboBox
        Me.ThresholdEntry = New System.Windows.Forms.TextBox
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.ErrorColumn = New System.Windows.Forms.TextBox
        Me.ErrorColumn_Label = New System.Windows.Forms.Label
        Me.ErrorBars = New System.Windows.Forms.CheckBox
        Me.MonthlyButton = New System.Windows.Forms.RadioButton
        Me.DailyButton = New System.Windows.Forms.RadioButton
        Me.DataFormat_Label = New System.Windows.Forms.Label
        Me.DataColumn = New System.Windows.Forms.TextBox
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
        Me.CriticalValueTypePanel.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(4, 578)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 47
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(234, 502)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(569, 547)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 38
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(1, 548)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 37
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(35, 548)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(534, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 36
        '
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 392)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(587, 95)
        Me.OutputGroup.TabIndex = 3
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(433, 23)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 33
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(163, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(260, 22)
        Me.OutputFileLocation.TabIndex = 32
        Me.OutputFileLocation.TabStop = False
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 59)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(139, 24)
        Me.HeaderInfo_Label.TabIndex = 25
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(164, 59)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(259, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'AnalysisGroup
        '
        Me.AnalysisGroup.BackColor = System.Drawing.Color.Transparent
        Me.AnalysisGroup.Controls.Add(Me.ComputationType)
        Me.AnalysisGroup.Controls.Add(Me.CriticalValueTypePanel)
        Me.AnalysisGroup.Controls.Add(Me.ThresholdAboveBelow)
        Me.AnalysisGroup.Controls.Add(Me.ThresholdEntry)
        Me.AnalysisGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisGroup.Location = New System.Drawing.Point(12, 162)
        Me.AnalysisGroup.Name = "AnalysisGroup"
        Me.AnalysisGroup.Size = New System.Drawing.Size(587, 224)
        Me.AnalysisGroup.TabIndex = 2
        Me.AnalysisGroup.TabStop = False
        Me.AnalysisGroup.Text = "Threshold Details"
        '
        'ComputationType
        '
        Me.ComputationType.Controls.Add(Me.FirstLastOccurrence)
        Me.ComputationType.Controls.Add(Me.Month)
        Me.ComputationType.Controls.Add(Me.PersistentSpells_Label)
        Me.ComputationType.Controls.Add(Me.EndMonth)
        Me.ComputationType.Controls.Add(Me.StartMonth)
        Me.ComputationType.Controls.Add(Me.PersistentSpells)
        Me.ComputationType.Controls.Add(Me.ThresholdPersistence)
        Me.ComputationType.Controls.Add(Me.ComputeMonth)
        Me.ComputationType.Controls.Add(Me.ComputeRange)
        Me.ComputationType.Location = New System.Drawing.Point(11, 54)
        Me.ComputationType.Name = "ComputationType"
        Me.ComputationType.Size = New System.Drawing.Size(566, 163)
        Me.ComputationType.TabIndex = 51
        '
        'FirstLastOccurrence
        '
        Me.FirstLastOccurrence.AutoSize = True
        Me.FirstLastOccurrence.Enabled = False
        Me.FirstLastOccurrence.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLastOccurrence.Location = New System.Drawing.Point(214, 69)
        Me.FirstLastOccurrence.Name = "FirstLastOccurrence"
        Me.FirstLastOccurrence.Size = New System.Drawing.Size(335, 20)
        Me.FirstLastOccurrence.TabIndex = 6
        Me.FirstLastOccurrence.Text = "Only Count Days Between First and Last Occurrence"
        Me.FirstLastOccurrence.UseVisualStyleBackColor = True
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
        'PersistentSpells_Label
        '
        Me.PersistentSpells_Label.AutoSize = True
        Me.PersistentSpells_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersistentSpells_Label.Location = New System.Drawing.Point(286, 137)
        Me.PersistentSpells_Label.Name = "PersistentSpells_Label"
        Me.PersistentSpells_Label.Size = New System.Drawing.Size(36, 16)
        Me.PersistentSpells_Label.TabIndex = 22
        Me.PersistentSpells_Label.Text = "days"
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
        'PersistentSpells
        '
        Me.PersistentSpells.Enabled = False
        Me.PersistentSpells.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersistentSpells.Location = New System.Drawing.Point(235, 133)
        Me.PersistentSpells.Name = "PersistentSpells"
        Me.PersistentSpells.Size = New System.Drawing.Size(48, 22)
        Me.PersistentSpells.TabIndex = 10
        Me.PersistentSpells.Text = "6"
        '
        'ThresholdPersistence
        '
        Me.ThresholdPersistence.AutoSize = True
        Me.ThresholdPersistence.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdPersistence.Location = New System.Drawing.Point(12, 135)
        Me.ThresholdPersistence.Name = "ThresholdPersistence"
        Me.ThresholdPersistence.Size = New System.Drawing.Size(224, 20)
        Me.ThresholdPersistence.TabIndex = 9
        Me.ThresholdPersistence.Text = "Include Persistent Daily Spells >="
        Me.ThresholdPersistence.UseVisualStyleBackColor = True
        '
        'ComputeMonth
        '
        Me.ComputeMonth.Checked = True
        Me.ComputeMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeMonth.Location = New System.Drawing.Point(13, 6)
        Me.ComputeMonth.Name = "ComputeMonth"
        Me.ComputeMonth.Size = New System.Drawing.Size(200, 24)
        Me.ComputeMonth.TabIndex = 4
        Me.ComputeMonth.TabStop = True
        Me.ComputeMonth.Text = "Count Threshold By Month:"
        '
        'ComputeRange
        '
        Me.ComputeRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeRange.Location = New System.Drawing.Point(13, 66)
        Me.ComputeRange.Name = "ComputeRange"
        Me.ComputeRange.Size = New System.Drawing.Size(191, 24)
        Me.ComputeRange.TabIndex = 5
        Me.ComputeRange.Text = "Count Threshold By Range:"
        '
        'CriticalValueTypePanel
        '
        Me.CriticalValueTypePanel.Controls.Add(Me.SpecificValue)
        Me.CriticalValueTypePanel.Controls.Add(Me.Percentile)
        Me.CriticalValueTypePanel.Location = New System.Drawing.Point(218, 18)
        Me.CriticalValueTypePanel.Name = "CriticalValueTypePanel"
        Me.CriticalValueTypePanel.Size = New System.Drawing.Size(256, 32)
        Me.CriticalValueTypePanel.TabIndex = 48
        Me.CriticalValueTypePanel.TabStop = True
        '
        'SpecificValue
        '
        Me.SpecificValue.Checked = True
        Me.SpecificValue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpecificValue.Location = New System.Drawing.Point(8, 8)
        Me.SpecificValue.Name = "SpecificValue"
        Me.SpecificValue.Size = New System.Drawing.Size(116, 24)
        Me.SpecificValue.TabIndex = 3
        Me.SpecificValue.TabStop = True
        Me.SpecificValue.Text = "Specific Value"
        '
        'Percentile
        '
        Me.Percentile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percentile.Location = New System.Drawing.Point(130, 8)
        Me.Percentile.Name = "Percentile"
        Me.Percentile.Size = New System.Drawing.Size(104, 24)
        Me.Percentile.TabIndex = 4
        Me.Percentile.Text = "Percentile"
        '
        'ThresholdAboveBelow
        '
        Me.ThresholdAboveBelow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThresholdAboveBelow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdAboveBelow.Items.AddRange(New Object() {"Above", "Below"})
        Me.ThresholdAboveBelow.Location = New System.Drawing.Point(11, 24)
        Me.ThresholdAboveBelow.Name = "ThresholdAboveBelow"
        Me.ThresholdAboveBelow.Size = New System.Drawing.Size(136, 24)
        Me.ThresholdAboveBelow.TabIndex = 1
        '
        'ThresholdEntry
        '
        Me.ThresholdEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThresholdEntry.Location = New System.Drawing.Point(163, 26)
        Me.ThresholdEntry.Name = "ThresholdEntry"
        Me.ThresholdEntry.Size = New System.Drawing.Size(48, 22)
        Me.ThresholdEntry.TabIndex = 2
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.ErrorColumn)
        Me.InputGroup.Controls.Add(Me.ErrorColumn_Label)
        Me.InputGroup.Controls.Add(Me.ErrorBars)
        Me.InputGroup.Controls.Add(Me.MonthlyButton)
        Me.InputGroup.Controls.Add(Me.DailyButton)
        Me.InputGroup.Controls.Add(Me.DataFormat_Label)
        Me.InputGroup.Controls.Add(Me.DataColumn)
        Me.InputGroup.Controls.Add(Me.DataColumn_Label)
        Me.InputGroup.Controls.Add(Me.DataRowStart)
        Me.InputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.InputGroup.Controls.Add(Me.FileSelect_Button)
        Me.InputGroup.Controls.Add(Me.FileLocation_Label)
        Me.InputGroup.Controls.Add(Me.InputFileLocation)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(587, 143)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'ErrorColumn
        '
        Me.ErrorColumn.Enabled = False
        Me.ErrorColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.Location = New System.Drawing.Point(504, 85)
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Size = New System.Drawing.Size(56, 22)
        Me.ErrorColumn.TabIndex = 56
        '
        'ErrorColumn_Label
        '
        Me.ErrorColumn_Label.Enabled = False
        Me.ErrorColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn_Label.Location = New System.Drawing.Point(325, 83)
        Me.ErrorColumn_Label.Name = "ErrorColumn_Label"
        Me.ErrorColumn_Label.Size = New System.Drawing.Size(153, 24)
        Me.ErrorColumn_Label.TabIndex = 57
        Me.ErrorColumn_Label.Text = "Error Column Number:"
        Me.ErrorColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorBars
        '
        Me.ErrorBars.AutoSize = True
        Me.ErrorBars.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorBars.Location = New System.Drawing.Point(308, 58)
        Me.ErrorBars.Name = "ErrorBars"
        Me.ErrorBars.Size = New System.Drawing.Size(118, 20)
        Me.ErrorBars.TabIndex = 55
        Me.ErrorBars.Text = "Input Error Bars"
        Me.ErrorBars.UseVisualStyleBackColor = True
        '
        'MonthlyButton
        '
        Me.MonthlyButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyButton.Location = New System.Drawing.Point(245, 114)
        Me.MonthlyButton.Name = "MonthlyButton"
        Me.MonthlyButton.Size = New System.Drawing.Size(78, 24)
        Me.MonthlyButton.TabIndex = 54
        Me.MonthlyButton.Text = "Monthly"
        '
        'DailyButton
        '
        Me.DailyButton.Checked = True
        Me.DailyButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyButton.Location = New System.Drawing.Point(177, 114)
        Me.DailyButton.Name = "DailyButton"
        Me.DailyButton.Size = New System.Drawing.Size(56, 24)
        Me.DailyButton.TabIndex = 4
        Me.DailyButton.TabStop = True
        Me.DailyButton.Text = "Daily"
        '
        'DataFormat_Label
        '
        Me.DataFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFormat_Label.Location = New System.Drawing.Point(8, 114)
        Me.DataFormat_Label.Name = "DataFormat_Label"
        Me.DataFormat_Label.Size = New System.Drawing.Size(150, 24)
        Me.DataFormat_Label.TabIndex = 52
        Me.DataFormat_Label.Text = "Data Format:"
        Me.DataFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataColumn
        '
        Me.DataColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn.Location = New System.Drawing.Point(177, 84)
        Me.DataColumn.Name = "DataColumn"
        Me.DataColumn.Size = New System.Drawing.Size(56, 22)
        Me.DataColumn.TabIndex = 3
        '
        'DataColumn_Label
        '
        Me.DataColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn_Label.Location = New System.Drawing.Point(8, 83)
        Me.DataColumn_Label.Name = "DataColumn_Label"
        Me.DataColumn_Label.Size = New System.Drawing.Size(150, 24)
        Me.DataColumn_Label.TabIndex = 42
        Me.DataColumn_Label.Text = "Data Column Number:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(177, 51)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 51)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(150, 24)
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
        Me.FileSelect_Button.Location = New System.Drawing.Point(433, 18)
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
        Me.InputFileLocation.Location = New System.Drawing.Point(136, 19)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(287, 22)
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
        'ThresholdAnalysis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(612, 599)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.AnalysisGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "thresholdanalysis.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ThresholdAnalysis"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Threshold Analysis"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.AnalysisGroup.ResumeLayout(False)
        Me.AnalysisGroup.PerformLayout()
        Me.ComputationType.ResumeLayout(False)
        Me.ComputationType.PerformLayout()
        Me.CriticalValueTypePanel.ResumeLayout(False)
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents AnalysisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ThresholdAboveBelow As System.Windows.Forms.ComboBox
    Friend WithEvents ThresholdEntry As System.Windows.Forms.TextBox
    Friend WithEvents ThresholdPersistence As System.Windows.Forms.CheckBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MonthlyButton As System.Windows.Forms.RadioButton
    Friend WithEvents DailyButton As System.Windows.Forms.RadioButton
    Friend WithEvents DataFormat_Label As System.Windows.Forms.Label
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents PersistentSpells_Label As System.Windows.Forms.Label
    Friend WithEvents PersistentSpells As System.Windows.Forms.TextBox
    Friend WithEvents CriticalValueTypePanel As System.Windows.Forms.Panel
    Friend WithEvents SpecificValue As System.Windows.Forms.RadioButton
    Friend WithEvents Percentile As System.Windows.Forms.RadioButton
    Friend WithEvents ComputationType As System.Windows.Forms.Panel
    Friend WithEvents EndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents StartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents ComputeMonth As System.Windows.Forms.RadioButton
    Friend WithEvents ComputeRange As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorColumn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorColumn_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorBars As System.Windows.Forms.CheckBox
    Friend WithEvents Month As System.Windows.Forms.ComboBox
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents FirstLastOccurrence As System.Windows.Forms.CheckBox
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
