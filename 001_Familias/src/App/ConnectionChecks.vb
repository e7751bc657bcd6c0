Imports UtilidadesNet

Namespace Global.App

    ''' <summary>Checks on the main database that the family forms share.</summary>
    Friend Module ConnectionChecks
        ''' <summary>The family-type caption that frmGenerica shows and keeps between loads.</summary>
        Friend Mensaje As String = ""

        ''' <summary>True when the database has the impuestos table, the tax rates that invoicing accepts.</summary>
        Friend Function ExisteTablaImpuestos(conexion As ConexionNet) As Boolean
            Try
                conexion.ConsultaBD_DataTable("SELECT * FROM impuestos WHERE 1=0")
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>True when invoicing is set up in this shop: its impuestos table holds at least one rate.
        ''' Callers first make sure the table exists.</summary>
        Friend Function InstaladoFacturacionEnTienda(conexion As ConexionNet) As Boolean
            Return CLng(conexion.ConsultaBD_DataTable("SELECT COUNT(*) FROM impuestos").Rows(0)(0)) > 0
        End Function

        ''' <summary>True when the business type is set: the Negocio table's first row holds a TipoNegocio.</summary>
        Friend Function EsNegocioDefinido(conexion As ConexionNet) As Boolean
            Return TipoNegocio(conexion).Length > 0
        End Function

        ''' <summary>True when the business set in Negocio is a restaurant (TipoNegocio RESTAURANTE, any case).</summary>
        Friend Function EsRestaurante(conexion As ConexionNet) As Boolean
            Return TipoNegocio(conexion).ToUpperInvariant() = "RESTAURANTE"
        End Function

        ''' <summary>The first row's TipoNegocio, trimmed; "" with no row or a null.</summary>
        Private Function TipoNegocio(conexion As ConexionNet) As String
            Dim tabla As DataTable = conexion.ConsultaBD_DataTable("SELECT TipoNegocio FROM Negocio")
            If tabla.Rows.Count = 0 OrElse IsDBNull(tabla.Rows(0)(0)) Then Return ""
            Return CStr(tabla.Rows(0)(0)).Trim()
        End Function
    End Module
End Namespace
