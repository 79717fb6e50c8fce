<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenPrecipFig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenPrecipFig))
        Me.CopyBitmap = New System.Windows.Forms.Button
        Me.PrintChart = New System.Windows.Forms.Button
        Me.SaveChart = New System.Windows.Forms.Button
        Me.CopyMetafile = New System.Windows.Forms.Button
        Me.Plot = New System.Windows.Forms.Button
        Me.DisplayedPlot = New System.Windows.Forms.ComboBox
        Me.DisplayedPlot_Label = New System.Windows.Forms.Label
        Me.PrecipChart = New ZedGraph.ZedGraphControl
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'CopyBitmap
        '
        Me.CopyBitmap.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyBitmap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyBitmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmap.Location = New System.Drawing.Point(482, 525)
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
        Me.PrintChart.Location = New System.Drawing.Point(637, 565)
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
        Me.SaveChart.Location = New System.Drawing.Point(482, 565)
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
        Me.CopyMetafile.Location = New System.Drawing.Point(637, 525)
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
        Me.Plot.Location = New System.Drawing.Point(15, 565)
        Me.Plot.Name = "Plot"
        Me.Plot.Size = New System.Drawing.Size(144, 32)
        Me.Plot.TabIndex = 2
        Me.Plot.Text = "Plot"
        Me.Plot.UseVisualStyleBackColor = False
        '
        'DisplayedPlot
        '
        Me.DisplayedPlot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DisplayedPlot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayedPlot.Items.AddRange(New Object() {"All Data", "Winter", "Spring", "Summer", "Fall", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December", "March-August", "April-August", "May-August"})
        Me.DisplayedPlot.Location = New System.Drawing.Point(122, 525)
        Me.DisplayedPlot.Name = "DisplayedPlot"
        Me.DisplayedPlot.Size = New System.Drawing.Size(136, 24)
        Me.DisplayedPlot.TabIndex = 1
        '
        'DisplayedPlot_Label
        '
        Me.DisplayedPlot_Label.AutoSize = True
        Me.DisplayedPlot_Label.BackColor = System.Drawing.Color.Transparent
        Me.DisplayedPlot_Label.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayedPlot_Label.Location = New System.Drawing.Point(12, 528)
        Me.DisplayedPlot_Label.Name = "DisplayedPlot_Label"
        Me.DisplayedPlot_Label.Size = New System.Drawing.Size(103, 16)
        Me.DisplayedPlot_Label.TabIndex = 17
        Me.DisplayedPlot_Label.Text = "Displayed Plot:"
        '
        'PrecipChart
        '
        Me.PrecipChart.IsShowCopyMessage = False
        Me.PrecipChart.Location = New System.Drawing.Point(12, 12)
        Me.PrecipChart.Name = "PrecipChart"
        Me.PrecipChart.ScrollGrace = 0
        Me.PrecipChart.ScrollMaxX = 0
        Me.PrecipChart.ScrollMaxY = 0
        Me.PrecipChart.ScrollMaxY2 = 0
        Me.PrecipChart.ScrollMinX = 0
        Me.PrecipChart.ScrollMinY = 0
        Me.PrecipChart.ScrollMinY2 = 0
        Me.PrecipChart.Size = New System.Drawing.Size(769, 500)
        Me.PrecipChart.TabIndex = 11
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'ScreenPrecipFig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(794, 608)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.PrintChart)
        Me.Controls.Add(Me.PrecipChart)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.DisplayedPlot_Label)
        Me.Controls.Add(Me.CopyMetafile)
        Me.Controls.Add(Me.DisplayedPlot)
        Me.Controls.Add(Me.Plot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "screenprecip.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScreenPrecipFig"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Precipitation Frequency Histogram"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Plot As System.Windows.Forms.Button
    Friend WithEvents DisplayedPlot As System.Windows.Forms.ComboBox
    Friend WithEvents DisplayedPlot_Label As System.Windows.Forms.Label
    Friend WithEvents PrecipChart As ZedGraph.ZedGraphControl
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
