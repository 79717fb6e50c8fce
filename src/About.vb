Public Class About

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Drawing2D.LinearGradientBrush
        ' Diagonal gradient from white at top left to slate grey at bottom right; the labels are
        ' transparent so they show it.
        g = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(g, Me.ClientRectangle)
        g.Dispose()
    End Sub

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Helpful Help Files
        SyriZaHelp.HelpNamespace = SyriZaUG

        'Set Version LB
        Dim lastVersionIndex As Integer
        lastVersionIndex = Application.ProductVersion.LastIndexOfAny(CType(".", Char()))
        ProgramVersion.Text = "Version " & Application.ProductVersion.Remove(lastVersionIndex)
        ProgramCopyright.Text = My.Application.Info.Copyright & " " & Application.CompanyName

    End Sub

    Private Sub ProgramWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ProgramWebsite.LinkClicked
        System.Diagnostics.Process.Start("http://www.sample-software.example/programs/syriza/")
    End Sub

    Private Sub About_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Clears the open flag once the window has closed.
        AboutDisp = 0
    End Sub

End Class
