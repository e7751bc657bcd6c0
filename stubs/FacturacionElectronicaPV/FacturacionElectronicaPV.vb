' Stand-in for the FacturacionElectronicaPV electronic invoicing library, which can't be had here.
' ComprobarImpuesto tells whether a tax rate is one of those in the impuestos table, the rates the invoicing accepts.
Imports System.Data.OleDb

Namespace Global.FacturacionElectronicaPV

    Public Class ConexionNet
        Public _conexion As OleDbConnection

        Public Sub New(conexion As OleDbConnection)
            _conexion = conexion
        End Sub
    End Class

    Public Class FuncionesComunes
        Public Shared Function ComprobarImpuesto(conexion As ConexionNet, impuesto As Double, mostrarMensaje As Boolean) As Boolean
            Dim abierta As Boolean = conexion._conexion.State = ConnectionState.Open
            If Not abierta Then conexion._conexion.Open()
            Try
                Using comando As Mono.Data.Sqlite.SqliteCommand = conexion._conexion.Sqlite.CreateCommand()
                    comando.CommandText = "SELECT COUNT(*) FROM impuestos WHERE porcentaje = @impuesto"
                    comando.Parameters.AddWithValue("@impuesto", impuesto)
                    Dim existe As Boolean = CLng(comando.ExecuteScalar()) > 0
                    If Not existe AndAlso mostrarMensaje Then MsgBox("El impuesto " & impuesto & " no está en la tabla impuestos")
                    Return existe
                End Using
            Finally
                If Not abierta Then conexion._conexion.Close()
            End Try
        End Function
    End Class
End Namespace
