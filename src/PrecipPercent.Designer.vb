<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrecipPercent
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrecipPercent))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker()
        Me.Status_Label = New System.Windows.Forms.Label()
        Me.Run = New System.Windows.Forms.Button()
        Me.Percent100 = New System.Windows.Forms.Label()
        Me.Percent0 = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.PrecipOutputGroup = New System.Windows.Forms.GroupBox()
        Me.FileOutput_Button = New System.Windows.Forms.Button()
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label()
        Me.OutputFileLocation = New System.Windows.Forms.TextBox()
        Me.HeaderInfo_Label = New System.Windows.Forms.Label()
        Me.HeaderInfo = New System.Windows.Forms.TextBox()
        Me.ComputeGroup = New System.Windows.Forms.GroupBox()
        Me.PercentilesButton = New System.Windows.Forms.RadioButton()
        Me.PercentofNormalButton = New System.Windows.Forms.RadioButton()
        Me.ComputationType = New System.Windows.Forms.Panel()
        Me.EndMonth = New System.Windows.Forms.ComboBox()
        Me.StartMonth = New System.Windows.Forms.ComboBox()
        Me.CheckDec = New System.Windows.Forms.CheckBox()
        Me.CheckNov = New System.Windows.Forms.CheckBox()
        Me.CheckOct = New System.Windows.Forms.CheckBox()
        Me.CheckSep = New System.Windows.Forms.CheckBox()
        Me.CheckAug = New System.Windows.Forms.CheckBox()
        Me.CheckJul = New System.Windows.Forms.CheckBox()
        Me.CheckJun = New System.Windows.Forms.CheckBox()
        Me.CheckMay = New System.Windows.Forms.CheckBox()
        Me.CheckApr = New System.Windows.Forms.CheckBox()
        Me.CheckMar = New System.Windows.Forms.CheckBox()
        Me.CheckFeb = New System.Windows.Forms.CheckBox()
        Me.CheckJan = New System.Windows.Forms.CheckBox()
        Me.ComputeMonth = New System.Windows.Forms.RadioButton()
        Me.ComputeRange = New System.Windows.Forms.RadioButton()
        Me.ModernInputGroup = New System.Windows.Forms.GroupBox()
        Me.ModPrecipColumn = New System.Windows.Forms.TextBox()
        Me.ModPrecipColumn_Label = New System.Windows.Forms.Label()
        Me.ModernSelect_Button = New System.Windows.Forms.Button()
        Me.ModDataRowStart = New System.Windows.Forms.TextBox()
        Me.ModDataRowStart_Label = New System.Windows.Forms.Label()
        Me.ModernFileLocation = New System.Windows.Forms.TextBox()
        Me.ModernLocation_Label = New System.Windows.Forms.Label()
        Me.PrecipInputGroup = New System.Windows.Forms.GroupBox()
        Me.HistPrecipColumn = New System.Windows.Forms.TextBox()
        Me.HistPrecipColumn_Label = New System.Windows.Forms.Label()
        Me.HistDataRowStart = New System.Windows.Forms.TextBox()
        Me.HeaderRows_Label = New System.Windows.Forms.Label()
        Me.FileSelect_Button = New System.Windows.Forms.Button()
        Me.FileLocation_Label = New System.Windows.Forms.Label()
        Me.HistoricalFileLocation = New System.Windows.Forms.TextBox()
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider()
        Me.PrecipOutputGroup.SuspendLayout()
        Me.ComputeGroup.SuspendLayout()
        Me.ComputationType.SuspendLayout()
        Me.ModernInputGroup.SuspendLayout()
        Me.PrecipInputGroup.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(7, 657)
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
        Me.Run.Location = New System.Drawing.Point(233, 577)
        Me.Run.Name = "Run"
        Me.Run.Size = New System.Drawing.Size(144, 32)
        Me.Run.TabIndex = 5
        Me.Run.Text = "Run"
        Me.Run.UseVisualStyleBackColor = False
        '
        'Percent100
        '
        Me.Percent100.BackColor = System.Drawing.Color.Transparent
        Me.Percent100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent100.Location = New System.Drawing.Point(564, 625)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 26
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(4, 625)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 25
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(36, 625)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(528, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 24
        '
        'PrecipOutputGroup
        '
        Me.PrecipOutputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PrecipOutputGroup.Controls.Add(Me.FileOutput_Button)
        Me.PrecipOutputGroup.Controls.Add(Me.FileOutputLocation_Label)
        Me.PrecipOutputGroup.Controls.Add(Me.OutputFileLocation)
        Me.PrecipOutputGroup.Controls.Add(Me.HeaderInfo_Label)
        Me.PrecipOutputGroup.Controls.Add(Me.HeaderInfo)
        Me.PrecipOutputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipOutputGroup.Location = New System.Drawing.Point(12, 468)
        Me.PrecipOutputGroup.Name = "PrecipOutputGroup"
        Me.PrecipOutputGroup.Size = New System.Drawing.Size(584, 94)
        Me.PrecipOutputGroup.TabIndex = 4
        Me.PrecipOutputGroup.TabStop = False
        Me.PrecipOutputGroup.Text = "Precipitation Output"
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(432, 24)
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
        Me.FileOutputLocation_Label.TabIndex = 12
        Me.FileOutputLocation_Label.Text = "Output File:"
        Me.FileOutputLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputFileLocation
        '
        Me.OutputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputFileLocation.Location = New System.Drawing.Point(173, 25)
        Me.OutputFileLocation.Name = "OutputFileLocation"
        Me.OutputFileLocation.ReadOnly = True
        Me.OutputFileLocation.Size = New System.Drawing.Size(250, 22)
        Me.OutputFileLocation.TabIndex = 11
        Me.OutputFileLocation.TabStop = False
        '
        'HeaderInfo_Label
        '
        Me.HeaderInfo_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo_Label.Location = New System.Drawing.Point(8, 58)
        Me.HeaderInfo_Label.Name = "HeaderInfo_Label"
        Me.HeaderInfo_Label.Size = New System.Drawing.Size(150, 24)
        Me.HeaderInfo_Label.TabIndex = 17
        Me.HeaderInfo_Label.Text = "Output File Header:"
        Me.HeaderInfo_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderInfo
        '
        Me.HeaderInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderInfo.Location = New System.Drawing.Point(173, 58)
        Me.HeaderInfo.Name = "HeaderInfo"
        Me.HeaderInfo.Size = New System.Drawing.Size(250, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'ComputeGroup
        '
        Me.ComputeGroup.BackColor = System.Drawing.Color.Transparent
        Me.ComputeGroup.Controls.Add(Me.PercentilesButton)
        Me.ComputeGroup.Controls.Add(Me.PercentofNormalButton)
        Me.ComputeGroup.Controls.Add(Me.ComputationType)
        Me.ComputeGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeGroup.Location = New System.Drawing.Point(12, 275)
        Me.ComputeGroup.Name = "ComputeGroup"
        Me.ComputeGroup.Size = New System.Drawing.Size(584, 187)
        Me.ComputeGroup.TabIndex = 3
        Me.ComputeGroup.TabStop = False
        Me.ComputeGroup.Text = "Computation Type"
        '
        'PercentilesButton
        '
        Me.PercentilesButton.Checked = True
        Me.PercentilesButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentilesButton.Location = New System.Drawing.Point(11, 27)
        Me.PercentilesButton.Name = "PercentilesButton"
        Me.PercentilesButton.Size = New System.Drawing.Size(178, 24)
        Me.PercentilesButton.TabIndex = 1
        Me.PercentilesButton.TabStop = True
        Me.PercentilesButton.Text = "Percentiles"
        '
        'PercentofNormalButton
        '
        Me.PercentofNormalButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentofNormalButton.Location = New System.Drawing.Point(11, 61)
        Me.PercentofNormalButton.Name = "PercentofNormalButton"
        Me.PercentofNormalButton.Size = New System.Drawing.Size(178, 24)
        Me.PercentofNormalButton.TabIndex = 2
        Me.PercentofNormalButton.Text = "Percent of Normal"
        '
        'ComputationType
        '
        Me.ComputationType.Controls.Add(Me.EndMonth)
        Me.ComputationType.Controls.Add(Me.StartMonth)
        Me.ComputationType.Controls.Add(Me.CheckDec)
        Me.ComputationType.Controls.Add(Me.CheckNov)
        Me.ComputationType.Controls.Add(Me.CheckOct)
        Me.ComputationType.Controls.Add(Me.CheckSep)
        Me.ComputationType.Controls.Add(Me.CheckAug)
        Me.ComputationType.Controls.Add(Me.CheckJul)
        Me.ComputationType.Controls.Add(Me.CheckJun)
        Me.ComputationType.Controls.Add(Me.CheckMay)
        Me.ComputationType.Controls.Add(Me.CheckApr)
        Me.ComputationType.Controls.Add(Me.CheckMar)
        Me.ComputationType.Controls.Add(Me.CheckFeb)
        Me.ComputationType.Controls.Add(Me.CheckJan)
        Me.ComputationType.Controls.Add(Me.ComputeMonth)
        Me.ComputationType.Controls.Add(Me.ComputeRange)
        Me.ComputationType.Location = New System.Drawing.Point(195, 21)
        Me.ComputationType.Name = "ComputationType"
        Me.ComputationType.Size = New System.Drawing.Size(381, 156)
        Me.ComputationType.TabIndex = 51
        '
        'EndMonth
        '
        Me.EndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EndMonth.Enabled = False
        Me.EndMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndMonth.Items.AddRange(New Object() {"End Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.EndMonth.Location = New System.Drawing.Point(228, 125)
        Me.EndMonth.Name = "EndMonth"
        Me.EndMonth.Size = New System.Drawing.Size(136, 24)
        Me.EndMonth.TabIndex = 17
        '
        'StartMonth
        '
        Me.StartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StartMonth.Enabled = False
        Me.StartMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartMonth.Items.AddRange(New Object() {"Start Month", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.StartMonth.Location = New System.Drawing.Point(63, 125)
        Me.StartMonth.Name = "StartMonth"
        Me.StartMonth.Size = New System.Drawing.Size(136, 24)
        Me.StartMonth.TabIndex = 16
        '
        'CheckDec
        '
        Me.CheckDec.AutoSize = True
        Me.CheckDec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckDec.Location = New System.Drawing.Point(317, 68)
        Me.CheckDec.Name = "CheckDec"
        Me.CheckDec.Size = New System.Drawing.Size(50, 20)
        Me.CheckDec.TabIndex = 15
        Me.CheckDec.Text = "Dec"
        Me.CheckDec.UseVisualStyleBackColor = True
        '
        'CheckNov
        '
        Me.CheckNov.AutoSize = True
        Me.CheckNov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNov.Location = New System.Drawing.Point(263, 68)
        Me.CheckNov.Name = "CheckNov"
        Me.CheckNov.Size = New System.Drawing.Size(48, 20)
        Me.CheckNov.TabIndex = 14
        Me.CheckNov.Text = "Nov"
        Me.CheckNov.UseVisualStyleBackColor = True
        '
        'CheckOct
        '
        Me.CheckOct.AutoSize = True
        Me.CheckOct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOct.Location = New System.Drawing.Point(213, 68)
        Me.CheckOct.Name = "CheckOct"
        Me.CheckOct.Size = New System.Drawing.Size(48, 20)
        Me.CheckOct.TabIndex = 13
        Me.CheckOct.Text = "Oct"
        Me.CheckOct.UseVisualStyleBackColor = True
        '
        'CheckSep
        '
        Me.CheckSep.AutoSize = True
        Me.CheckSep.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSep.Location = New System.Drawing.Point(163, 68)
        Me.CheckSep.Name = "CheckSep"
        Me.CheckSep.Size = New System.Drawing.Size(50, 20)
        Me.CheckSep.TabIndex = 12
        Me.CheckSep.Text = "Sep"
        Me.CheckSep.UseVisualStyleBackColor = True
        '
        'CheckAug
        '
        Me.CheckAug.AutoSize = True
        Me.CheckAug.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAug.Location = New System.Drawing.Point(113, 68)
        Me.CheckAug.Name = "CheckAug"
        Me.CheckAug.Size = New System.Drawing.Size(50, 20)
        Me.CheckAug.TabIndex = 11
        Me.CheckAug.Text = "Aug"
        Me.CheckAug.UseVisualStyleBackColor = True
        '
        'CheckJul
        '
        Me.CheckJul.AutoSize = True
        Me.CheckJul.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJul.Location = New System.Drawing.Point(63, 68)
        Me.CheckJul.Name = "CheckJul"
        Me.CheckJul.Size = New System.Drawing.Size(43, 20)
        Me.CheckJul.TabIndex = 10
        Me.CheckJul.Text = "Jul"
        Me.CheckJul.UseVisualStyleBackColor = True
        '
        'CheckJun
        '
        Me.CheckJun.AutoSize = True
        Me.CheckJun.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJun.Location = New System.Drawing.Point(317, 37)
        Me.CheckJun.Name = "CheckJun"
        Me.CheckJun.Size = New System.Drawing.Size(47, 20)
        Me.CheckJun.TabIndex = 9
        Me.CheckJun.Text = "Jun"
        Me.CheckJun.UseVisualStyleBackColor = True
        '
        'CheckMay
        '
        Me.CheckMay.AutoSize = True
        Me.CheckMay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMay.Location = New System.Drawing.Point(263, 37)
        Me.CheckMay.Name = "CheckMay"
        Me.CheckMay.Size = New System.Drawing.Size(52, 20)
        Me.CheckMay.TabIndex = 8
        Me.CheckMay.Text = "May"
        Me.CheckMay.UseVisualStyleBackColor = True
        '
        'CheckApr
        '
        Me.CheckApr.AutoSize = True
        Me.CheckApr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckApr.Location = New System.Drawing.Point(213, 37)
        Me.CheckApr.Name = "CheckApr"
        Me.CheckApr.Size = New System.Drawing.Size(47, 20)
        Me.CheckApr.TabIndex = 7
        Me.CheckApr.Text = "Apr"
        Me.CheckApr.UseVisualStyleBackColor = True
        '
        'CheckMar
        '
        Me.CheckMar.AutoSize = True
        Me.CheckMar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMar.Location = New System.Drawing.Point(163, 37)
        Me.CheckMar.Name = "CheckMar"
        Me.CheckMar.Size = New System.Drawing.Size(49, 20)
        Me.CheckMar.TabIndex = 6
        Me.CheckMar.Text = "Mar"
        Me.CheckMar.UseVisualStyleBackColor = True
        '
        'CheckFeb
        '
        Me.CheckFeb.AutoSize = True
        Me.CheckFeb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFeb.Location = New System.Drawing.Point(113, 37)
        Me.CheckFeb.Name = "CheckFeb"
        Me.CheckFeb.Size = New System.Drawing.Size(49, 20)
        Me.CheckFeb.TabIndex = 5
        Me.CheckFeb.Text = "Feb"
        Me.CheckFeb.UseVisualStyleBackColor = True
        '
        'CheckJan
        '
        Me.CheckJan.AutoSize = True
        Me.CheckJan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckJan.Location = New System.Drawing.Point(63, 37)
        Me.CheckJan.Name = "CheckJan"
        Me.CheckJan.Size = New System.Drawing.Size(47, 20)
        Me.CheckJan.TabIndex = 4
        Me.CheckJan.Text = "Jan"
        Me.CheckJan.UseVisualStyleBackColor = True
        '
        'ComputeMonth
        '
        Me.ComputeMonth.Checked = True
        Me.ComputeMonth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeMonth.Location = New System.Drawing.Point(13, 6)
        Me.ComputeMonth.Name = "ComputeMonth"
        Me.ComputeMonth.Size = New System.Drawing.Size(147, 24)
        Me.ComputeMonth.TabIndex = 3
        Me.ComputeMonth.TabStop = True
        Me.ComputeMonth.Text = "Compute By Month:"
        '
        'ComputeRange
        '
        Me.ComputeRange.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeRange.Location = New System.Drawing.Point(13, 95)
        Me.ComputeRange.Name = "ComputeRange"
        Me.ComputeRange.Size = New System.Drawing.Size(147, 24)
        Me.ComputeRange.TabIndex = 18
        Me.ComputeRange.Text = "Compute By Range:"
        '
        'ModernInputGroup
        '
        Me.ModernInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.ModernInputGroup.Controls.Add(Me.ModPrecipColumn)
        Me.ModernInputGroup.Controls.Add(Me.ModPrecipColumn_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernSelect_Button)
        Me.ModernInputGroup.Controls.Add(Me.ModDataRowStart)
        Me.ModernInputGroup.Controls.Add(Me.ModDataRowStart_Label)
        Me.ModernInputGroup.Controls.Add(Me.ModernFileLocation)
        Me.ModernInputGroup.Controls.Add(Me.ModernLocation_Label)
        Me.ModernInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernInputGroup.Location = New System.Drawing.Point(12, 142)
        Me.ModernInputGroup.Name = "ModernInputGroup"
        Me.ModernInputGroup.Size = New System.Drawing.Size(584, 127)
        Me.ModernInputGroup.TabIndex = 2
        Me.ModernInputGroup.TabStop = False
        Me.ModernInputGroup.Text = "Modern Normal Precipitation Input"
        '
        'ModPrecipColumn
        '
        Me.ModPrecipColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModPrecipColumn.Location = New System.Drawing.Point(272, 94)
        Me.ModPrecipColumn.Name = "ModPrecipColumn"
        Me.ModPrecipColumn.Size = New System.Drawing.Size(56, 22)
        Me.ModPrecipColumn.TabIndex = 3
        '
        'ModPrecipColumn_Label
        '
        Me.ModPrecipColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModPrecipColumn_Label.Location = New System.Drawing.Point(8, 94)
        Me.ModPrecipColumn_Label.Name = "ModPrecipColumn_Label"
        Me.ModPrecipColumn_Label.Size = New System.Drawing.Size(252, 24)
        Me.ModPrecipColumn_Label.TabIndex = 48
        Me.ModPrecipColumn_Label.Text = "Modern Precipitation Data Column:"
        Me.ModPrecipColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernSelect_Button
        '
        Me.ModernSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.ModernSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.ModernSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ModernSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernSelect_Button.Location = New System.Drawing.Point(432, 25)
        Me.ModernSelect_Button.Name = "ModernSelect_Button"
        Me.ModernSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.ModernSelect_Button.TabIndex = 1
        Me.ModernSelect_Button.Text = "Browse..."
        Me.ModernSelect_Button.UseVisualStyleBackColor = False
        '
        'ModDataRowStart
        '
        Me.ModDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModDataRowStart.Location = New System.Drawing.Point(272, 60)
        Me.ModDataRowStart.Name = "ModDataRowStart"
        Me.ModDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.ModDataRowStart.TabIndex = 2
        '
        'ModDataRowStart_Label
        '
        Me.ModDataRowStart_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModDataRowStart_Label.Location = New System.Drawing.Point(8, 59)
        Me.ModDataRowStart_Label.Name = "ModDataRowStart_Label"
        Me.ModDataRowStart_Label.Size = New System.Drawing.Size(201, 24)
        Me.ModDataRowStart_Label.TabIndex = 46
        Me.ModDataRowStart_Label.Text = "Modern Start Row:"
        Me.ModDataRowStart_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ModernFileLocation
        '
        Me.ModernFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernFileLocation.Location = New System.Drawing.Point(141, 26)
        Me.ModernFileLocation.Name = "ModernFileLocation"
        Me.ModernFileLocation.ReadOnly = True
        Me.ModernFileLocation.Size = New System.Drawing.Size(282, 22)
        Me.ModernFileLocation.TabIndex = 7
        Me.ModernFileLocation.TabStop = False
        '
        'ModernLocation_Label
        '
        Me.ModernLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModernLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.ModernLocation_Label.Name = "ModernLocation_Label"
        Me.ModernLocation_Label.Size = New System.Drawing.Size(127, 24)
        Me.ModernLocation_Label.TabIndex = 6
        Me.ModernLocation_Label.Text = "Modern Normal File:"
        Me.ModernLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrecipInputGroup
        '
        Me.PrecipInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PrecipInputGroup.Controls.Add(Me.HistPrecipColumn)
        Me.PrecipInputGroup.Controls.Add(Me.HistPrecipColumn_Label)
        Me.PrecipInputGroup.Controls.Add(Me.HistDataRowStart)
        Me.PrecipInputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.PrecipInputGroup.Controls.Add(Me.FileSelect_Button)
        Me.PrecipInputGroup.Controls.Add(Me.FileLocation_Label)
        Me.PrecipInputGroup.Controls.Add(Me.HistoricalFileLocation)
        Me.PrecipInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.PrecipInputGroup.Name = "PrecipInputGroup"
        Me.PrecipInputGroup.Size = New System.Drawing.Size(584, 124)
        Me.PrecipInputGroup.TabIndex = 1
        Me.PrecipInputGroup.TabStop = False
        Me.PrecipInputGroup.Text = "Historical Precipitation Input"
        '
        'HistPrecipColumn
        '
        Me.HistPrecipColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistPrecipColumn.Location = New System.Drawing.Point(272, 91)
        Me.HistPrecipColumn.Name = "HistPrecipColumn"
        Me.HistPrecipColumn.Size = New System.Drawing.Size(56, 22)
        Me.HistPrecipColumn.TabIndex = 3
        '
        'HistPrecipColumn_Label
        '
        Me.HistPrecipColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistPrecipColumn_Label.Location = New System.Drawing.Point(8, 91)
        Me.HistPrecipColumn_Label.Name = "HistPrecipColumn_Label"
        Me.HistPrecipColumn_Label.Size = New System.Drawing.Size(252, 24)
        Me.HistPrecipColumn_Label.TabIndex = 44
        Me.HistPrecipColumn_Label.Text = "Historical Precipitation Data Column:"
        Me.HistPrecipColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistDataRowStart
        '
        Me.HistDataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistDataRowStart.Location = New System.Drawing.Point(272, 58)
        Me.HistDataRowStart.Name = "HistDataRowStart"
        Me.HistDataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.HistDataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 57)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(252, 24)
        Me.HeaderRows_Label.TabIndex = 35
        Me.HeaderRows_Label.Text = "Historical Start Row:"
        Me.HeaderRows_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileSelect_Button
        '
        Me.FileSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSelect_Button.Location = New System.Drawing.Point(432, 24)
        Me.FileSelect_Button.Name = "FileSelect_Button"
        Me.FileSelect_Button.Size = New System.Drawing.Size(144, 24)
        Me.FileSelect_Button.TabIndex = 1
        Me.FileSelect_Button.Text = "Browse..."
        Me.FileSelect_Button.UseVisualStyleBackColor = False
        '
        'FileLocation_Label
        '
        Me.FileLocation_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocation_Label.Location = New System.Drawing.Point(8, 24)
        Me.FileLocation_Label.Name = "FileLocation_Label"
        Me.FileLocation_Label.Size = New System.Drawing.Size(127, 24)
        Me.FileLocation_Label.TabIndex = 2
        Me.FileLocation_Label.Text = "Historical Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HistoricalFileLocation
        '
        Me.HistoricalFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HistoricalFileLocation.Location = New System.Drawing.Point(141, 25)
        Me.HistoricalFileLocation.Name = "HistoricalFileLocation"
        Me.HistoricalFileLocation.ReadOnly = True
        Me.HistoricalFileLocation.Size = New System.Drawing.Size(282, 22)
        Me.HistoricalFileLocation.TabIndex = 1
        Me.HistoricalFileLocation.TabStop = False
        '
        'EntryError
        '
        Me.EntryError.ContainerControl = Me
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'PrecipPercent
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(610, 680)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.PrecipInputGroup)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.ModernInputGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.ComputeGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.PrecipOutputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "precippercent.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrecipPercent"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compute Precipitation Percentages"
        Me.PrecipOutputGroup.ResumeLayout(False)
        Me.PrecipOutputGroup.PerformLayout()
        Me.ComputeGroup.ResumeLayout(False)
        Me.ComputationType.ResumeLayout(False)
        Me.ComputationType.PerformLayout()
        Me.ModernInputGroup.ResumeLayout(False)
        Me.ModernInputGroup.PerformLayout()
        Me.PrecipInputGroup.ResumeLayout(False)
        Me.PrecipInputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
    Friend WithEvents Run As System.Windows.Forms.Button
    Friend WithEvents Percent100 As System.Windows.Forms.Label
    Friend WithEvents Percent0 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents PrecipOutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FileOutput_Button As System.Windows.Forms.Button
    Friend WithEvents FileOutputLocation_Label As System.Windows.Forms.Label
    Friend WithEvents OutputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents HeaderInfo_Label As System.Windows.Forms.Label
    Friend WithEvents HeaderInfo As System.Windows.Forms.TextBox
    Friend WithEvents ComputeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ModernInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ModernSelect_Button As System.Windows.Forms.Button
    Friend WithEvents ModDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents ModDataRowStart_Label As System.Windows.Forms.Label
    Friend WithEvents ModernFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents ModernLocation_Label As System.Windows.Forms.Label
    Friend WithEvents PrecipInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HistPrecipColumn As System.Windows.Forms.TextBox
    Friend WithEvents HistPrecipColumn_Label As System.Windows.Forms.Label
    Friend WithEvents HistDataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents HistoricalFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents ModPrecipColumn As System.Windows.Forms.TextBox
    Friend WithEvents ModPrecipColumn_Label As System.Windows.Forms.Label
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
    Friend WithEvents CheckApr As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFeb As System.Windows.Forms.CheckBox
    Friend WithEvents CheckJan As System.Windows.Forms.CheckBox
    Friend WithEvents ComputeMonth As System.Windows.Forms.RadioButton
    Friend WithEvents ComputeRange As System.Windows.Forms.RadioButton
    Friend WithEvents PercentilesButton As System.Windows.Forms.RadioButton
    Friend WithEvents PercentofNormalButton As System.Windows.Forms.RadioButton
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
