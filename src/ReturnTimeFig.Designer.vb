<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReturnTimeFig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReturnTimeFig))
        Me.CopyBitmap = New System.Windows.Forms.Button
        Me.PrintChart = New System.Windows.Forms.Button
        Me.SaveChart = New System.Windows.Forms.Button
        Me.CopyMetafile = New System.Windows.Forms.Button
        Me.ProbChart = New ZedGraph.ZedGraphControl
        Me.SyriZaHelp = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'CopyBitmap
        '
        Me.CopyBitmap.BackColor = System.Drawing.Color.Gainsboro
        Me.CopyBitmap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CopyBitmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyBitmap.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyBitmap.Location = New System.Drawing.Point(168, 526)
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
        Me.PrintChart.Location = New System.Drawing.Point(633, 526)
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
        Me.SaveChart.Location = New System.Drawing.Point(478, 526)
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
        Me.CopyMetafile.Location = New System.Drawing.Point(323, 526)
        Me.CopyMetafile.Name = "CopyMetafile"
        Me.CopyMetafile.Size = New System.Drawing.Size(144, 32)
        Me.CopyMetafile.TabIndex = 4
        Me.CopyMetafile.Text = "Copy As Metafile"
        Me.CopyMetafile.UseVisualStyleBackColor = False
        '
        'ProbChart
        '
        Me.ProbChart.IsShowCopyMessage = False
        Me.ProbChart.Location = New System.Drawing.Point(12, 12)
        Me.ProbChart.Name = "ProbChart"
        Me.ProbChart.ScrollGrace = 0
        Me.ProbChart.ScrollMaxX = 0
        Me.ProbChart.ScrollMaxY = 0
        Me.ProbChart.ScrollMaxY2 = 0
        Me.ProbChart.ScrollMinX = 0
        Me.ProbChart.ScrollMinY = 0
        Me.ProbChart.ScrollMinY2 = 0
        Me.ProbChart.Size = New System.Drawing.Size(769, 500)
        Me.ProbChart.TabIndex = 10
        '
        'SyriZaHelp
        '
        Me.SyriZaHelp.HelpNamespace = ""
        '
        'ReturnTimeFig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(794, 571)
        Me.Controls.Add(Me.CopyBitmap)
        Me.Controls.Add(Me.PrintChart)
        Me.Controls.Add(Me.ProbChart)
        Me.Controls.Add(Me.SaveChart)
        Me.Controls.Add(Me.CopyMetafile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.SyriZaHelp.SetHelpKeyword(Me, "returntime.html")
        Me.SyriZaHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReturnTimeFig"
        Me.SyriZaHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Return Time Analysis Probability of Recurrence"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CopyBitmap As System.Windows.Forms.Button
    Friend WithEvents PrintChart As System.Windows.Forms.Button
    Friend WithEvents SaveChart As System.Windows.Forms.Button
    Friend WithEvents CopyMetafile As System.Windows.Forms.Button
    Friend WithEvents ProbChart As ZedGraph.ZedGraphControl
    Friend WithEvents SyriZaHelp As System.Windows.Forms.HelpProvider
End Class
