<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconstructTempFig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconstructTempFig))
        Me.CopyBitmap = New System.Windows.Forms.Button
        Me.PrintChart = New System.Windows.Forms.Button
        Me.SaveChart = New System.Windows.Forms.Button
        Me.CopyMetafile = New System.Windows.Forms.Button
        Me.Plot = New System.Windows.Forms.Button
        Me.PlotType = New System.Windows.Forms.ComboBox
        Me.PlotType_Label = New System.Windows.Forms.Label
        Me.Model = New System.Windows.Forms.ComboBox
        Me.Model_Label = New System.Windows.Forms.Label
        Me.Month = New System.Windows.Forms.ComboBox
        Me.Month_Label = New System.Windows.Forms.Label
        Me.ResidualChart = New ZedGraph.ZedGraphControl
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'CopyBitmap
        '
        Me.CopyBitmap.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyBitmap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyBitmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmap.Location = New System.Drawing.Point(481, 524)
        Me.CopyBitmap.Name = "CopyBitmap"
        Me.CopyBitmap.Size = New System.Drawing.Size(144, 32)
        Me.CopyBitmap.TabIndex = 5
        Me.CopyBitmap.Text = "Copy As Bitmap"
        Me.CopyBitmap.UseVisualStyleBackColor = False
        '
        'PrintChart
        '
        Me.PrintChart.BackColor = System.Drawing.Color.Gainsboro
        Me.PrintChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.PrintChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintChart.Location = New System.Drawing.Point(636, 564)
        Me.PrintChart.Name = "PrintChart"
        Me.PrintChart.Size = New System.Drawing.Size(144, 32)
        Me.PrintChart.TabIndex = 8
        Me.PrintChart.Text = "Print..."
        Me.PrintChart.UseVisualStyleBackColor = False
        '
        'SaveChart
        '
        Me.SaveChart.BackColor = System.Drawing.Color.Gainsboro
        Me.SaveChart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.SaveChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveChart.Location = New System.Drawing.Point(481, 564)
        Me.SaveChart.Name = "SaveChart"
        Me.SaveChart.Size = New System.Drawing.Size(144, 32)
        Me.SaveChart.TabIndex = 7
        Me.SaveChart.Text = "Save As..."
        Me.SaveChart.UseVisualStyleBackColor = False
        '
        'CopyMetafile
        '
        Me.CopyMetafile.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyMetafile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyMetafile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyMetafile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyMetafile.Location = New System.Drawing.Point(636, 524)
        Me.CopyMetafile.Name = "CopyMetafile"
        Me.CopyMetafile.Size = New System.Drawing.Size(144, 32)
        Me.CopyMetafile.TabIndex = 6
        Me.CopyMetafile.Text = "Copy As Metafile"
        Me.CopyMetafile.UseVisualStyleBackColor = False
        '
        'Plot
        '
        Me.Plot.BackColor = System.Drawing.Color.Gainsboro
        Me.Plot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Plot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Plot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plot.Location = New System.Drawing.Point(279, 563)
        Me.Plot.Name = "Plot"
        Me.Plot.Size = New System.Drawing.Size(144, 32)
        Me.Plot.TabIndex = 4
        Me.Plot.Text = "Plot"
        Me.Plot.UseVisualStyleBackColor = False
        '
        'PlotType
        '
        Me.PlotType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PlotType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotType.Items.AddRange(New Object() {"X vs. Y", "Y vs. Y-Hat", "Y-Hat vs. Residuals", "X vs. Residuals"})
        Me.PlotType.Location = New System.Drawing.Point(85, 569)
        Me.PlotType.Name = "PlotType"
        Me.PlotType.Size = New System.Drawing.Size(173, 24)
        Me.PlotType.TabIndex = 3
        '
        'PlotType_Label
        '
        Me.PlotType_Label.AutoSize = True
        Me.PlotType_Label.BackColor = System.Drawing.Color.Transparent
        Me.PlotType_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotType_Label.Location = New System.Drawing.Point(11, 572)
        Me.PlotType_Label.Name = "PlotType_Label"
        Me.PlotType_Label.Size = New System.Drawing.Size(67, 16)
        Me.PlotType_Label.TabIndex = 22
        Me.PlotType_Label.Text = "Plot Type"
        '
        'Model
        '
        Me.Model.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Model.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Model.Items.AddRange(New Object() {"1", "2", "3"})
        Me.Model.Location = New System.Drawing.Point(331, 528)
        Me.Model.Name = "Model"
        Me.Model.Size = New System.Drawing.Size(92, 24)
        Me.Model.TabIndex = 2
        '
        'Model_Label
        '
        Me.Model_Label.AutoSize = True
        Me.Model_Label.BackColor = System.Drawing.Color.Transparent
        Me.Model_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Model_Label.Location = New System.Drawing.Point(276, 531)
        Me.Model_Label.Name = "Model_Label"
        Me.Model_Label.Size = New System.Drawing.Size(47, 16)
        Me.Model_Label.TabIndex = 20
        Me.Model_Label.Text = "Model"
        '
        'Month
        '
        Me.Month.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Month.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Month.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.Month.Location = New System.Drawing.Point(85, 528)
        Me.Month.Name = "Month"
        Me.Month.Size = New System.Drawing.Size(173, 24)
        Me.Month.TabIndex = 1
        '
        'Month_Label
        '
        Me.Month_Label.AutoSize = True
        Me.Month_Label.BackColor = System.Drawing.Color.Transparent
        Me.Month_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Month_Label.Location = New System.Drawing.Point(11, 531)
        Me.Month_Label.Name = "Month_Label"
        Me.Month_Label.Size = New System.Drawing.Size(47, 16)
        Me.Month_Label.TabIndex = 18
        Me.Month_Label.Text = "Month"
        '
        'ResidualChart
        '
        Me.ResidualChart.IsShowCopyMessage = False
        Me.ResidualChart.Location = New System.Drawing.Point(12, 12)
        Me.ResidualChart.Name = "ResidualChart"
        Me.ResidualChart.ScrollGrace = 0
        Me.ResidualChart.ScrollMaxX = 0
        Me.ResidualChart.ScrollMaxY = 0
        Me.ResidualChart.ScrollMaxY2 = 0
        Me.ResidualChart.ScrollMinX = 0
        Me.ResidualChart.ScrollMinY = 0
        Me.ResidualChart.ScrollMinY2 = 0
        Me.ResidualChart.Size = New System.Drawing.Size(769, 500)
        Me.ResidualChart.TabIndex = 11
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'ReconstructTempFig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(796, 607)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.PrintChart)
        Me.Controls.Add(Me.ResidualChart)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.Month_Label)
        Me.Controls.Add(Me.CopyMetafile)
        Me.Controls.Add(Me.Month)
        Me.Controls.Add(Me.Plot)
        Me.Controls.Add(Me.Model_Label)
        Me.Controls.Add(Me.PlotType)
        Me.Controls.Add(Me.Model)
        Me.Controls.Add(Me.PlotType_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "reconstructtemp.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReconstructTempFig"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regression Model Residual Plot"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Plot As System.Windows.Forms.Button
    Friend WithEvents PlotType As System.Windows.Forms.ComboBox
    Friend WithEvents PlotType_Label As System.Windows.Forms.Label
    Friend WithEvents Model As System.Windows.Forms.ComboBox
    Friend WithEvents Model_Label As System.Windows.Forms.Label
    Friend WithEvents Month As System.Windows.Forms.ComboBox
    Friend WithEvents Month_Label As System.Windows.Forms.Label
    Friend WithEvents ResidualChart As ZedGraph.ZedGraphControl
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
