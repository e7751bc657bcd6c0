' Stand-in for the LineaHorizontal control library, which can't be had here: a horizontal line drawn in ColorLinea.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.LineaHorizontal

    Public Class LineaHorizontal
        Inherits Control

        Public Property ColorLinea As Color = Color.Black

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using lapiz As New Pen(ColorLinea)
                e.Graphics.DrawLine(lapiz, 0, Height \ 2, Width, Height \ 2)
            End Using
        End Sub
    End Class
End Namespace
