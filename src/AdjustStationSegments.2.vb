Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Math
Partial Public Class AdjustStationSegments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The base call raises the Paint event first, so this fill draws over anything Paint handlers
    ''' put on the form surface. Child controls paint in their own windows and stay visible.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Diagonal gradient from the top-left corner (white) to the bottom-right corner (light
        ' slate gray), sized to the current client area so it stretches with the form.
        Using MyBrush As New Drawing2D.LinearGradientBrush( _
            New Point(0, 0), New Point(ClientSize.Width, ClientSize.Height), _
            Color.White, Color.LightSlateGray)
            e.Graphics.FillRectangle(MyBrush, Me.ClientRectangle)
        End Using
    End Sub
    Private Sub AdjustStationSegments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ChrW(176) yields the degree sign on any system code page, giving labels such as
        ' "°C" without a literal non-ASCII character in the source.
        HistoricalDegC.Text = ChrW(176) & "C"
        HistoricalDegF.Text = ChrW(176) & "F"
        ModernDegC.Text = ChrW(176) & "C"
        ModernDegF.Text = ChrW(176) & "F"
        ' Default observation-time choices. Each index must exist in that combo's Items, or
        ' setting it throws ArgumentOutOfRangeException, so Time1 and Time2 need at least three
        ' items and Time3 at least four.
        Time1.SelectedIndex = 2
        Time2.SelectedIndex = 2
        Time3.SelectedIndex = 3
        ' Set at load so F1 and help buttons resolve against the SyriZaUG help file before the
        ' user can ask for help.
        SyriZaHelp.HelpNamespace = SyriZaUG
    End Sub
End Class
