<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtractIGRA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtractIGRA))
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.ExtractGroup = New System.Windows.Forms.GroupBox
        Me.ExtractSI = New System.Windows.Forms.CheckBox
        Me.ExtractTT = New System.Windows.Forms.CheckBox
        Me.ExtractKI = New System.Windows.Forms.CheckBox
        Me.ExtractCIN = New System.Windows.Forms.CheckBox
        Me.ExtractLI = New System.Windows.Forms.CheckBox
        Me.ExtractLFCHgt = New System.Windows.Forms.CheckBox
        Me.ExtractLCLHgt = New System.Windows.Forms.CheckBox
        Me.ExtractFrzHgt = New System.Windows.Forms.CheckBox
        Me.ExtractPW = New System.Windows.Forms.CheckBox
        Me.ExtractCAPE = New System.Windows.Forms.CheckBox
        Me.ObTime = New System.Windows.Forms.ComboBox
        Me.DatatoExtract_Label = New System.Windows.Forms.Label
        Me.ObTime_Label = New System.Windows.Forms.Label
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Run = New System.Windows.Forms.Button
        Me.InputGroup.SuspendLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OutputGroup.SuspendLayout()
        Me.ExtractGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.DataRowStart)
        Me.InputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.InputGroup.Controls.Add(Me.FileSelect_Button)
        Me.InputGroup.Controls.Add(Me.FileLocation_Label)
        Me.InputGroup.Controls.Add(Me.InputFileLocation)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(584, 95)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(138, 60)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 59)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(120, 24)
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
        Me.InputFileLocation.Size = New System.Drawing.Size(288, 22)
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
        'OutputGroup
        '
        Me.OutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.OutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.OutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.OutputGroup.Controls.Add(Me.HeaderInfo)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 299)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(584, 93)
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
        Me.FileOutput_Button.Location = New System.Drawing.Point(432, 25)
        Me.FileOutput_Button.Name = "FileOutput_Button"
        Me.FileOutput_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileOutput_Button.TabIndex = 1
        Me.FileOutput_Button.Text = "Browse..."
        Me.FileOutput_Button.UseVisualStyleBackColor = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 25)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileOutputLocation_Label.TabIndex = 13
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(154, 26)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(272, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 58)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(143, 24)
        Me.HeaderInfo_Label.TabIndex = 18
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(154, 59)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(272, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'ExtractGroup
        '
        Me.ExtractGroup.BackColor = System.Drawing.Color.Transparent
        Me.ExtractGroup.Controls.Add(Me.ExtractSI)
        Me.ExtractGroup.Controls.Add(Me.ExtractTT)
        Me.ExtractGroup.Controls.Add(Me.ExtractKI)
        Me.ExtractGroup.Controls.Add(Me.ExtractCIN)
        Me.ExtractGroup.Controls.Add(Me.ExtractLI)
        Me.ExtractGroup.Controls.Add(Me.ExtractLFCHgt)
        Me.ExtractGroup.Controls.Add(Me.ExtractLCLHgt)
        Me.ExtractGroup.Controls.Add(Me.ExtractFrzHgt)
        Me.ExtractGroup.Controls.Add(Me.ExtractPW)
        Me.ExtractGroup.Controls.Add(Me.ExtractCAPE)
        Me.ExtractGroup.Controls.Add(Me.ObTime)
        Me.ExtractGroup.Controls.Add(Me.DatatoExtract_Label)
        Me.ExtractGroup.Controls.Add(Me.ObTime_Label)
        Me.ExtractGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractGroup.Location = New System.Drawing.Point(12, 113)
        Me.ExtractGroup.Name = "ExtractGroup"
        Me.ExtractGroup.Size = New System.Drawing.Size(584, 180)
        Me.ExtractGroup.TabIndex = 2
        Me.ExtractGroup.TabStop = False
        Me.ExtractGroup.Text = "Extraction Options"
        '
        'ExtractSI
        '
        Me.ExtractSI.AutoSize = True
        Me.ExtractSI.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractSI.Location = New System.Drawing.Point(403, 122)
        Me.ExtractSI.Name = "ExtractSI"
        Me.ExtractSI.Size = New System.Drawing.Size(39, 20)
        Me.ExtractSI.TabIndex = 10
        Me.ExtractSI.Text = "SI"
        Me.ExtractSI.UseVisualStyleBackColor = True
        '
        'ExtractTT
        '
        Me.ExtractTT.AutoSize = True
        Me.ExtractTT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractTT.Location = New System.Drawing.Point(138, 148)
        Me.ExtractTT.Name = "ExtractTT"
        Me.ExtractTT.Size = New System.Drawing.Size(41, 20)
        Me.ExtractTT.TabIndex = 11
        Me.ExtractTT.Text = "TT"
        Me.ExtractTT.UseVisualStyleBackColor = True
        '
        'ExtractKI
        '
        Me.ExtractKI.AutoSize = True
        Me.ExtractKI.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractKI.Location = New System.Drawing.Point(138, 96)
        Me.ExtractKI.Name = "ExtractKI"
        Me.ExtractKI.Size = New System.Drawing.Size(39, 20)
        Me.ExtractKI.TabIndex = 5
        Me.ExtractKI.Text = "KI"
        Me.ExtractKI.UseVisualStyleBackColor = True
        '
        'ExtractCIN
        '
        Me.ExtractCIN.AutoSize = True
        Me.ExtractCIN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractCIN.Location = New System.Drawing.Point(278, 70)
        Me.ExtractCIN.Name = "ExtractCIN"
        Me.ExtractCIN.Size = New System.Drawing.Size(48, 20)
        Me.ExtractCIN.TabIndex = 3
        Me.ExtractCIN.Text = "CIN"
        Me.ExtractCIN.UseVisualStyleBackColor = True
        '
        'ExtractLI
        '
        Me.ExtractLI.AutoSize = True
        Me.ExtractLI.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractLI.Location = New System.Drawing.Point(138, 122)
        Me.ExtractLI.Name = "ExtractLI"
        Me.ExtractLI.Size = New System.Drawing.Size(37, 20)
        Me.ExtractLI.TabIndex = 8
        Me.ExtractLI.Text = "LI"
        Me.ExtractLI.UseVisualStyleBackColor = True
        '
        'ExtractLFCHgt
        '
        Me.ExtractLFCHgt.AutoSize = True
        Me.ExtractLFCHgt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractLFCHgt.Location = New System.Drawing.Point(403, 96)
        Me.ExtractLFCHgt.Name = "ExtractLFCHgt"
        Me.ExtractLFCHgt.Size = New System.Drawing.Size(92, 20)
        Me.ExtractLFCHgt.TabIndex = 7
        Me.ExtractLFCHgt.Text = "LFC Height"
        Me.ExtractLFCHgt.UseVisualStyleBackColor = True
        '
        'ExtractLCLHgt
        '
        Me.ExtractLCLHgt.AutoSize = True
        Me.ExtractLCLHgt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractLCLHgt.Location = New System.Drawing.Point(278, 96)
        Me.ExtractLCLHgt.Name = "ExtractLCLHgt"
        Me.ExtractLCLHgt.Size = New System.Drawing.Size(91, 20)
        Me.ExtractLCLHgt.TabIndex = 6
        Me.ExtractLCLHgt.Text = "LCL Height"
        Me.ExtractLCLHgt.UseVisualStyleBackColor = True
        '
        'ExtractFrzHgt
        '
        Me.ExtractFrzHgt.AutoSize = True
        Me.ExtractFrzHgt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractFrzHgt.Location = New System.Drawing.Point(403, 70)
        Me.ExtractFrzHgt.Name = "ExtractFrzHgt"
        Me.ExtractFrzHgt.Size = New System.Drawing.Size(118, 20)
        Me.ExtractFrzHgt.TabIndex = 4
        Me.ExtractFrzHgt.Text = "Freezing Height"
        Me.ExtractFrzHgt.UseVisualStyleBackColor = True
        '
        'ExtractPW
        '
        Me.ExtractPW.AutoSize = True
        Me.ExtractPW.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractPW.Location = New System.Drawing.Point(277, 122)
        Me.ExtractPW.Name = "ExtractPW"
        Me.ExtractPW.Size = New System.Drawing.Size(49, 20)
        Me.ExtractPW.TabIndex = 9
        Me.ExtractPW.Text = "PW"
        Me.ExtractPW.UseVisualStyleBackColor = True
        '
        'ExtractCAPE
        '
        Me.ExtractCAPE.AutoSize = True
        Me.ExtractCAPE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtractCAPE.Location = New System.Drawing.Point(138, 70)
        Me.ExtractCAPE.Name = "ExtractCAPE"
        Me.ExtractCAPE.Size = New System.Drawing.Size(63, 20)
        Me.ExtractCAPE.TabIndex = 2
        Me.ExtractCAPE.Text = "CAPE"
        Me.ExtractCAPE.UseVisualStyleBackColor = True
        '
        'ObTime
        '
        Me.ObTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObTime.FormattingEnabled = True
        Me.ObTime.Items.AddRange(New Object() {"00Z", "12Z"})
        Me.ObTime.Location = New System.Drawing.Point(138, 31)
        Me.ObTime.Name = "ObTime"
        Me.ObTime.Size = New System.Drawing.Size(77, 24)
        Me.ObTime.TabIndex = 1
        '
        'DatatoExtract_Label
        '
        Me.DatatoExtract_Label.AutoSize = True
        Me.DatatoExtract_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatatoExtract_Label.Location = New System.Drawing.Point(8, 71)
        Me.DatatoExtract_Label.Name = "DatatoExtract_Label"
        Me.DatatoExtract_Label.Size = New System.Drawing.Size(100, 16)
        Me.DatatoExtract_Label.TabIndex = 1
        Me.DatatoExtract_Label.Text = "Data to Extract:"
        '
        'ObTime_Label
        '
        Me.ObTime_Label.AutoSize = True
        Me.ObTime_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObTime_Label.Location = New System.Drawing.Point(8, 34)
        Me.ObTime_Label.Name = "ObTime_Label"
        Me.ObTime_Label.Size = New System.Drawing.Size(112, 16)
        Me.ObTime_Label.TabIndex = 0
        Me.ObTime_Label.Text = "Observation Time:"
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.BackColor = System.Drawing.Color.Transparent
        Me.Status_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status_Label.Location = New System.Drawing.Point(7, 484)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 52
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(564, 454)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 51
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(4, 454)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 50
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(36, 454)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(528, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 49
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(234, 407)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 4
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'ExtractIGRA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 504)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.ExtractGroup)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.InputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "extractigra.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExtractIGRA"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Extract IGRA Data"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.ExtractGroup.ResumeLayout(False)
        Me.ExtractGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents ExtractGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DatatoExtract_Label As System.Windows.Forms.Label
    Friend WithEvents ObTime_Label As System.Windows.Forms.Label
    Friend WithEvents ExtractCAPE As System.Windows.Forms.CheckBox
    Friend WithEvents ObTime As System.Windows.Forms.ComboBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents ExtractFrzHgt As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractPW As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractSI As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractTT As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractKI As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractCIN As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractLI As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractLFCHgt As System.Windows.Forms.CheckBox
    Friend WithEvents ExtractLCLHgt As System.Windows.Forms.CheckBox
End Class
