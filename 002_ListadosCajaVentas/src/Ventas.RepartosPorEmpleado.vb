' Builds the home-delivery-by-employee report in the informes table. It reads the invoice headers
' for the desde–hasta range from bd_anterior and copies them into new informes rows through an
' OleDbDataAdapter: one row per invoice, or two rows when the invoice has both cash and card
' amounts. It then stamps every informes row with the company name, address and date range.
' Finally it writes the column captions, either translated through Principal.traducirTexto or as
' fixed Spanish text.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class Ventas

    Public Sub crearInformeRepartosPorEmpleado()
        Dim sentencia As String
        Dim dr As DataTableReader
        Dim formaPago As String
        Dim telefono As String
        Dim registro As DataRow
        Dim tablaInformes As DataTable
        Dim adInformes As OleDbDataAdapter
        Dim cbInformes As OleDbCommandBuilder
        Dim contador As Integer

        telefono = "-1"

        tablaInformes = New DataTable()
        ' Fill must run before NewRow, so that tablaInformes has the informes columns the loop
        ' writes to by name.
        adInformes = New OleDbDataAdapter("Select * from informes", conexioninformes)
        cbInformes = New OleDbCommandBuilder(adInformes)
        ' GetInsertCommand(True) names the insert parameters after the columns. Update at the end
        ' uses it to insert the rows the loop adds.
        adInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        adInformes.Fill(tablaInformes)

        ' The # delimiters form Jet/Access date literals, and BETWEEN includes both desde and
        ' hasta. The LEFT JOIN keeps invoices that have no matching mesas row; NumMesa is then
        ' null. Only rows whose Borrar is 0 are read.
        sentencia = "SELECT cabecera_factura.Numero, " &
       "       cabecera_factura.Fecha, " &
       "       cabecera_factura.Camarero, " &
       "       cabecera_factura.Zona_Venta, " &
       "       cabecera_factura.Total, " &
       "       cabecera_factura.Pago, " &
       "       cabecera_factura.Descuento, " &
       "       cabecera_factura.Hora, " &
       "       cabecera_factura.Codigo_Camarero, " &
       "       cabecera_factura.Hora_Inicio, " &
       "       cabecera_factura.Borrar, " &
       "       cabecera_factura.impuesto, " &
       "       cabecera_factura.impuestoincluido, " &
       "       cabecera_factura.recargo, " &
       "       cabecera_factura.efectivo, " &
       "       cabecera_factura.tarjeta, " &
       "       cabecera_factura.repartidor, " &
       "       cabecera_factura.cliente, " &
       "       cabecera_factura.fechaventa, " &
       "       mesas.NumMesa  " &
       " FROM cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo " &
       " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# and cabecera_factura.borrar=0"

        ' The sales filter depends on the till mode: in Fast mode it uses modoventa = 3, otherwise
        ' zona_venta = 100.
        If Principal.modoCaja = Principal.Fast Then
            sentencia = sentencia & " and cabecera_factura.modoventa = 3"
        Else
            sentencia = sentencia & " and cabecera_factura.zona_venta = 100"
        End If

        dr = bd_anterior.ConsultaBD_DataTableReader(sentencia)

        contador = 0

        While dr.Read() = True
            registro = tablaInformes.NewRow()

            ' A null impuesto becomes 0, so the subtraction that fills Numerico2 below works on a
            ' number.
            If IsDBNull(dr("impuesto")) = True Then
                registro("Numerico1") = 0
            Else
                registro("Numerico1") = dr("impuesto")
            End If

            registro("texto21") = Principal.cLocalizarRepartidor(bd_anterior, CInt(dr("repartidor")))
            registro("Numerico4") = dr("descuento")
            registro("Numerico10") = dr("Numero")

            ' telefono is set once before the loop and never reset, so texto11 is written
            ' only once it differs from "-1".
            Principal.LocalizarCliente(bd_anterior, CInt(dr("cliente")), telefono)

            If telefono <> "-1" Then
                registro("texto11") = telefono
            End If

            registro("FECHA3") = dr("hora")
            registro("Numerico9") = dr("total")
            registro("fecha4") = dr("Hora_Inicio")
            registro("Texto5") = Format(dr("fechaVenta"), "dd/MM/yyyy")

            ' Net amount before tax and surcharge. For example, total 50, recargo 2 and impuesto 4
            ' give 50 - (2 + 4) = 44. The mixed-payment branch below overwrites this value.
            registro("Numerico2") = dr("total") - (dr("recargo") + registro("Numerico1"))

            registro("Numerico3") = dr("recargo")
            ' If either efectivo or tarjeta is 0, the invoice gives a single row. Texto4 is the
            ' name looked up for the Pago code, or stays unset when Pago is 0.
            If dr("efectivo") = 0 Or dr("tarjeta") = 0 Then
                If dr("Pago") <> 0 Then
                    formaPago = Principal.obtenerNomFormaPagoXCodigo(bd_anterior, CLng(dr("Pago")))
                    registro("Texto4") = formaPago
                End If
            Else
                ' Both cash and card are non-zero here: the invoice gives two rows, "Efectivo" with
                ' its cash amount, then a copy with its card amount.
                If contador = 0 Then
                    registro("Texto4") = "Efectivo"
                    registro("Numerico2") = dr("efectivo")
                    tablaInformes.Rows.Add(registro)
                    contador = 1
                    ' A DataRow can be added to a table only once, so the card row is a fresh row
                    ' with the cash row's values copied in. Reusing registro would make the Add
                    ' after the loop fail.
                    Dim filaTarjeta As DataRow = tablaInformes.NewRow()
                    filaTarjeta.ItemArray = registro.ItemArray
                    registro = filaTarjeta
                End If
                If contador = 1 Then
                    ' Pago code 1 is labelled "Tarjeta/Mixto" directly; any other code is looked
                    ' up by name.
                    If dr("Pago") = 1 Then
                        registro("Texto4") = "Tarjeta/Mixto"
                    Else
                        formaPago = Principal.obtenerNomFormaPagoXCodigo(bd_anterior, CLng(dr("Pago")))
                        registro("Texto4") = formaPago
                    End If
                    registro("Numerico2") = dr("tarjeta")
                    contador = 0
                End If
            End If


            ' Adds the only row for a single-payment invoice, or the card row of a mixed one.
            tablaInformes.Rows.Add(registro)
        End While

        ' The reader is closed before the adapter writes the new rows back.
        dr.Close()

        ' The rows loaded by Fill are unchanged, so Update sends only the rows added in the loop,
        ' through the insert command built earlier.
        adInformes.Update(tablaInformes)

        ' This update has no WHERE clause, so every informes row gets the company name, address
        ' and date range. Single quotes are doubled so that the values stay inside the SQL string
        ' literals.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "'," &
                            "                     TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "'," &
                            "                     fecha1= #" & Format(desde, formatoFecha) & "#," &
                            "                     fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' For any language other than Castellano, each caption is passed through traducirTexto and
        ' has its quotes doubled before it is written. The Desde and Hasta captions also get the
        ' short date appended.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(Principal.traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(Principal.traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & Replace(Principal.traducirTexto(bd_anterior, "Telefono"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(Principal.traducirTexto(bd_anterior, "Hora Ap."), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & Replace(Principal.traducirTexto(bd_anterior, "Hora Cierre"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto29='" & Replace(Principal.traducirTexto(bd_anterior, "F. Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & Replace(Principal.traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & Replace(Principal.traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & Replace(Principal.traducirTexto(bd_anterior, "Total"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto2='" & Replace(Principal.traducirTexto(bd_anterior, "Zona"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(Principal.traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(Principal.traducirTexto(bd_anterior, "Recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(Principal.traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(Principal.traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(Principal.traducirTexto(bd_anterior, "REPARTOS A DOMICILIO x EMPLEADO"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & Replace(Principal.traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(Principal.traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")
            ' texto16 is written twice in this sequence, first with the Cantidad caption and then
            ' with Total Gastos. The second write is the one that remains.
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(Principal.traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
        Else
            ' In Castellano the captions are written as fixed text, so traducirTexto is not called
            ' and no quote escaping is needed.
            bdInformes.GrabacionBD("update informes set texto26='Fecha'")
            bdInformes.GrabacionBD("update informes set texto25='Numero'")
            bdInformes.GrabacionBD("update informes set texto22='Telefono'")
            bdInformes.GrabacionBD("update informes set texto27='Hora Ap.'")
            bdInformes.GrabacionBD("update informes set texto28='Hora Cierre'")
            bdInformes.GrabacionBD("update informes set texto29='F. Pago'")
            bdInformes.GrabacionBD("update informes set texto30='Importe'")
            bdInformes.GrabacionBD("update informes set texto31='Impuesto'")
            bdInformes.GrabacionBD("update informes set texto32='Total'")
            bdInformes.GrabacionBD("update informes set texto2='Zona'")
            bdInformes.GrabacionBD("update informes set texto23='Descuento'")
            bdInformes.GrabacionBD("update informes set texto24='Recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='REPARTOS A DOMICILIO x EMPLEADO'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            ' As in the other branch, this second write to texto16 replaces the value set earlier.
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")
        End If

    End Sub

End Class
