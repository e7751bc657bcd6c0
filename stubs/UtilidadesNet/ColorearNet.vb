' Stand-in for UtilidadesNet.ColorearNet, the outside form colorizer, which can't be had here.
' It colours a form and its controls with one fixed palette, and the Obtener* calls give that palette's colours.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.UtilidadesNet

    Public Class ColorearNet
        Public Sub New(conexion As OleDbConnection, disco As String, procesador As String, formulario As String)
        End Sub

        Public Sub ColorearFormulario(formulario As Control)
            formulario.BackColor = ObtenercolorHijo()
            Colorear(formulario.Controls)
        End Sub

        Private Sub Colorear(controles As Control.ControlCollection)
            For Each control As Control In controles
                If TypeOf control Is Button Then
                    control.BackColor = ObtenercolorFondoBoton()
                    control.ForeColor = Obtenercolorletra()
                ElseIf TypeOf control Is TextBoxBase Then
                    control.BackColor = ObtenercolorTextBox()
                ElseIf TypeOf control Is Label Then
                    control.ForeColor = Obtenercolorletra()
                ElseIf TypeOf control Is Panel OrElse TypeOf control Is GroupBox Then
                    control.BackColor = ObtenercolorNieto()
                End If
                Colorear(control.Controls)
            Next
        End Sub

        Public Function ObtenercolorHijo() As Color
            Return Color.FromArgb(214, 222, 230)
        End Function

        Public Function ObtenercolorNieto() As Color
            Return Color.FromArgb(200, 210, 222)
        End Function

        Public Function ObtenercolorFondoBoton() As Color
            Return Color.White
        End Function

        Public Function Obtenercolorletra() As Color
            Return Color.Black
        End Function

        Public Function ObtenercolorTextBox() As Color
            Return Color.White
        End Function

        Public Function ObtenerColor_Resalto() As Color
            Return Color.Orange
        End Function

        Public Function ObtenerColor_MarcoBoton() As Color
            Return Color.SteelBlue
        End Function

        Public Function ObtenerColor_Foco() As Color
            Return Color.LightYellow
        End Function

        Public Function ObtenerColor_Barras() As Color
            Return Color.DarkSlateGray
        End Function
    End Class
End Namespace
