<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReturnTime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReturnTime))
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Percent0 = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.AnalysisGroup = New System.Windows.Forms.GroupBox
        Me.CriticalAboveBelow = New System.Windows.Forms.ComboBox
        Me.NYear_Label = New System.Windows.Forms.Label
        Me.NYear = New System.Windows.Forms.TextBox
        Me.EndYearEntry = New System.Windows.Forms.TextBox
        Me.StartYearEntry = New System.Windows.Forms.TextBox
        Me.EndDate_Label = New System.Windows.Forms.Label
        Me.StartDate_Label = New System.Windows.Forms.Label
        Me.CriticalValue_Label = New System.Windows.Forms.Label
        Me.CriticalValue = New System.Windows.Forms.TextBox
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.DataColumn = New System.Windows.Forms.TextBox
        Me.DataColumn_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.AnalysisGroup.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(8, 416)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 48
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(564, 384)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 36
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(36, 384)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(522, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 35
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(4, 384)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 34
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(235, 339)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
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
        Me.OutputGroup.Location = New System.Drawing.Point(12, 231)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(591, 95)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(437, 24)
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
        Me.OutputFileLocation.Location = New System.Drawing.Point(161, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(270, 22)
        Me.OutputFileLocation.TabIndex = 32
        Me.OutputFileLocation.TabStop = False
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 59)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(147, 24)
        Me.HeaderInfo_Label.TabIndex = 25
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(161, 59)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(270, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'AnalysisGroup
        '
        Me.AnalysisGroup.BackColor = System.Drawing.Color.Transparent
        Me.AnalysisGroup.Controls.Add(Me.CriticalAboveBelow)
        Me.AnalysisGroup.Controls.Add(Me.NYear_Label)
        Me.AnalysisGroup.Controls.Add(Me.NYear)
        Me.AnalysisGroup.Controls.Add(Me.EndYearEntry)
        Me.AnalysisGroup.Controls.Add(Me.StartYearEntry)
        Me.AnalysisGroup.Controls.Add(Me.EndDate_Label)
        Me.AnalysisGroup.Controls.Add(Me.StartDate_Label)
        Me.AnalysisGroup.Controls.Add(Me.CriticalValue_Label)
        Me.AnalysisGroup.Controls.Add(Me.CriticalValue)
        Me.AnalysisGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisGroup.Location = New System.Drawing.Point(12, 132)
        Me.AnalysisGroup.Name = "AnalysisGroup"
        Me.AnalysisGroup.Size = New System.Drawing.Size(591, 93)
        Me.AnalysisGroup.TabIndex = 2
        Me.AnalysisGroup.TabStop = False
        Me.AnalysisGroup.Text = "Analysis Input"
        '
        'CriticalAboveBelow
        '
        Me.CriticalAboveBelow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CriticalAboveBelow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriticalAboveBelow.Items.AddRange(New Object() {"> =", "< ="})
        Me.CriticalAboveBelow.Location = New System.Drawing.Point(411, 24)
        Me.CriticalAboveBelow.Name = "CriticalAboveBelow"
        Me.CriticalAboveBelow.Size = New System.Drawing.Size(89, 24)
        Me.CriticalAboveBelow.TabIndex = 3
        '
        'NYear_Label
        '
        Me.NYear_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NYear_Label.Location = New System.Drawing.Point(293, 59)
        Me.NYear_Label.Name = "NYear_Label"
        Me.NYear_Label.Size = New System.Drawing.Size(189, 24)
        Me.NYear_Label.TabIndex = 75
        Me.NYear_Label.Text = "Years to Compute Probability:"
        Me.NYear_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NYear
        '
        Me.NYear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NYear.Location = New System.Drawing.Point(511, 60)
        Me.NYear.Name = "NYear"
        Me.NYear.Size = New System.Drawing.Size(56, 22)
        Me.NYear.TabIndex = 5
        Me.NYear.Text = "100"
        '
        'EndYearEntry
        '
        Me.EndYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndYearEntry.Location = New System.Drawing.Point(196, 59)
        Me.EndYearEntry.Name = "EndYearEntry"
        Me.EndYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.EndYearEntry.TabIndex = 2
        '
        'StartYearEntry
        '
        Me.StartYearEntry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartYearEntry.Location = New System.Drawing.Point(196, 26)
        Me.StartYearEntry.Name = "StartYearEntry"
        Me.StartYearEntry.Size = New System.Drawing.Size(56, 22)
        Me.StartYearEntry.TabIndex = 1
        '
        'EndDate_Label
        '
        Me.EndDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDate_Label.Location = New System.Drawing.Point(8, 59)
        Me.EndDate_Label.Name = "EndDate_Label"
        Me.EndDate_Label.Size = New System.Drawing.Size(176, 22)
        Me.EndDate_Label.TabIndex = 73
        Me.EndDate_Label.Text = "Year to End Analysis:"
        Me.EndDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartDate_Label
        '
        Me.StartDate_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDate_Label.Location = New System.Drawing.Point(8, 26)
        Me.StartDate_Label.Name = "StartDate_Label"
        Me.StartDate_Label.Size = New System.Drawing.Size(176, 22)
        Me.StartDate_Label.TabIndex = 72
        Me.StartDate_Label.Text = "Year to Start Analysis:"
        Me.StartDate_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CriticalValue_Label
        '
        Me.CriticalValue_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriticalValue_Label.Location = New System.Drawing.Point(293, 24)
        Me.CriticalValue_Label.Name = "CriticalValue_Label"
        Me.CriticalValue_Label.Size = New System.Drawing.Size(100, 24)
        Me.CriticalValue_Label.TabIndex = 49
        Me.CriticalValue_Label.Text = "Critical Value:"
        Me.CriticalValue_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CriticalValue
        '
        Me.CriticalValue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriticalValue.Location = New System.Drawing.Point(511, 25)
        Me.CriticalValue.Name = "CriticalValue"
        Me.CriticalValue.Size = New System.Drawing.Size(56, 22)
        Me.CriticalValue.TabIndex = 4
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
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
        Me.InputGroup.Size = New System.Drawing.Size(591, 114)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'DataColumn
        '
        Me.DataColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn.Location = New System.Drawing.Point(196, 83)
        Me.DataColumn.Name = "DataColumn"
        Me.DataColumn.Size = New System.Drawing.Size(56, 22)
        Me.DataColumn.TabIndex = 3
        '
        'DataColumn_Label
        '
        Me.DataColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataColumn_Label.Location = New System.Drawing.Point(8, 82)
        Me.DataColumn_Label.Name = "DataColumn_Label"
        Me.DataColumn_Label.Size = New System.Drawing.Size(176, 24)
        Me.DataColumn_Label.TabIndex = 46
        Me.DataColumn_Label.Text = "Data Column Number:"
        Me.DataColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(196, 51)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 51)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(176, 24)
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
        Me.FileSelect_Button.Location = New System.Drawing.Point(437, 18)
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
        Me.InputFileLocation.Size = New System.Drawing.Size(295, 22)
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
        'ReturnTime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(617, 439)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.AnalysisGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "returntime.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReturnTime"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Return Time Analysis"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.AnalysisGroup.ResumeLayout(False)
        Me.AnalysisGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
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
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents AnalysisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CriticalValue_Label As System.Windows.Forms.Label
    Friend WithEvents CriticalValue As System.Windows.Forms.TextBox
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataColumn As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents EndYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents StartYearEntry As System.Windows.Forms.TextBox
    Friend WithEvents EndDate_Label As System.Windows.Forms.Label
    Friend WithEvents StartDate_Label As System.Windows.Forms.Label
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents NYear_Label As System.Windows.Forms.Label
    Friend WithEvents NYear As System.Windows.Forms.TextBox
    Friend WithEvents CriticalAboveBelow As System.Windows.Forms.ComboBox
End Class
