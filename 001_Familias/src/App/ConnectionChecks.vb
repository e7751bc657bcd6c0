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
    End Module
End Namespace
