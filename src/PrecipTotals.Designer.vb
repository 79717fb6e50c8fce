<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrecipTotals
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrecipTotals))
        Me.BackgroundRun = New System.ComponentModel.BackgroundWorker
        Me.Status_Label = New System.Windows.Forms.Label
        Me.Run = New System.Windows.Forms.Button
        Me.Percent100 = New System.Windows.Forms.Label
        Me.Percent0 = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.PrecipOutputGroup = New System.Windows.Forms.GroupBox
        Me.FileOutput_Button = New System.Windows.Forms.Button
        Me.FileOutputLocation_Label = New System.Windows.Forms.Label
        Me.OutputFileLocation = New System.Windows.Forms.TextBox
        Me.HeaderInfo_Label = New System.Windows.Forms.Label
        Me.HeaderInfo = New System.Windows.Forms.TextBox
        Me.CalculationGroup = New System.Windows.Forms.GroupBox
        Me.ComputationType = New System.Windows.Forms.Panel
        Me.EndMonth = New System.Windows.Forms.ComboBox
        Me.StartMonth = New System.Windows.Forms.ComboBox
        Me.CheckDec = New System.Windows.Forms.CheckBox
        Me.CheckNov = New System.Windows.Forms.CheckBox
        Me.CheckOct = New System.Windows.Forms.CheckBox
        Me.CheckSep = New System.Windows.Forms.CheckBox
        Me.CheckAug = New System.Windows.Forms.CheckBox
        Me.CheckJul = New System.Windows.Forms.CheckBox
        Me.CheckJun = New System.Windows.Forms.CheckBox
        Me.CheckMay = New System.Windows.Forms.CheckBox
        Me.CheckApr = New System.Windows.Forms.CheckBox
        Me.CheckMar = New System.Windows.Forms.CheckBox
        Me.CheckFeb = New System.Windows.Forms.CheckBox
        Me.CheckJan = New System.Windows.Forms.CheckBox
        Me.ComputeMonth = New System.Windows.Forms.RadioButton
        Me.ComputeRange = New System.Windows.Forms.RadioButton
        Me.PrecipCount_Label = New System.Windows.Forms.Label
        Me.Minus1Check = New System.Windows.Forms.CheckBox
        Me.PrecipCount = New System.Windows.Forms.TextBox
        Me.Values_Label = New System.Windows.Forms.Label
        Me.PrecipInputGroup = New System.Windows.Forms.GroupBox
        Me.ErrorColumn = New System.Windows.Forms.TextBox
        Me.ErrorColumn_Label = New System.Windows.Forms.Label
        Me.ErrorBars = New System.Windows.Forms.CheckBox
        Me.PrecipType_Label = New System.Windows.Forms.Label
        Me.MonthlyPrecipButton = New System.Windows.Forms.RadioButton
        Me.DailyPrecipButton = New System.Windows.Forms.RadioButton
        Me.PrecipColumn = New System.Windows.Forms.TextBox
        Me.PrecipColumn_Label = New System.Windows.Forms.Label
        Me.DataRowStart = New System.Windows.Forms.TextBox
        Me.HeaderRows_Label = New System.Windows.Forms.Label
        Me.FileSelect_Button = New System.Windows.Forms.Button
        Me.FileLocation_Label = New System.Windows.Forms.Label
        Me.InputFileLocation = New System.Windows.Forms.TextBox
        Me.EntryError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.PrecipOutputGroup.SuspendLayout()
        Me.CalculationGroup.SuspendLayout()
        Me.ComputationType.SuspendLayout()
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
        Me.Status_Label.Location = New System.Drawing.Point(7, 542)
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
        Me.Run.Location = New System.Drawing.Point(279, 466)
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
        Me.Percent100.Location = New System.Drawing.Point(653, 511)
        Me.Percent100.Name = "Percent100"
        Me.Percent100.Size = New System.Drawing.Size(42, 24)
        Me.Percent100.TabIndex = 21
        Me.Percent100.Text = "100%"
        Me.Percent100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Percent0
        '
        Me.Percent0.BackColor = System.Drawing.Color.Transparent
        Me.Percent0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent0.Location = New System.Drawing.Point(4, 511)
        Me.Percent0.Name = "Percent0"
        Me.Percent0.Size = New System.Drawing.Size(32, 24)
        Me.Percent0.TabIndex = 20
        Me.Percent0.Text = "0%"
        Me.Percent0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(42, 511)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(607, 23)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 19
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
        Me.PrecipOutputGroup.Location = New System.Drawing.Point(12, 359)
        Me.PrecipOutputGroup.Name = "PrecipOutputGroup"
        Me.PrecipOutputGroup.Size = New System.Drawing.Size(677, 94)
        Me.PrecipOutputGroup.TabIndex = 3
        Me.PrecipOutputGroup.TabStop = False
        Me.PrecipOutputGroup.Text = "Precipitation Output"
        '
        'FileOutput_Button
        '
        Me.FileOutput_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileOutput_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileOutput_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileOutput_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOutput_Button.Location = New System.Drawing.Point(522, 25)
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
        Me.OutputFileLocation.Size = New System.Drawing.Size(343, 22)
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
        Me.HeaderInfo.Size = New System.Drawing.Size(343, 22)
        Me.HeaderInfo.TabIndex = 2
        '
        'CalculationGroup
        '
        Me.CalculationGroup.BackColor = System.Drawing.Color.Transparent
        Me.CalculationGroup.Controls.Add(Me.ComputationType)
        Me.CalculationGroup.Controls.Add(Me.PrecipCount_Label)
        Me.CalculationGroup.Controls.Add(Me.Minus1Check)
        Me.CalculationGroup.Controls.Add(Me.PrecipCount)
        Me.CalculationGroup.Controls.Add(Me.Values_Label)
        Me.CalculationGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculationGroup.Location = New System.Drawing.Point(12, 170)
        Me.CalculationGroup.Name = "CalculationGroup"
        Me.CalculationGroup.Size = New System.Drawing.Size(677, 183)
        Me.CalculationGroup.TabIndex = 2
        Me.CalculationGroup.TabStop = False
        Me.CalculationGroup.Text = "Customize Totals"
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
        Me.ComputationType.Location = New System.Drawing.Point(6, 21)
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
        'PrecipCount_Label
        '
        Me.PrecipCount_Label.AutoSize = True
        Me.PrecipCount_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipCount_Label.Location = New System.Drawing.Point(405, 55)
        Me.PrecipCount_Label.Name = "PrecipCount_Label"
        Me.PrecipCount_Label.Size = New System.Drawing.Size(197, 16)
        Me.PrecipCount_Label.TabIndex = 7
        Me.PrecipCount_Label.Text = "Precipitation Amounts (inches) >"
        '
        'Minus1Check
        '
        Me.Minus1Check.AutoSize = True
        Me.Minus1Check.Checked = True
        Me.Minus1Check.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Minus1Check.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minus1Check.Location = New System.Drawing.Point(408, 79)
        Me.Minus1Check.Name = "Minus1Check"
        Me.Minus1Check.Size = New System.Drawing.Size(126, 20)
        Me.Minus1Check.TabIndex = 5
        Me.Minus1Check.Text = "Include -1 Values"
        Me.Minus1Check.UseVisualStyleBackColor = True
        '
        'PrecipCount
        '
        Me.PrecipCount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipCount.Location = New System.Drawing.Point(609, 52)
        Me.PrecipCount.Name = "PrecipCount"
        Me.PrecipCount.Size = New System.Drawing.Size(56, 22)
        Me.PrecipCount.TabIndex = 4
        Me.PrecipCount.Text = "0.00"
        '
        'Values_Label
        '
        Me.Values_Label.AutoSize = True
        Me.Values_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Values_Label.Location = New System.Drawing.Point(393, 31)
        Me.Values_Label.Name = "Values_Label"
        Me.Values_Label.Size = New System.Drawing.Size(156, 16)
        Me.Values_Label.TabIndex = 4
        Me.Values_Label.Text = "Values to Include in Total:"
        '
        'PrecipInputGroup
        '
        Me.PrecipInputGroup.BackColor = System.Drawing.Color.Transparent
        Me.PrecipInputGroup.Controls.Add(Me.ErrorColumn)
        Me.PrecipInputGroup.Controls.Add(Me.ErrorColumn_Label)
        Me.PrecipInputGroup.Controls.Add(Me.ErrorBars)
        Me.PrecipInputGroup.Controls.Add(Me.PrecipType_Label)
        Me.PrecipInputGroup.Controls.Add(Me.MonthlyPrecipButton)
        Me.PrecipInputGroup.Controls.Add(Me.DailyPrecipButton)
        Me.PrecipInputGroup.Controls.Add(Me.PrecipColumn)
        Me.PrecipInputGroup.Controls.Add(Me.PrecipColumn_Label)
        Me.PrecipInputGroup.Controls.Add(Me.DataRowStart)
        Me.PrecipInputGroup.Controls.Add(Me.HeaderRows_Label)
        Me.PrecipInputGroup.Controls.Add(Me.FileSelect_Button)
        Me.PrecipInputGroup.Controls.Add(Me.FileLocation_Label)
        Me.PrecipInputGroup.Controls.Add(Me.InputFileLocation)
        Me.PrecipInputGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipInputGroup.Location = New System.Drawing.Point(12, 12)
        Me.PrecipInputGroup.Name = "PrecipInputGroup"
        Me.PrecipInputGroup.Size = New System.Drawing.Size(677, 152)
        Me.PrecipInputGroup.TabIndex = 1
        Me.PrecipInputGroup.TabStop = False
        Me.PrecipInputGroup.Text = "Precipitation Input"
        '
        'ErrorColumn
        '
        Me.ErrorColumn.Enabled = False
        Me.ErrorColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.Location = New System.Drawing.Point(610, 91)
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Size = New System.Drawing.Size(56, 22)
        Me.ErrorColumn.TabIndex = 50
        '
        'ErrorColumn_Label
        '
        Me.ErrorColumn_Label.Enabled = False
        Me.ErrorColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn_Label.Location = New System.Drawing.Point(437, 90)
        Me.ErrorColumn_Label.Name = "ErrorColumn_Label"
        Me.ErrorColumn_Label.Size = New System.Drawing.Size(151, 24)
        Me.ErrorColumn_Label.TabIndex = 49
        Me.ErrorColumn_Label.Text = "Error Column Number:"
        Me.ErrorColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorBars
        '
        Me.ErrorBars.AutoSize = True
        Me.ErrorBars.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorBars.Location = New System.Drawing.Point(420, 65)
        Me.ErrorBars.Name = "ErrorBars"
        Me.ErrorBars.Size = New System.Drawing.Size(118, 20)
        Me.ErrorBars.TabIndex = 48
        Me.ErrorBars.Text = "Input Error Bars"
        Me.ErrorBars.UseVisualStyleBackColor = True
        '
        'PrecipType_Label
        '
        Me.PrecipType_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipType_Label.Location = New System.Drawing.Point(8, 121)
        Me.PrecipType_Label.Name = "PrecipType_Label"
        Me.PrecipType_Label.Size = New System.Drawing.Size(218, 24)
        Me.PrecipType_Label.TabIndex = 47
        Me.PrecipType_Label.Text = "Precipitation Data Type:"
        Me.PrecipType_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MonthlyPrecipButton
        '
        Me.MonthlyPrecipButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyPrecipButton.Location = New System.Drawing.Point(311, 121)
        Me.MonthlyPrecipButton.Name = "MonthlyPrecipButton"
        Me.MonthlyPrecipButton.Size = New System.Drawing.Size(83, 24)
        Me.MonthlyPrecipButton.TabIndex = 46
        Me.MonthlyPrecipButton.Text = "Monthly"
        '
        'DailyPrecipButton
        '
        Me.DailyPrecipButton.Checked = True
        Me.DailyPrecipButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyPrecipButton.Location = New System.Drawing.Point(239, 121)
        Me.DailyPrecipButton.Name = "DailyPrecipButton"
        Me.DailyPrecipButton.Size = New System.Drawing.Size(64, 24)
        Me.DailyPrecipButton.TabIndex = 4
        Me.DailyPrecipButton.TabStop = True
        Me.DailyPrecipButton.Text = "Daily"
        '
        'PrecipColumn
        '
        Me.PrecipColumn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipColumn.Location = New System.Drawing.Point(238, 91)
        Me.PrecipColumn.Name = "PrecipColumn"
        Me.PrecipColumn.Size = New System.Drawing.Size(56, 22)
        Me.PrecipColumn.TabIndex = 3
        '
        'PrecipColumn_Label
        '
        Me.PrecipColumn_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrecipColumn_Label.Location = New System.Drawing.Point(8, 91)
        Me.PrecipColumn_Label.Name = "PrecipColumn_Label"
        Me.PrecipColumn_Label.Size = New System.Drawing.Size(218, 24)
        Me.PrecipColumn_Label.TabIndex = 44
        Me.PrecipColumn_Label.Text = "Precipitation Data Column Number:"
        Me.PrecipColumn_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataRowStart
        '
        Me.DataRowStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRowStart.Location = New System.Drawing.Point(238, 59)
        Me.DataRowStart.Name = "DataRowStart"
        Me.DataRowStart.Size = New System.Drawing.Size(56, 22)
        Me.DataRowStart.TabIndex = 2
        '
        'HeaderRows_Label
        '
        Me.HeaderRows_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderRows_Label.Location = New System.Drawing.Point(8, 59)
        Me.HeaderRows_Label.Name = "HeaderRows_Label"
        Me.HeaderRows_Label.Size = New System.Drawing.Size(218, 24)
        Me.HeaderRows_Label.TabIndex = 35
        Me.HeaderRows_Label.Text = "Start Row:"
        Me.HeaderRows_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileSelect_Button
        '
        Me.FileSelect_Button.BackColor = System.Drawing.Color.Gainsboro
        Me.FileSelect_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.FileSelect_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FileSelect_Button.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileSelect_Button.Location = New System.Drawing.Point(522, 24)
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
        Me.FileLocation_Label.Size = New System.Drawing.Size(120, 24)
        Me.FileLocation_Label.TabIndex = 2
        Me.FileLocation_Label.Text = "Input File:"
        Me.FileLocation_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InputFileLocation
        '
        Me.InputFileLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputFileLocation.Location = New System.Drawing.Point(134, 25)
        Me.InputFileLocation.Name = "InputFileLocation"
        Me.InputFileLocation.ReadOnly = True
        Me.InputFileLocation.Size = New System.Drawing.Size(382, 22)
        Me.InputFileLocation.TabIndex = 1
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
        'PrecipTotals
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(704, 564)
        Me.Controls.Add(Me.Status_Label)
        Me.Controls.Add(Me.Run)
        Me.Controls.Add(Me.PrecipInputGroup)
        Me.Controls.Add(Me.Percent100)
        Me.Controls.Add(Me.CalculationGroup)
        Me.Controls.Add(Me.Percent0)
        Me.Controls.Add(Me.PrecipOutputGroup)
        Me.Controls.Add(Me.ProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "preciptotals.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrecipTotals"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compute Precipitation Totals"
        Me.PrecipOutputGroup.ResumeLayout(False)
        Me.PrecipOutputGroup.PerformLayout()
        Me.CalculationGroup.ResumeLayout(False)
        Me.CalculationGroup.PerformLayout()
        Me.ComputationType.ResumeLayout(False)
        Me.ComputationType.PerformLayout()
        Me.PrecipInputGroup.ResumeLayout(False)
        Me.PrecipInputGroup.PerformLayout()
        CType(Me.EntryError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents CalculationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrecipCount_Label As System.Windows.Forms.Label
    Friend WithEvents Minus1Check As System.Windows.Forms.CheckBox
    Friend WithEvents PrecipCount As System.Windows.Forms.TextBox
    Friend WithEvents Values_Label As System.Windows.Forms.Label
    Friend WithEvents PrecipInputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrecipType_Label As System.Windows.Forms.Label
    Friend WithEvents MonthlyPrecipButton As System.Windows.Forms.RadioButton
    Friend WithEvents DailyPrecipButton As System.Windows.Forms.RadioButton
    Friend WithEvents PrecipColumn As System.Windows.Forms.TextBox
    Friend WithEvents PrecipColumn_Label As System.Windows.Forms.Label
    Friend WithEvents DataRowStart As System.Windows.Forms.TextBox
    Friend WithEvents HeaderRows_Label As System.Windows.Forms.Label
    Friend WithEvents FileSelect_Button As System.Windows.Forms.Button
    Friend WithEvents FileLocation_Label As System.Windows.Forms.Label
    Friend WithEvents InputFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents ErrorBars As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorColumn As System.Windows.Forms.TextBox
    Friend WithEvents ErrorColumn_Label As System.Windows.Forms.Label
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
    Friend WithEvents EntryError As System.Windows.Forms.ErrorProvider
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents BackgroundRun As System.ComponentModel.BackgroundWorker
End Class
