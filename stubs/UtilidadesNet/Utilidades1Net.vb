' Stand-in for UtilidadesNet.Utilidades1Net, the outside licence checker, whose licence server can't be had here.
' It always refuses: the licence type is never 3 (unlimited), the dates never pass and every item limit counts as reached.
' No key, setting or date lets anything pass it.
Namespace Global.UtilidadesNet

    Public Class Utilidades1Net
        Public Sub New(conexion As ConexionNet, disco As String, procesador As String, baseDatos As String, ruta As String)
        End Sub

        Public Function ObtenerTipoLic() As Integer
            Return 0
        End Function

        Public Function ComprobarFechas(tipoLicencia As Integer) As Boolean
            Return False
        End Function

        Public Function ComprobarLimiteItems(tabla As String) As Boolean
            Return True
        End Function
    End Class
End Namespace
