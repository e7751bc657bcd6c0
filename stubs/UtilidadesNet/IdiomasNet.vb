' Stand-in for UtilidadesNet.IdiomasNet, the outside form translator, which can't be had here.
' TraducirFormulario puts each control's caption through the traducciones table (caption, traduccion).
Imports System.Data.OleDb
Imports System.Windows.Forms

Namespace Global.UtilidadesNet

    Public Class IdiomasNet
        Public Sub TraducirFormulario(conexion As OleDbConnection, formulario As Control)
            Dim traducciones As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each fila As DataRow In New ConexionNet(conexion).ConsultaBD_DataTable("Select caption, traduccion from traducciones").Rows
                If Not IsDBNull(fila("caption")) AndAlso Not IsDBNull(fila("traduccion")) Then traducciones(fila("caption")) = fila("traduccion")
            Next
            Traducir(formulario, traducciones)
        End Sub

        Private Sub Traducir(control As Control, traducciones As Dictionary(Of String, String))
            If traducciones.ContainsKey(control.Text) Then control.Text = traducciones(control.Text)
            For Each hijo As Control In control.Controls
                Traducir(hijo, traducciones)
            Next
        End Sub
    End Class
End Namespace
