' The program's string pool, behind numbers, is not in these sources: every name gives String.Empty.
Namespace Global.App

    Friend Module LocalizedStrings
        Friend Function GetString(id As Integer) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' PantallaInicial, CargarFamilias, MostrarDatosFamilia and objPanel_productos_Click take
        ''' their edit mode, query and write statements, column names, font name and captions from
        ''' this function.
        ''' </summary>
        Friend Function ObtenerMensaje(id As Integer) As String
            Return String.Empty
        End Function

        Friend Function ObtenerSimbolo(id As Integer) As String
            Return String.Empty
        End Function

        Friend Function ObtenerTexto(id As Integer) As String
            Return String.Empty
        End Function

        Friend Function Traducir(id As Integer) As String
            Return String.Empty
        End Function

        Friend Function cLit(id As Integer) As String
            Return String.Empty
        End Function
    End Module
End Namespace
