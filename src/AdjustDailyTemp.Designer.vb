<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustDailyTemp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdjustDailyTemp))
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.MonthlyTempInputGroup = New System.Windows.Forms.GroupBox
        Me.MonthlyTempDataRowStart = New System.Windows.Forms.TextBox
        Me.MonthlyTempDataRowStart_Label = New System.Windows.Forms.Label
        Me.MonthlyTempFileLocation = New System.Windows.Forms.TextBox
        Me.MonthlyTempLocation_Label = New System.Windows.Forms.Label
        Me.MonthlyTempSelect_Button = New System.Windows.Forms.Button
        Me.DailyTempInputGroup = New System.Windows.Forms.GroupBox
        Me.Interpolate = New System.Windows.Forms.RadioButton
        Me.NoInterpolation = New System.Windows.Forms.RadioButton
        Me.Adjustment_Label = New System.Windows.Forms.Label
        Me.DailyTempDataRowStart = New System.Windows.Forms.TextBox
        Me.DailyTempDataRowStart_Label = New System.Windows.Forms.Label
        Me.DailyTempFileLocation = New System.Windows.Forms.TextBox
        Me.DailyTempLocation_Label = New System.Windows.Forms.Label
        Me.DailyTempSelect_Button = New System.Windows.Forms.Button
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
        Me.MonthlyTempInputGroup.SuspendLayout()
        Me.DailyTempInputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(8, 413)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 46
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(661, 383)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 43
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(4, 383)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 42
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(36, 383)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(621, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 41
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(284, 340)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 5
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
        Me.OutputGroup.Location = New System.Drawing.Point(11, 232)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(688, 97)
        Me.OutputGroup.TabIndex = 4
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(227, 61)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(303, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(6, 60)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(139, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(228, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(302, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(7, 24)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(140, 24)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(536, 24)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'MonthlyTempInputGroup
        '
        Me.MonthlyTempInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.MonthlyTempInputGroup.Controls.Add(Me.MonthlyTempDataRowStart)
        Me.MonthlyTempInputGroup.Controls.Add(Me.MonthlyTempDataRowStart_Label)
        Me.MonthlyTempInputGroup.Controls.Add(Me.MonthlyTempFileLocation)
        Me.MonthlyTempInputGroup.Controls.Add(Me.MonthlyTempLocation_Label)
        Me.MonthlyTempInputGroup.Controls.Add(Me.MonthlyTempSelect_Button)
        Me.MonthlyTempInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyTempInputGroup.Location = New System.Drawing.Point(11, 135)
        Me.MonthlyTempInputGroup.Name = "MonthlyTempInputGroup"
        Me.MonthlyTempInputGroup.Size = New System.Drawing.Size(688, 91)
        Me.MonthlyTempInputGroup.TabIndex = 2
        Me.MonthlyTempInputGroup.TabStop = False
        Me.MonthlyTempInputGroup.Text = "Monthly Reference Series Input"
        '
        'MonthlyTempDataRowStart
        '
        Me.MonthlyTempDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyTempDataRowStart.Location = New System.Drawing.Point(228, 58)
        Me.MonthlyTempDataRowStart.Name = "MonthlyTempDataRowStart"
        Me.MonthlyTempDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.MonthlyTempDataRowStart.TabIndex = 2
        '
        'MonthlyTempDataRowStart_Label
        '
        Me.MonthlyTempDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyTempDataRowStart_Label.Location = New System.Drawing.Point(8, 56)
        Me.MonthlyTempDataRowStart_Label.Name = "MonthlyTempDataRowStart_Label"
        Me.MonthlyTempDataRowStart_Label.Size = New System.Drawing.Size(139, 24)
        Me.MonthlyTempDataRowStart_Label.TabIndex = 34
        Me.MonthlyTempDataRowStart_Label.Text = "Start Row:"
        Me.MonthlyTempDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MonthlyTempFileLocation
        '
        Me.MonthlyTempFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyTempFileLocation.Location = New System.Drawing.Point(228, 24)
        Me.MonthlyTempFileLocation.Name = "MonthlyTempFileLocation"
        Me.MonthlyTempFileLocation.ReadOnly = True
        Me.MonthlyTempFileLocation.Size = New System.Drawing.Size(302, 22)
        Me.MonthlyTempFileLocation.TabIndex = 8
        Me.MonthlyTempFileLocation.TabStop = False
        '
        'MonthlyTempLocation_Label
        '
        Me.MonthlyTempLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyTempLocation_Label.Location = New System.Drawing.Point(7, 23)
        Me.MonthlyTempLocation_Label.Name = "MonthlyTempLocation_Label"
        Me.MonthlyTempLocation_Label.Size = New System.Drawing.Size(212, 24)
        Me.MonthlyTempLocation_Label.TabIndex = 7
        Me.MonthlyTempLocation_Label.Text = "Monthly Temperature Data File:"
        Me.MonthlyTempLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MonthlyTempSelect_Button
        '
        Me.MonthlyTempSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.MonthlyTempSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.MonthlyTempSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MonthlyTempSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyTempSelect_Button.Location = New System.Drawing.Point(536, 24)
        Me.MonthlyTempSelect_Button.Name = "MonthlyTempSelect_Button"
        Me.MonthlyTempSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.MonthlyTempSelect_Button.TabIndex = 1
        Me.MonthlyTempSelect_Button.Text = "Browse..."
        Me.MonthlyTempSelect_Button.UseVisualStyleBackColor = False
        '
        'DailyTempInputGroup
        '
        Me.DailyTempInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.DailyTempInputGroup.Controls.Add(Me.Interpolate)
        Me.DailyTempInputGroup.Controls.Add(Me.NoInterpolation)
        Me.DailyTempInputGroup.Controls.Add(Me.Adjustment_Label)
        Me.DailyTempInputGroup.Controls.Add(Me.DailyTempDataRowStart)
        Me.DailyTempInputGroup.Controls.Add(Me.DailyTempDataRowStart_Label)
        Me.DailyTempInputGroup.Controls.Add(Me.DailyTempFileLocation)
        Me.DailyTempInputGroup.Controls.Add(Me.DailyTempLocation_Label)
        Me.DailyTempInputGroup.Controls.Add(Me.DailyTempSelect_Button)
        Me.DailyTempInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyTempInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.DailyTempInputGroup.Name = "DailyTempInputGroup"
        Me.DailyTempInputGroup.Size = New System.Drawing.Size(688, 117)
        Me.DailyTempInputGroup.TabIndex = 1
        Me.DailyTempInputGroup.TabStop = False
        Me.DailyTempInputGroup.Text = "Daily Temperature Input"
        '
        'Interpolate
        '
        Me.Interpolate.AutoSize = True
        Me.Interpolate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Interpolate.Location = New System.Drawing.Point(356, 87)
        Me.Interpolate.Name = "Interpolate"
        Me.Interpolate.Size = New System.Drawing.Size(266, 20)
        Me.Interpolate.TabIndex = 37
        Me.Interpolate.Text = "Interpolate Between Monthly Adjustments"
        Me.Interpolate.UseVisualStyleBackColor = True
        '
        'NoInterpolation
        '
        Me.NoInterpolation.AutoSize = True
        Me.NoInterpolation.Checked = True
        Me.NoInterpolation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoInterpolation.Location = New System.Drawing.Point(228, 87)
        Me.NoInterpolation.Name = "NoInterpolation"
        Me.NoInterpolation.Size = New System.Drawing.Size(116, 20)
        Me.NoInterpolation.TabIndex = 36
        Me.NoInterpolation.TabStop = True
        Me.NoInterpolation.Text = "No Interpolation"
        Me.NoInterpolation.UseVisualStyleBackColor = True
        '
        'Adjustment_Label
        '
        Me.Adjustment_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Adjustment_Label.Location = New System.Drawing.Point(8, 85)
        Me.Adjustment_Label.Name = "Adjustment_Label"
        Me.Adjustment_Label.Size = New System.Drawing.Size(139, 24)
        Me.Adjustment_Label.TabIndex = 35
        Me.Adjustment_Label.Text = "Adjustment Type:"
        Me.Adjustment_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DailyTempDataRowStart
        '
        Me.DailyTempDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyTempDataRowStart.Location = New System.Drawing.Point(228, 56)
        Me.DailyTempDataRowStart.Name = "DailyTempDataRowStart"
        Me.DailyTempDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DailyTempDataRowStart.TabIndex = 2
        '
        'DailyTempDataRowStart_Label
        '
        Me.DailyTempDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyTempDataRowStart_Label.Location = New System.Drawing.Point(8, 55)
        Me.DailyTempDataRowStart_Label.Name = "DailyTempDataRowStart_Label"
        Me.DailyTempDataRowStart_Label.Size = New System.Drawing.Size(139, 24)
        Me.DailyTempDataRowStart_Label.TabIndex = 34
        Me.DailyTempDataRowStart_Label.Text = "Start Row:"
        Me.DailyTempDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DailyTempFileLocation
        '
        Me.DailyTempFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyTempFileLocation.Location = New System.Drawing.Point(227, 25)
        Me.DailyTempFileLocation.Name = "DailyTempFileLocation"
        Me.DailyTempFileLocation.ReadOnly = True
        Me.DailyTempFileLocation.Size = New System.Drawing.Size(303, 22)
        Me.DailyTempFileLocation.TabIndex = 8
        Me.DailyTempFileLocation.TabStop = False
        '
        'DailyTempLocation_Label
        '
        Me.DailyTempLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyTempLocation_Label.Location = New System.Drawing.Point(7, 24)
        Me.DailyTempLocation_Label.Name = "DailyTempLocation_Label"
        Me.DailyTempLocation_Label.Size = New System.Drawing.Size(212, 24)
        Me.DailyTempLocation_Label.TabIndex = 7
        Me.DailyTempLocation_Label.Text = "Daily Temperature Data File:"
        Me.DailyTempLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DailyTempSelect_Button
        '
        Me.DailyTempSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.DailyTempSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.DailyTempSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DailyTempSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyTempSelect_Button.Location = New System.Drawing.Point(536, 24)
        Me.DailyTempSelect_Button.Name = "DailyTempSelect_Button"
        Me.DailyTempSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.DailyTempSelect_Button.TabIndex = 1
        Me.DailyTempSelect_Button.Text = "Browse..."
        Me.DailyTempSelect_Button.UseVisualStyleBackColor = False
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
        'AdjustDailyTemp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(713, 437)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.DailyTempInputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.MonthlyTempInputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "adjustdailytemp.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdjustDailyTemp"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adjust Daily Temperature Data"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.MonthlyTempInputGroup.ResumeLayout(False)
        Me.MonthlyTempInputGroup.PerformLayout()
        Me.DailyTempInputGroup.ResumeLayout(False)
        Me.DailyTempInputGroup.PerformLayout()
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
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents MonthlyTempInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MonthlyTempDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents MonthlyTempDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents MonthlyTempFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents MonthlyTempLocation_Label As System.Windows.Forms.Label
    Friend WithEvents MonthlyTempSelect_Button As System.Windows.Forms.Button
    Friend WithEvents DailyTempInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DailyTempDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents DailyTempDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents DailyTempFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents DailyTempLocation_Label As System.Windows.Forms.Label
    Friend WithEvents DailyTempSelect_Button As System.Windows.Forms.Button
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents Adjustment_Label As System.Windows.Forms.Label
    Friend WithEvents Interpolate As System.Windows.Forms.RadioButton
    Friend WithEvents NoInterpolation As System.Windows.Forms.RadioButton
End Class
