' Fills the informes reporting table with a summary of sales per employee for the period from
' desde to hasta. The method first sums expenses into montgastoefectivo. It then reads invoice
' headers, and boleta headers too when ChilePeru is set. Each sale becomes one row in a DataTable,
' or two rows when it was paid partly in cash and partly by card. The new rows are inserted
' through the adapter in one Update call. After that, UPDATE statements with no WHERE clause stamp
' the expense total, company data, period and column labels onto every informes row, so they must
' run after the insert.
Partial Public Class Ventas

    Sub crearInformeResumenVentasTotalesPorEmpleado()
        Dim dataadapter As System.Data.OleDb.OleDbDataAdapter
        Dim data As DataTable = New DataTable
        Dim rowX As DataRow
        Dim sql As String
        Dim lector As DataTableReader = Nothing
        Dim tick As Integer
        Dim ant As Integer = 0


        Dim montgastoefectivo As Double = 0


        ' Selecting every column of informes gives the DataTable the table's schema and gives the
        ' command builder a query from which it can generate the INSERT that Update uses later.
        dataadapter = New System.Data.OleDb.OleDbDataAdapter("Select * from informes",
                                                             conexioninformes)

        Dim cbInformes As System.Data.OleDb.OleDbCommandBuilder
        cbInformes = New System.Data.OleDb.OleDbCommandBuilder(dataadapter)
        ' Passing True makes the generated insert parameters take their names from the columns
        ' rather than from their position.
        dataadapter.InsertCommand = cbInformes.GetInsertCommand(True)


        ' Fill marks the existing rows as unchanged, so the Update call below inserts only the
        ' rows added in this method.
        dataadapter.Fill(data)

        ' BETWEEN keeps both ends of the period, so sales and expenses dated on desde or on hasta
        ' are included.
        sql = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"

        lector = bd_anterior.ConsultaBD_DataTableReader(sql)

        ' SUM over no matching rows still returns one row whose value is NULL, so a period with no
        ' expenses gives montgastoefectivo = 0.
        If lector.Read Then
            montgastoefectivo = IIf(IsDBNull(lector.Item("valor")), 0, lector.Item("valor"))
        End If
        lector.Close()

        ' The aliases rec, prec, imp, codcamarero and nombrecamarero are the names the loop below
        ' reads. The LEFT JOIN keeps invoices whose Mesa has no match in mesas, and for those
        ' nummesa comes back as NULL.
        sql = "Select recargo as rec, total as prec, impuesto as imp, codigo_camarero as codcamarero, camarero as nombrecamarero, " +
        "numero,nummesa,fecha,zona_venta,pago,hora,hora_inicio, efectivo, tarjeta,descuento,fechaventa,MODOVENTA,mesa " +
        "FROM cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo " +
                " WHERE cabecera_factura.fechaventa  between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# " &
                "AND cabecera_factura.Borrar=0 ORDER BY NUMERO"

        lector = bd_anterior.ConsultaBD_DataTableReader(sql)
        tick = 0
        ' Rows reach the DataTable in invoice-number order because of the ORDER BY NUMERO.
        While lector.Read
            rowX = data.NewRow()
            rowX("Texto3") = "F"
            If IsDBNull(lector.Item("IMP")) Then
                rowX("Numerico1") = 0
            Else
                rowX("Numerico1") = lector.Item("IMP")
            End If
            rowX("numerico10") = lector.Item("Numero")
            rowX("texto21") = lector.Item("NombreCamarero")
            rowX("texto11") = lector.Item("nummesa")
            ' With no table number, the client's phone is used. An empty or null phone falls back
            ' to "Barra".
            If IsDBNull(rowX("texto11")) Then
                rowX("texto11") = ObtenerTlfCli(bd_anterior, lector.Item("Numero"))
                If rowX("texto11") = "" Or IsDBNull(rowX("texto11")) Then
                    rowX("texto11") = "Barra"
                End If
            End If
            ' Zone 0 replaces whatever table or phone text was set just above.
            If lector.Item("Zona_Venta") = 0 Then
                rowX("texto11") = "CobroP"
            End If

            ' The zone name set here is overridden later for zone 999, for modoventa 3, and for
            ' zones 101 and 102. The 101 and 102 checks come last, so a sale in zone 101 with
            ' modoventa 3 ends up as "Entrada", not "T.Domi".
            rowX("texto20") = obtenerNombreZona(bd_anterior, lector.Item("Zona_Venta"))
            If lector.Item("Zona_Venta") = 999 Then
                rowX("texto11") = "FAST"
                ' For zone 999, a modoventa outside 0 to 3 keeps the zone name from
                ' obtenerNombreZona.
                Select Case lector.Item("modoventa")
                    Case 0
                        rowX("texto20") = "Local"
                    Case 1
                        rowX("texto20") = "Llevar"
                    Case 2
                        rowX("texto20") = "T.Rec"
                    Case 3
                        rowX("texto20") = "T.Domi"
                End Select
            Else
                If IsDBNull(lector.Item("modoventa")) Then

                Else
                    If lector.Item("modoventa") = 3 Then
                        rowX("texto20") = "T.Domi"
                    End If
                End If
            End If
            If lector.Item("Zona_Venta") = 101 Then
                rowX("texto11") = ""
                rowX("texto20") = "Entrada"
            End If

            If lector.Item("Zona_Venta") = 102 Then
                rowX("texto11") = ""
                rowX("texto20") = "Ropero"
            End If
            rowX("FECHA3") = lector.Item("hora")
            ' A null discount is shown as 0, and the totals below read a null discount or tax as 0.
            If IsDBNull(lector.Item("descuento")) Then
                rowX("Numerico4") = 0
            Else
                If lector.Item("descuento") > 0 Then
                    rowX("Numerico4") = lector.Item("descuento")
                Else
                    rowX("Numerico4") = lector.Item("descuento")
                End If

            End If
            rowX("fecha4") = lector.Item("Hora_Inicio")
            rowX("Texto5") = Format(lector.Item("fechaVenta"), "dd/MM/yyyy")
            ' Numerico2 is the amount without tax and numerico9 the amount with tax. For example,
            ' prec 100, rec 5, descuento 10 and impuesto 8 give Numerico2 = 87 and numerico9 = 95.
            rowX("Numerico2") = lector.Item("prec") + lector.Item("rec") - IIf(IsDBNull(lector.Item("descuento")), 0, lector.Item("descuento")) - IIf(IsDBNull(lector.Item("IMP")), 0, lector.Item("IMP"))
            rowX("Numerico3") = lector.Item("rec")
            rowX("numerico9") = lector.Item("prec") + lector.Item("rec") - IIf(IsDBNull(lector.Item("descuento")), 0, lector.Item("descuento"))

            If lector.Item("fecha") <> lector.Item("fechaVenta") Then

            End If

            ' When either payment is zero, a single row is written, and numerico9 keeps the full
            ' total worked out above. VB's Or evaluates both comparisons.
            If lector.Item("efectivo") = 0 Or lector.Item("tarjeta") = 0 Then
                ' A payment code of 0 leaves Texto4 unset on this row.
                If lector.Item("Pago") <> 0 Then
                    Dim nompago As String = obtenerNomFormaPagoXCodigo(bd_anterior, lector.Item("pago"))
                    rowX("Texto4") = nompago
                End If

                data.Rows.Add(rowX)
            Else
                ' A sale paid with both cash and card gives two rows: "Efectivo" with its cash
                ' amount first, then a copy with its card amount, whose discount and surcharge are
                ' set to 0 so they are not counted again.
                If ant = 0 Then
                    rowX("Texto4") = "Efectivo"
                    rowX("numerico9") = lector.Item("efectivo")

                    ' rowX now belongs to the table, so editing it would change the cash row. That
                    ' is why the card row is built as a separate copy.
                    data.Rows.Add(rowX)

                    ant = 1
                    Dim filaTarjeta As DataRow = data.NewRow()
                    ' The copy takes every column of the cash row, including Numerico1 and
                    ' Numerico2. Only the discount, surcharge, payment label and numerico9 are
                    ' changed below. For example, efectivo 20 and tarjeta 30 give numerico9 values
                    ' of 20 and 30.
                    filaTarjeta.ItemArray = rowX.ItemArray
                    rowX = filaTarjeta
                End If
                If ant = 1 Then

                    rowX("Numerico4") = 0
                    rowX("Numerico3") = 0
                    ' Pago 1 is labelled "Tarjeta/Mixto", and any other code on a mixed payment is
                    ' labelled "Cheque comida".
                    If lector.Item("Pago") = 1 Then
                        rowX("Texto4") = "Tarjeta/Mixto"
                    Else
                        rowX("Texto4") = "Cheque comida"
                    End If
                    rowX("numerico9") = lector.Item("tarjeta")

                    data.Rows.Add(rowX)

                    ant = 0
                End If
            End If
        End While
        lector.Close()

        ' The boleta headers go through the same mapping as the invoices. The only difference is
        ' that their rows carry "B" in Texto3, so the report can tell them apart from the "F"
        ' invoice rows.
        If ChilePeru = True Then
            ' The query is the same as the invoice one, with cabecera_boleta in place of
            ' cabecera_factura.
            sql = "Select recargo as rec, total as prec, impuesto as imp, codigo_camarero as codcamarero, camarero as nombrecamarero, " +
        "numero,nummesa,fecha,zona_venta,pago,hora,hora_inicio, efectivo, tarjeta,descuento,fechaventa,MODOVENTA,mesa " +
        "FROM cabecera_boleta LEFT JOIN mesas ON cabecera_boleta.Mesa = mesas.codigo " +
                " WHERE cabecera_boleta.fechaventa  between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# " &
                "AND cabecera_boleta.Borrar=0 ORDER BY NUMERO"

            lector = bd_anterior.ConsultaBD_DataTableReader(sql)
            tick = 0
            While lector.Read
                rowX = data.NewRow()
                ' This branch runs only inside the ChilePeru block, so boleta rows get "B".
                If ChilePeru = True Then
                    rowX("Texto3") = "B"
                Else
                    rowX("Texto3") = "T"
                End If
                If IsDBNull(lector.Item("IMP")) Then
                    rowX("Numerico1") = 0
                Else
                    rowX("Numerico1") = lector.Item("IMP")
                End If
                rowX("numerico10") = lector.Item("Numero")
                rowX("texto21") = lector.Item("NombreCamarero")
                rowX("texto11") = lector.Item("nummesa")
                If IsDBNull(rowX("texto11")) Then
                    rowX("texto11") = ObtenerTlfCli(bd_anterior, lector.Item("Numero"))
                    If rowX("texto11") = "" Or IsDBNull(rowX("texto11")) Then
                        rowX("texto11") = "Barra"
                    End If
                End If
                If lector.Item("Zona_Venta") = 0 Then
                    rowX("texto11") = "CobroP"
                End If
                ' The override order matches the invoice loop: zone 999 and modoventa 3 first,
                ' then 101 and 102, which win.
                rowX("texto20") = obtenerNombreZona(bd_anterior, lector.Item("Zona_Venta"))
                If lector.Item("Zona_Venta") = 999 Then
                    rowX("texto11") = "FAST"
                    Select Case lector.Item("modoventa")
                        Case 0
                            rowX("texto20") = "Local"
                        Case 1
                            rowX("texto20") = "Llevar"
                        Case 2
                            rowX("texto20") = "T.Rec"
                        Case 3
                            rowX("texto20") = "T.Domi"
                    End Select
                Else
                    If IsDBNull(lector.Item("modoventa")) Then

                    Else
                        If lector.Item("modoventa") = 3 Then
                            rowX("texto20") = "T.Domi"
                        End If
                    End If
                End If
                If lector.Item("Zona_Venta") = 101 Then
                    rowX("texto11") = ""
                    rowX("texto20") = "Entrada"
                End If

                If lector.Item("Zona_Venta") = 102 Then
                    rowX("texto11") = ""
                    rowX("texto20") = "Ropero"
                End If
                rowX("FECHA3") = lector.Item("hora")
                If IsDBNull(lector.Item("descuento")) Then
                    rowX("Numerico4") = 0
                Else
                    If lector.Item("descuento") > 0 Then
                        rowX("Numerico4") = lector.Item("descuento")
                    Else
                        rowX("Numerico4") = lector.Item("descuento")
                    End If

                End If
                rowX("fecha4") = lector.Item("Hora_Inicio")
                rowX("Texto5") = Format(lector.Item("fechaVenta"), "dd/MM/yyyy")
                rowX("Numerico2") = lector.Item("prec") + lector.Item("rec") - IIf(IsDBNull(lector.Item("descuento")), 0, lector.Item("descuento")) - IIf(IsDBNull(lector.Item("IMP")), 0, lector.Item("IMP"))
                rowX("Numerico3") = lector.Item("rec")
                rowX("numerico9") = lector.Item("prec") + lector.Item("rec") - IIf(IsDBNull(lector.Item("descuento")), 0, lector.Item("descuento"))

                If lector.Item("fecha") <> lector.Item("fechaVenta") Then

                End If

                ' The single-row or cash-and-card split follows the same rules as the invoice loop
                ' above.
                If lector.Item("efectivo") = 0 Or lector.Item("tarjeta") = 0 Then
                    If lector.Item("Pago") <> 0 Then
                        Dim nompago As String = obtenerNomFormaPagoXCodigo(bd_anterior, lector.Item("pago"))
                        rowX("Texto4") = nompago
                    End If

                    data.Rows.Add(rowX)
                Else
                    If ant = 0 Then
                        rowX("Texto4") = "Efectivo"
                        rowX("numerico9") = lector.Item("efectivo")

                        data.Rows.Add(rowX)

                        ant = 1
                        Dim filaTarjeta As DataRow = data.NewRow()
                        filaTarjeta.ItemArray = rowX.ItemArray
                        rowX = filaTarjeta
                    End If
                    If ant = 1 Then

                        rowX("Numerico4") = 0
                        rowX("Numerico3") = 0
                        If lector.Item("Pago") = 1 Then
                            rowX("Texto4") = "Tarjeta/Mixto"
                        Else
                            rowX("Texto4") = "Cheque comida"
                        End If
                        rowX("numerico9") = lector.Item("tarjeta")

                        data.Rows.Add(rowX)

                        ant = 0
                    End If
                End If
            End While
            lector.Close()

        End If
        ' This sends both the invoice rows and the boleta rows in one insert pass. It must happen
        ' before the UPDATE statements below, or those rows would not receive the header values.
        dataadapter.Update(data)
        ' Replace turns the Double into text using the current culture. A decimal comma such as
        ' 12,5 is changed to 12.5 so that SQL reads it as one number. There is no WHERE clause, so
        ' every informes row gets the total.
        bdInformes.GrabacionBD("update informes set numerico5= " + Replace(montgastoefectivo, ",", "."))

        ' Doubling single quotes keeps company names such as O'Neil from ending the SQL string.
        ' The dates go in formatoFecha, the month-first order Access reads in # literals.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO34= '" _
                                & Replace(Emp_Dir, "'", "''") & "',                     fecha1= #" _
                                & Format(desde, formatoFecha) & "#,                     fecha2= #" _
                                & Format(hasta, formatoFecha) & "#")
        ' In any language other than Castellano, each column label is translated through
        ' traducirTexto, and quotes in the result are doubled before it goes into the SQL literal.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto26='" + Replace(traducirTexto(bd_anterior, "Fecha"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto25='" + Replace(traducirTexto(bd_anterior, "Numero"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto22='" + Replace(traducirTexto(bd_anterior, "Mesa"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto27='" + Replace(traducirTexto(bd_anterior, "Hora Ap."), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto28='" + Replace(traducirTexto(bd_anterior, "Hora Cierre"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto29='" + Replace(traducirTexto(bd_anterior, "F. Pago"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto30='" + Replace(traducirTexto(bd_anterior, "Importe"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto31='" + Replace(traducirTexto(bd_anterior, "Impuesto"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto32='" + Replace(traducirTexto(bd_anterior, "Total"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto2='" + Replace(traducirTexto(bd_anterior, "Zona"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto23='" + Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto24='" + Replace(traducirTexto(bd_anterior, "Recargo"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto13='" + Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") + "'")
            ' The date after the label uses the short date format of the current culture, unlike
            ' the formatoFecha literals used in the queries.
            bdInformes.GrabacionBD("update informes set texto14='" + Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") + " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" + Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") + " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" + Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto17='" + Replace(traducirTexto(bd_anterior, "RESUMEN DE VENTAS TOTALES POR EMPLEADO"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto18='" + Replace(traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") + "'")
            bdInformes.GrabacionBD("update informes set texto19='" + Replace(traducirTexto(bd_anterior, "Total Recargos"), "'", "''") + "'")
            ' This runs after the "Cantidad" update to texto16, so texto16 ends up holding the
            ' "Total Gastos" label.
            bdInformes.GrabacionBD("update informes set texto16='" + Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") + "'")
        Else
            ' The Spanish labels are written as fixed literals. The discount heading here is
            ' "Dto", while the translated branch uses "Descuento".
            bdInformes.GrabacionBD("update informes set texto26='Fecha'")
            bdInformes.GrabacionBD("update informes set texto25='Numero'")
            bdInformes.GrabacionBD("update informes set texto22='Mesa'")
            bdInformes.GrabacionBD("update informes set texto27='Hora Ap.'")
            bdInformes.GrabacionBD("update informes set texto28='Hora Cierre'")
            bdInformes.GrabacionBD("update informes set texto29='F. Pago'")
            bdInformes.GrabacionBD("update informes set texto30='Importe'")
            bdInformes.GrabacionBD("update informes set texto31='Impuesto'")
            bdInformes.GrabacionBD("update informes set texto32='Total'")
            bdInformes.GrabacionBD("update informes set texto2='Zona'")
            bdInformes.GrabacionBD("update informes set texto23='Dto'")
            bdInformes.GrabacionBD("update informes set texto24='Recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            ' The same short date text as in the translated branch follows the fixed "Desde" and
            ' "Hasta" words.
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='RESUMEN DE VENTAS TOTALES POR EMPLEADO'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            ' This is the only texto16 update in this branch, so the "Cantidad" label is not
            ' written here.
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")
        End If


    End Sub
End Class
