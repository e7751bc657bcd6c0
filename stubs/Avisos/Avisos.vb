' Stand-in for the Avisos notice library, which can't be had here: plain notice forms for an expired licence
' (frmModCaducado) and a reached item limit (frmAvisoLimite), each with one button that closes it.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Avisos

    Public Class frmModCaducado
        Inherits Form

        Public Sub New(conexion As OleDbConnection, disco As String, procesador As String, redimensionar As UtilidadesNet.RedimensionarNet, ruta As String)
            Aviso.Montar(Me, "Licencia caducada")
        End Sub
    End Class

    Public Class frmAvisoLimite
        Inherits Form

        Public Sub New(conexion As OleDbConnection, disco As String, procesador As String, redimensionar As UtilidadesNet.RedimensionarNet, ruta As String, tabla As String)
            Aviso.Montar(Me, "Límite de elementos alcanzado: " & tabla)
        End Sub
    End Class

    Friend Module Aviso
        Friend Sub Montar(formulario As Form, texto As String)
            formulario.Text = texto
            formulario.StartPosition = FormStartPosition.CenterParent
            formulario.ClientSize = New Size(360, 120)
            formulario.Controls.Add(New Label With {.Text = texto, .Dock = DockStyle.Top, .Height = 60, .TextAlign = ContentAlignment.MiddleCenter})
            Dim aceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Location = New Point(140, 75)}
            formulario.Controls.Add(aceptar)
            formulario.AcceptButton = aceptar
        End Sub
    End Module
End Namespace
