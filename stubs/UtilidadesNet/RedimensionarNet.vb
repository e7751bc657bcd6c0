' Stand-in for UtilidadesNet.RedimensionarNet, the outside form resizer, which can't be had here.
' ObtenerDimensiones gives the primary screen's working area; CambiarTamaño scales a form's controls from one size to another.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.UtilidadesNet

    Public Class RedimensionarNet
        Public Sub New(conexion As OleDbConnection, disco As String, procesador As String)
        End Sub

        Public Sub ObtenerDimensiones(ByRef ancho As Double, ByRef alto As Double)
            ancho = Screen.PrimaryScreen.WorkingArea.Width
            alto = Screen.PrimaryScreen.WorkingArea.Height
        End Sub

        ''' <summary>Sets the form to the new size and scales each control's place, size and font by the same factors.</summary>
        Public Sub CambiarTamaño(formulario As Form, anchoAnterior As Double, altoAnterior As Double, anchoNuevo As Double, altoNuevo As Double,
                                 Optional escalarFuentes As Boolean = False)
            If anchoAnterior <= 0 OrElse altoAnterior <= 0 Then Return
            Dim fx As Double = anchoNuevo / anchoAnterior
            Dim fy As Double = altoNuevo / altoAnterior
            formulario.Size = New Size(CInt(anchoNuevo), CInt(altoNuevo))
            Escalar(formulario.Controls, fx, fy, escalarFuentes)
        End Sub

        Private Sub Escalar(controles As Control.ControlCollection, fx As Double, fy As Double, escalarFuentes As Boolean)
            For Each control As Control In controles
                control.Bounds = New Rectangle(CInt(control.Left * fx), CInt(control.Top * fy), CInt(control.Width * fx), CInt(control.Height * fy))
                If escalarFuentes Then control.Font = New Font(control.Font.FontFamily, CSng(control.Font.Size * Math.Min(fx, fy)), control.Font.Style)
                Escalar(control.Controls, fx, fy, escalarFuentes)
            Next
        End Sub
    End Class
End Namespace
