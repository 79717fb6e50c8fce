<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddMissingDates
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddMissingDates))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Percent100 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.Percent0 = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.OutputGroup = New System.Windows.Forms.GroupBox
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputBrowse = New System.Windows.Forms.Button
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.Format2 = New System.Windows.Forms.RadioButton
        Me.Format1 = New System.Windows.Forms.RadioButton
        Me.DataFormat_Label = New System.Windows.Forms.Label
        Me.Format8 = New System.Windows.Forms.RadioButton
        Me.Format7 = New System.Windows.Forms.RadioButton
        Me.Format6 = New System.Windows.Forms.RadioButton
        Me.Format4 = New System.Windows.Forms.RadioButton
        Me.InputBrowse = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.Format3 = New System.Windows.Forms.RadioButton
        Me.Format5 = New System.Windows.Forms.RadioButton
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.OutputGroup.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(6, 437)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(95, 16)
        Me.Status_Label.TabIndex = 50
        Me.Status_Label.Text = "Status:  Ready"
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(635, 407)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 49
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(36, 407)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(599, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 48
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(3, 407)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 47
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Run
        '
        Me.Run.BackColor = System.Drawing.Color.Gainsboro
        Me.Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Run.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Run.Location = New System.Drawing.Point(270, 364)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 3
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
        Me.OutputGroup.Controls.Add(Me.OutputBrowse)
        Me.OutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputGroup.Location = New System.Drawing.Point(12, 255)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(662, 98)
        Me.OutputGroup.TabIndex = 2
        Me.OutputGroup.TabStop = False
        Me.OutputGroup.Text = "Output"
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(141, 63)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(365, 22)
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
        Me.OutputFileLocation.Location = New System.Drawing.Point(141, 28)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(365, 22)
        Me.OutputFileLocation.TabIndex = 14
        Me.OutputFileLocation.TabStop = False
        '
        'FileOutputLocation_Label
        '
        Me.FileOutputLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutputLocation_Label.Location = New System.Drawing.Point(8, 27)
        Me.FileOutputLocation_Label.Name = "FileOutputLocation_Label"
        Me.FileOutputLocation_Label.Size = New System.Drawing.Size(81, 24)
        Me.FileOutputLocation_Label.TabIndex = 13
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputBrowse
        '
        Me.OutputBrowse.BackColor = System.Drawing.Color.Gainsboro
        Me.OutputBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.OutputBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OutputBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputBrowse.Location = New System.Drawing.Point(512, 27)
        Me.OutputBrowse.Name = "OutputBrowse"
        Me.OutputBrowse.Size = New System.Drawing.Size(144, 24)
        Me.OutputBrowse.TabIndex = 1
        Me.OutputBrowse.Text = "Browse..."
        Me.OutputBrowse.UseVisualStyleBackColor = False
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.Color.Transparent
        Me.InputGroup.Controls.Add(Me.Format2)
        Me.InputGroup.Controls.Add(Me.Format1)
        Me.InputGroup.Controls.Add(Me.DataFormat_Label)
        Me.InputGroup.Controls.Add(Me.Format8)
        Me.InputGroup.Controls.Add(Me.Format7)
        Me.InputGroup.Controls.Add(Me.Format6)
        Me.InputGroup.Controls.Add(Me.Format4)
        Me.InputGroup.Controls.Add(Me.InputBrowse)
        Me.InputGroup.Controls.Add(Me.FileLocation_Label)
        Me.InputGroup.Controls.Add(Me.InputFileLocation)
        Me.InputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.InputGroup.Controls.Add(Me.DataRowStart)
        Me.InputGroup.Controls.Add(Me.Format3)
        Me.InputGroup.Controls.Add(Me.Format5)
        Me.InputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.Location = New System.Drawing.Point(12, 12)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(662, 237)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Input"
        '
        'Format2
        '
        Me.Format2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format2.Location = New System.Drawing.Point(24, 144)
        Me.Format2.Name = "Format2"
        Me.Format2.Size = New System.Drawing.Size(385, 24)
        Me.Format2.TabIndex = 4
        Me.Format2.Text = "Year / Month / Day / Mean / Precip / Snow / Snow Depth"
        '
        'Format1
        '
        Me.Format1.Checked = True
        Me.Format1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format1.Location = New System.Drawing.Point(24, 115)
        Me.Format1.Name = "Format1"
        Me.Format1.Size = New System.Drawing.Size(385, 24)
        Me.Format1.TabIndex = 3
        Me.Format1.TabStop = True
        Me.Format1.Text = "Year / Month / Day / Min / Max / Precip / Snow / Snow Depth"
        '
        'DataFormat_Label
        '
        Me.DataFormat_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFormat_Label.Location = New System.Drawing.Point(8, 88)
        Me.DataFormat_Label.Name = "DataFormat_Label"
        Me.DataFormat_Label.Size = New System.Drawing.Size(136, 24)
        Me.DataFormat_Label.TabIndex = 51
        Me.DataFormat_Label.Text = "Data Format:"
        Me.DataFormat_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Format8
        '
        Me.Format8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format8.Location = New System.Drawing.Point(427, 204)
        Me.Format8.Name = "Format8"
        Me.Format8.Size = New System.Drawing.Size(227, 24)
        Me.Format8.TabIndex = 10
        Me.Format8.Text = "Year / Month / Precip"
        '
        'Format7
        '
        Me.Format7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format7.Location = New System.Drawing.Point(427, 174)
        Me.Format7.Name = "Format7"
        Me.Format7.Size = New System.Drawing.Size(227, 24)
        Me.Format7.TabIndex = 9
        Me.Format7.Text = "Year / Month / Day / Precip"
        '
        'Format6
        '
        Me.Format6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format6.Location = New System.Drawing.Point(427, 144)
        Me.Format6.Name = "Format6"
        Me.Format6.Size = New System.Drawing.Size(227, 24)
        Me.Format6.TabIndex = 8
        Me.Format6.Text = "Year / Month / Day / Mean"
        '
        'Format4
        '
        Me.Format4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format4.Location = New System.Drawing.Point(24, 204)
        Me.Format4.Name = "Format4"
        Me.Format4.Size = New System.Drawing.Size(385, 24)
        Me.Format4.TabIndex = 6
        Me.Format4.Text = "Year / Month / Day / Min / Max"
        '
        'InputBrowse
        '
        Me.InputBrowse.BackColor = System.Drawing.Color.Gainsboro
        Me.InputBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.InputBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.InputBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputBrowse.Location = New System.Drawing.Point(512, 18)
        Me.InputBrowse.Name = "InputBrowse"
        Me.InputBrowse.Size = New System.Drawing.Size(144, 24)
        Me.InputBrowse.TabIndex = 1
        Me.InputBrowse.Text = "Browse..."
        Me.InputBrowse.UseVisualStyleBackColor = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(8, 18)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(81, 24)
        Me.FileLocation_Label.TabIndex = 8
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(95, 19)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(411, 22)
        Me.InputFileLocation.TabIndex = 9
        Me.InputFileLocation.TabStop = False
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 53)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(81, 24)
        Me.HeaderRows_Label.TabIndex = 37
        Me.HeaderRows_Label.Text = "Start Row:"
        Me.HeaderRows_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(95, 54)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'Format3
        '
        Me.Format3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format3.Location = New System.Drawing.Point(24, 174)
        Me.Format3.Name = "Format3"
        Me.Format3.Size = New System.Drawing.Size(385, 24)
        Me.Format3.TabIndex = 5
        Me.Format3.Text = "Year / Month / Day / Min / Max / Precip"
        '
        'Format5
        '
        Me.Format5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Format5.Location = New System.Drawing.Point(427, 114)
        Me.Format5.Name = "Format5"
        Me.Format5.Size = New System.Drawing.Size(231, 24)
        Me.Format5.TabIndex = 7
        Me.Format5.Text = "Year / Month / Day / Mean / Precip"
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'AddMissingDates
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(689, 458)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.OutputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.Run)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "addmissingdates.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddMissingDates"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Missing Dates"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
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
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputBrowse As System.Windows.Forms.Button
    Friend WithEvents InputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DataFormat_Label As System.Windows.Forms.Label
    Friend WithEvents Format8 As System.Windows.Forms.RadioButton
    Friend WithEvents Format7 As System.Windows.Forms.RadioButton
    Friend WithEvents Format6 As System.Windows.Forms.RadioButton
    Friend WithEvents Format4 As System.Windows.Forms.RadioButton
    Friend WithEvents InputBrowse As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents Format3 As System.Windows.Forms.RadioButton
    Friend WithEvents Format5 As System.Windows.Forms.RadioButton
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents Format2 As System.Windows.Forms.RadioButton
    Friend WithEvents Format1 As System.Windows.Forms.RadioButton
End Class
