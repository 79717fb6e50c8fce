' Checks once whether a newer release is published and shows the result on this form. Load
' prepares help and the working directory, and the first UpdateTimer tick compares the running
' product version, minus its last dotted part, with the first line of a version file fetched over
' HTTP. A mismatch reveals two links that open web pages in the default handler. OnPaint draws the
' gradient background on every repaint.
Imports System.IO
Imports System.Net

Public Class Update
    ''' <summary>
    ''' Load sets this to 0, and the first tick sets it to 1, so every later tick returns at once.
    ''' </summary>
    Private RunOnce As Integer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The gradient runs diagonally from white at the top-left corner to slate gray at the
        ' bottom-right, across the whole client area.
        Dim lgBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.ClientSize.Width, Me.ClientSize.Height), Color.White, Color.LightSlateGray)
        e.Graphics.FillRectangle(lgBrush, Me.ClientRectangle)
        lgBrush.Dispose()
    End Sub
    
    Private Sub Update_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyriZaHelp.HelpNamespace = SyriZaUG
        RunOnce = 0
        ' This changes the current directory for the whole process, so relative paths anywhere in
        ' the program resolve from here.
        Directory.SetCurrentDirectory(SyriZaDirectory)
    End Sub
    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        If RunOnce = 1 Then
            Exit Sub
        End If
        ' This is set before the download, so a failed check is not retried on later ticks.
        RunOnce = 1
        
        'Determine which version of ZALVEBEX Tools the user has installed
        Dim i As Integer
        i = System.Windows.Forms.Application.ProductVersion.LastIndexOfAny(".")

        Dim InstalledVersion As String
        InstalledVersion = System.Windows.Forms.Application.ProductVersion.Remove(i)
        InstalledVersion_Label.Text = "Installed Version:  " & InstalledVersion

        'Determine which version of ZALVEBEX Tools is the most recent
        Dim LatestVersion As String
        ' This stays "NA" if the download fails.
        LatestVersion_Label.Text = "Latest Version:  NA"

        Dim webClient As New System.Net.WebClient
        Try
            'Download version file that has the lastest version
            Using result As System.IO.Stream = webClient.OpenRead("http://www.updates.example/programs/syriza/version.dat")
            Using Reader As New StreamReader(result)

            'Read and store the lastest version.  Release the versions file
            LatestVersion = Reader.ReadLine
            result.Close()
            Reader.Close()
            End Using
            End Using

        Catch UpdateError As Exception
            ' Any exception from opening or reading the file lands here. Exit Sub skips the
            ' comparison, but Finally still disposes the client.
            MsgBox("ZALVEBEX Tools is unable to connect to updates.example.  This could be because:  1) your firewall is not allowing the file ""ZALVEBEX Tools.exe"" to access the Internet, 2) updates.example is temporarily unavailable, or 3) your computer is not connected to the Internet.  Check your Internet connection and any firewall and try again or try again in a few hours.", MsgBoxStyle.Critical, "ZALVEBEX Tools - Update")
            UpdateInfo_Label.ForeColor = Color.DarkRed
            UpdateInfo_Label.Text = "ZALVEBEX Tools failed to check for an update."
            Exit Sub
        Finally
            webClient.Dispose()
        End Try

        'Compare the two versions
        If LatestVersion <> InstalledVersion Then
            LatestVersion_Label.ForeColor = Color.DarkRed
            LatestVersion_Label.Text = "Latest Version:  " & LatestVersion
            UpdateInfo_Label.Text = "An update is available.  Click on the links below for details about the new version and to download it."
            UpdateDetails.Visible = True
            DownloadUpdate.Visible = True
        Else
            LatestVersion_Label.ForeColor = Color.DarkGreen
            LatestVersion_Label.Text = "Latest Version:  " & LatestVersion
            UpdateInfo_Label.Text = "There are no updates available.  You are running the latest version of ZALVEBEX Tools."
        End If
    End Sub
    Private Sub UpdateDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UpdateDetails.LinkClicked
        System.Diagnostics.Process.Start("http://www.updates.example/programs/syriza/history.html")
    End Sub
    Private Sub DownloadUpdate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DownloadUpdate.LinkClicked
        System.Diagnostics.Process.Start("http://www.updates.example/programs/syriza/upgrade.html")
    End Sub
    Private Sub Update_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        UpdateDisp = 0
    End Sub
End Class
