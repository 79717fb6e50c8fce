<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntTempRangeFig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IntTempRangeFig))
        Me.CopyBitmap = New System.Windows.Forms.Button
        Me.PrintChart = New System.Windows.Forms.Button
        Me.SaveChart = New System.Windows.Forms.Button
        Me.CopyMetafile = New System.Windows.Forms.Button
        Me.Plot = New System.Windows.Forms.Button
        Me.Months = New System.Windows.Forms.ComboBox
        Me.MonthPlot_Label = New System.Windows.Forms.Label
        Me.RangeChart = New ZedGraph.ZedGraphControl
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'CopyBitmap
        '
        Me.CopyBitmap.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyBitmap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyBitmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmap.Location = New System.Drawing.Point(486, 526)
        Me.CopyBitmap.Name = "CopyBitmap"
        Me.CopyBitmap.Size = New System.Drawing.Size(144, 32)
        Me.CopyBitmap.TabIndex = 3
        Me.CopyBitmap.Text = "Copy As Bitmap"
        Me.CopyBitmap.UseVisualStyleBackColor = False
        '
        'PrintChart
        '
        Me.PrintChart.BackColor = System.Drawing.Color.Gainsboro
        Me.PrintChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.PrintChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintChart.Location = New System.Drawing.Point(641, 566)
        Me.PrintChart.Name = "PrintChart"
        Me.PrintChart.Size = New System.Drawing.Size(144, 32)
        Me.PrintChart.TabIndex = 6
        Me.PrintChart.Text = "Print..."
        Me.PrintChart.UseVisualStyleBackColor = False
        '
        'SaveChart
        '
        Me.SaveChart.BackColor = System.Drawing.Color.Gainsboro
        Me.SaveChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.SaveChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveChart.Location = New System.Drawing.Point(486, 566)
        Me.SaveChart.Name = "SaveChart"
        Me.SaveChart.Size = New System.Drawing.Size(144, 32)
        Me.SaveChart.TabIndex = 5
        Me.SaveChart.Text = "Save As..."
        Me.SaveChart.UseVisualStyleBackColor = False
        '
        'CopyMetafile
        '
        Me.CopyMetafile.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyMetafile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyMetafile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyMetafile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyMetafile.Location = New System.Drawing.Point(641, 526)
        Me.CopyMetafile.Name = "CopyMetafile"
        Me.CopyMetafile.Size = New System.Drawing.Size(144, 32)
        Me.CopyMetafile.TabIndex = 4
        Me.CopyMetafile.Text = "Copy As Metafile"
        Me.CopyMetafile.UseVisualStyleBackColor = False
        '
        'Plot
        '
        Me.Plot.BackColor = System.Drawing.Color.Gainsboro
        Me.Plot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Plot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plot.Location = New System.Drawing.Point(18, 566)
        Me.Plot.Name = "Plot"
        Me.Plot.Size = New System.Drawing.Size(144, 32)
        Me.Plot.TabIndex = 2
        Me.Plot.Text = "Plot"
        Me.Plot.UseVisualStyleBackColor = False
        '
        'Months
        '
        Me.Months.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Months.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Months.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.Months.Location = New System.Drawing.Point(140, 531)
        Me.Months.Name = "Months"
        Me.Months.Size = New System.Drawing.Size(136, 24)
        Me.Months.TabIndex = 1
        '
        'MonthPlot_Label
        '
        Me.MonthPlot_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MonthPlot_Label.AutoSize = True
        Me.MonthPlot_Label.BackColor = System.Drawing.Color.Transparent
        Me.MonthPlot_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthPlot_Label.Location = New System.Drawing.Point(15, 538)
        Me.MonthPlot_Label.Name = "MonthPlot_Label"
        Me.MonthPlot_Label.Size = New System.Drawing.Size(113, 16)
        Me.MonthPlot_Label.TabIndex = 13
        Me.MonthPlot_Label.Text = "Displayed Month"
        '
        'RangeChart
        '
        Me.RangeChart.IsShowCopyMessage = False
        Me.RangeChart.Location = New System.Drawing.Point(12, 12)
        Me.RangeChart.Name = "RangeChart"
        Me.RangeChart.ScrollGrace = 0
        Me.RangeChart.ScrollMaxX = 0
        Me.RangeChart.ScrollMaxY = 0
        Me.RangeChart.ScrollMaxY2 = 0
        Me.RangeChart.ScrollMinX = 0
        Me.RangeChart.ScrollMinY = 0
        Me.RangeChart.ScrollMinY2 = 0
        Me.RangeChart.Size = New System.Drawing.Size(769, 500)
        Me.RangeChart.TabIndex = 10
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'IntTempRangeFig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(795, 610)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.PrintChart)
        Me.Controls.Add(Me.RangeChart)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.MonthPlot_Label)
        Me.Controls.Add(Me.CopyMetafile)
        Me.Controls.Add(Me.Months)
        Me.Controls.Add(Me.Plot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "inttemprange.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IntTempRangeFig"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Series of Interhourly Temperature Range"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Plot As System.Windows.Forms.Button
    Friend WithEvents Months As System.Windows.Forms.ComboBox
    Friend WithEvents MonthPlot_Label As System.Windows.Forms.Label
    Friend WithEvents RangeChart As ZedGraph.ZedGraphControl
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
