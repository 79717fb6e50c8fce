' Stand-in for the VbPowerPack library's BlendPanel, BlendFill and BlendStyle, which no package
' registry serves. A BlendPanel is a Panel whose background is a linear gradient from the first
' colour of its Blend to the second, in the Blend's direction.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace VbPowerPack

    ' The values follow System.Drawing.Drawing2D.LinearGradientMode, so 2 is ForwardDiagonal.
    Public Enum BlendStyle
        Horizontal
        Vertical
        ForwardDiagonal
        BackwardDiagonal
    End Enum

    Public Class BlendFill
        Public ReadOnly Style As BlendStyle
        Public ReadOnly StartColor As Color
        Public ReadOnly FinishColor As Color

        Public Sub New(ByVal Style As BlendStyle, ByVal StartColor As Color, ByVal FinishColor As Color)
            Me.Style = Style
            Me.StartColor = StartColor
            Me.FinishColor = FinishColor
        End Sub
    End Class

    Public Class BlendPanel
        Inherits Panel

        Private BlendValue As BlendFill

        Public Sub New()
            ResizeRedraw = True
        End Sub

        Public Property Blend() As BlendFill
            Get
                Return BlendValue
            End Get
            Set(ByVal value As BlendFill)
                BlendValue = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If BlendValue Is Nothing OrElse ClientSize.Width = 0 OrElse ClientSize.Height = 0 Then
                MyBase.OnPaintBackground(e)
                Exit Sub
            End If
            Using Brush As New LinearGradientBrush(ClientRectangle, BlendValue.StartColor, BlendValue.FinishColor, CType(BlendValue.Style, LinearGradientMode))
                e.Graphics.FillRectangle(Brush, ClientRectangle)
            End Using
        End Sub
    End Class

End Namespace
