' Builds two report datasets in the informes table of the report database from sales data read
' through bd_anterior. Each method loads informes through an OleDbDataAdapter whose insert command
' comes from a command builder, appends one new row per source record, and pushes the rows with
' Update. It then runs UPDATE statements with no WHERE clause, which stamp totals, company data
' and the date range onto every informes row. Both methods read desde, hasta, formatoFecha and
' ChilePeru, so these must be set before either is called.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class Ventas


    ''' <summary>
    ''' Builds the orders-versus-collected-sales report. It adds one row per cocifac order in the
    ''' range, then one per invoice (and per receipt when ChilePeru is set) that no order
    ''' references. Running totals for open, deleted and collected amounts are written to all
    ''' informes rows at the end.
    ''' </summary>
    Public Sub CrearInformePedidosCocinaBarra()

        Dim nRegistro As Integer
        Dim dr1 As DataTableReader
        Dim consulta As String
        Dim consultaVentas As String
        Dim f_desde, f_hasta As Date
        Dim adaptador As OleDbDataAdapter
        Dim maximo As Integer
        Dim fila As DataRow
        Dim cbInformes As OleDbCommandBuilder
        nRegistro = 0
        Dim total_cobrado As Double
        Dim total_abierta As Double
        Dim total_eliminada As Double
        total_cobrado = 0
        total_abierta = 0
        total_eliminada = 0

        Dim camarero As String
        Dim fecha_pedido As Date
        Dim importe_pedido As Double
        Dim estado_pedido As String

        Dim tabla As New DataTable


        ' Fill loads the existing informes rows into tabla, so its schema matches the table. Those
        ' rows stay Unchanged, so the builder's insert command (column names as parameter names)
        ' lets Update insert only the rows added here.
        adaptador = New OleDbDataAdapter("Select * from informes", conexioninformes)
        cbInformes = New OleDbCommandBuilder(adaptador)
        adaptador.InsertCommand = cbInformes.GetInsertCommand(True)
        adaptador.Fill(tabla)

        ' The range uses Access/Jet # date literals, and BETWEEN includes both ends.
        consulta = "Select * " +
              "  from cocifac" +
              "  where fecha between #" & Format(desde, formatoFecha) & "# " +
              "   and #" & Format(hasta, formatoFecha) & "#"


        dr1 = bd_anterior.ConsultaBD_DataTableReader(consulta)
        Do While dr1.Read

            fila = tabla.NewRow

            fila("fecha1") = f_desde
            fila("fecha2") = f_hasta

            fila("numerico10") = dr1("numVenta")
            fila("Texto5") = Format(dr1("fecha"), "dd/MM/yyyy")

            ' These are reset before each lookup so a value from the previous record is not
            ' carried into this row if ObtenerDatosPedido leaves an output unchanged.
            camarero = ""
            fecha_pedido = "1/1/2000"
            importe_pedido = 0
            estado_pedido = ""
            ' An order with an invoice number is looked up by that number with True, and its
            ' amount counts as collected. Otherwise the lookup uses the sale number with False.
            If Not IsDBNull(dr1("numFactura")) Then

                fila("numerico11") = dr1("numFactura")

                Principal.ObtenerDatosPedido(bd_anterior, True, dr1("numFactura"), camarero, fecha_pedido, importe_pedido, estado_pedido)

                total_cobrado = total_cobrado + importe_pedido
            Else
                Principal.ObtenerDatosPedido(bd_anterior, False, dr1("numVenta"), camarero, fecha_pedido, importe_pedido, estado_pedido)
            End If

            fila("texto21") = camarero
            fila("fecha4") = fecha_pedido
            fila("doble1") = importe_pedido
            fila("texto9") = estado_pedido
            fila("texto10") = ""

            ' A deleted order moves its status text from texto9 to texto10. Example: estado
            ' "Eliminada" with importe 12 leaves texto9 empty, sets texto10 to "Eliminada" and
            ' adds 12 to total_eliminada. Statuses other than these two add to no total in this
            ' block.
            If estado_pedido = "Eliminada" Then
                fila("texto9") = ""
                fila("texto10") = estado_pedido
                total_eliminada = total_eliminada + importe_pedido
            ElseIf estado_pedido = "Abierta" Then
                total_abierta = total_abierta + importe_pedido
            End If

            tabla.Rows.Add(fila)
            nRegistro = nRegistro + 1

        Loop
        dr1.Close()
        ' The subquery drops null numfactura values because, in SQL, NOT IN against a list that
        ' contains NULL matches no rows, which would lose every invoice.
        consulta = "Select numfactura from cocifac where numfactura is not null"

        ' Picks invoices in the range that no cocifac order references. They have no order data,
        ' so waiter, time and total come from the invoice itself, and each row is marked
        ' "Cobrado".
        consultaVentas = "Select * " +
                   "from cabecera_factura " +
                   "where numero not in (" & consulta & ")" +
                   "    and fechaventa between #" & Format(desde, formatoFecha) & "# " +
                   "   and #" & Format(hasta, formatoFecha) & "#"

        dr1 = bd_anterior.ConsultaBD_DataTableReader(consultaVentas)
        Do While dr1.Read
            fila = tabla.NewRow

            fila("numerico11") = dr1("Numero")
            fila("Texto5") = Format(dr1("fechaVenta"), "dd/MM/yyyy")

            fila("texto21") = dr1("camarero")
            fila("fecha4") = dr1("hora")
            fila("doble1") = dr1("total")
            fila("texto9") = "Cobrado"
            total_cobrado = total_cobrado + dr1("total")

            tabla.Rows.Add(fila)
            nRegistro = nRegistro + 1
        Loop
        dr1.Close()

        ' Receipts from cabecera_boleta are added only when ChilePeru is set. Their numero is
        ' compared against the same cocifac numfactura list.
        If ChilePeru Then
            consulta = "Select numfactura from cocifac where numfactura is not null"

            consultaVentas = "Select * " +
                       "from cabecera_boleta " +
                       "where numero not in (" & consulta & ")" +
                       "    and fechaventa between #" & Format(desde, formatoFecha) & "# " +
                       "   and #" & Format(hasta, formatoFecha) & "#"

            dr1 = bd_anterior.ConsultaBD_DataTableReader(consultaVentas)
            Do While dr1.Read
                fila = tabla.NewRow

                fila("numerico11") = dr1("Numero")
                fila("Texto5") = Format(dr1("fechaVenta"), "dd/MM/yyyy")

                fila("texto21") = dr1("camarero")
                fila("fecha4") = dr1("hora")
                fila("doble1") = dr1("total")
                fila("texto9") = "Cobrado"

                total_cobrado = total_cobrado + dr1("total")

                tabla.Rows.Add(fila)
                nRegistro = nRegistro + 1

            Loop
            dr1.Close()
        End If
        ' Update must run before the UPDATE statements below. Otherwise the rows appended here
        ' would not yet exist in informes and would miss the totals and header values.
        adaptador.Update(tabla)

        ' Each total is converted to text with the current culture, and any comma becomes a dot
        ' for the SQL literal, e.g. 1234,5 becomes 1234.5. With no WHERE, every informes row gets
        ' the same values.
        bdInformes.GrabacionBD("update informes set numerico18=" + Replace(total_abierta, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico19=" + Replace(total_eliminada, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico20=" + Replace(total_cobrado, ",", "."))

        ' Single quotes in the company name and address are doubled so they stay inside the string
        ' literals.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " &
                   "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "', " &
                   "                    fecha1= #" & Format(desde, formatoFecha) + "#, " &
                   "                    fecha2= #" & Format(hasta, formatoFecha) + "#")
        ' Any language other than CASTELLANO gets its labels through traducirTexto, quote-escaped;
        ' the Castellano branch writes the Spanish literals directly. ToShortDateString follows
        ' the current culture in both branches.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" &
                               Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString + "'")
            bdInformes.GrabacionBD("update informes set texto15='" &
                               Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString + "'")
            bdInformes.GrabacionBD("update informes set texto17='" &
                               Replace(Principal.traducirTexto(bd_anterior, "Relacion de Pedidos Cocina / Barra contra Ventas Cobradas"), "'", "''") & "'")

        Else


            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString + "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString + "'")
            bdInformes.GrabacionBD("update informes set texto17='Relacion de Pedidos Cocina / Barra contra Ventas Cobradas'")
        End If
    End Sub
    ''' <summary>
    ''' Builds the accounting summary: one informes row per invoice line (and per receipt line when
    ''' ChilePeru is set) with client, payment and amounts. It then writes the tax-inclusive and net
    ''' sales, cost, discount and expense totals to all informes rows.
    ''' </summary>
    Public Sub CrearInformeResumenContable()
        Dim nRegistro As Integer
        Dim consulta As String
        Dim adaptador As OleDbDataAdapter
        Dim fila As DataRow
        Dim cbInformes As OleDbCommandBuilder
        Dim dr2 As DataTableReader
        Dim t_ventas_imp_incluido As Double
        Dim t_impuesto As Double
        Dim t_descuento As Double
        Dim t_ventas_imp_sinincluir As Double
        Dim t_coste As Double
        Dim t_coste_ventas As Double
        Dim codigo As Long
        Dim t_gastos As Double
        Dim t_notas_media As Double
        Dim t_coste_abierta As Double


        nRegistro = 0

        Dim importe_gasto As Double

        importe_gasto = 0
        t_ventas_imp_incluido = 0
        t_impuesto = 0
        t_descuento = 0
        t_ventas_imp_sinincluir = 0
        t_coste = 0
        t_coste_ventas = 0
        codigo = 0
        t_gastos = 0
        t_notas_media = 0

        t_coste_abierta = 0
        Dim nif As String

        Dim tabla As New DataTable

        ' Same loading as the other report: the filled rows stay Unchanged, so Update inserts only
        ' the rows added below.
        adaptador = New OleDbDataAdapter("Select * from informes", conexioninformes)
        cbInformes = New OleDbCommandBuilder(adaptador)
        adaptador.InsertCommand = cbInformes.GetInsertCommand(True)
        adaptador.Fill(tabla)

        ' Joins each invoice header to its lines, so an invoice with several lines produces
        ' several rows. Ordering by numero keeps the lines of one invoice together.
        consulta = "Select cabecera_factura.Numero, " &
                    " cabecera_factura.Pago, cabecera_factura.Cliente, cabecera_factura.FechaVenta, " &
                    " detalle_factura.nombreCamarero, " &
                    " detalle_factura.producto, " &
                    " detalle_factura.unidades, " &
                    " detalle_factura.precio as PrecioDet, " &
                    " detalle_factura.impuesto as ImpuestoDet, " &
                    " detalle_factura.unidades, " &
                    " detalle_factura.recargo as RecargoDet, " &
                    " detalle_factura.codigo, " &
                    " detalle_factura.descuento as DescuentoDet " &
                    " from cabecera_factura " &
                    " inner join detalle_factura on cabecera_factura.numero = detalle_factura.num_factura " &
                    " where fechaventa between #" & Format(desde, formatoFecha) & "#" &
                    " and #" & Format(hasta, formatoFecha) & "#"

        consulta = consulta + " order by numero"

        dr2 = bd_anterior.ConsultaBD_DataTableReader(consulta)

        Do While dr2.Read

            fila = tabla.NewRow
            Dim telefono As String
            Dim pobl As String
            Dim entidad As String
            ' Each line triggers three lookups by client and payment code. nif is declared outside
            ' the loop and is filled by ObtenerNomClienteYNIFxCodigo.
            telefono = Principal.ObtenerNomTlfYPobxCodigo(bd_anterior, dr2("cliente"), pobl, entidad)

            Dim forma_pago As String
            forma_pago = Principal.obtenerNomFormaPagoXCodigo(bd_anterior, dr2("Pago"))
            Dim nombre_cliente As String

            nombre_cliente = Principal.ObtenerNomClienteYNIFxCodigo(bd_anterior, dr2("cliente"), nif)

            ' texto21 tags where the row came from: "Facturas" here and "Boletas" in the receipt
            ' loop.
            fila("texto21") = "Facturas"
            fila("texto24") = telefono
            fila("texto25") = pobl
            fila("texto23") = entidad
            fila("FECHA3") = Format(dr2("fechaVenta"), "d")
            fila("Numerico1") = dr2("Numero")
            fila("texto10") = dr2("Numero")
            fila("Texto2") = nombre_cliente
            fila("texto30") = nif
            fila("Texto3") = dr2("producto")

            fila("numerico10") = dr2("unidades")
            fila("texto7") = dr2("nombrecamarero")
            fila("Texto4") = forma_pago
            ' Net line amount: price minus its tax, plus surcharge, minus discount. Example:
            ' precio 121, impuesto 21, recargo 0, descuento 10 gives Numerico2 90 and doble1 111,
            ' and with 3 units numerico8 is 30.
            fila("Numerico2") = dr2("precioDet") - dr2("impuestoDet") + dr2("recargoDet") - dr2("descuentoDet")

            ' Zero units store a zero unit price instead of dividing by zero.
            If dr2("unidades") = 0 Then
                fila("numerico8") = 0
            Else
                fila("numerico8") = fila("Numerico2") / dr2("unidades")
            End If

            fila("Numerico4") = dr2("descuentoDet")
            fila("Numerico3") = dr2("impuestoDet")
            fila("doble1") = dr2("precioDet") + dr2("recargoDet") - dr2("descuentoDet")
            ' These totals keep accumulating across the invoice and receipt loops, so with
            ' ChilePeru set they cover both.
            t_ventas_imp_sinincluir = t_ventas_imp_sinincluir + fila("Numerico2")
            t_impuesto = t_impuesto + dr2("impuestoDet")
            t_descuento = t_descuento + dr2("descuentoDet")

            ' Product cost is multiplied by the units sold and accumulated into t_coste_ventas,
            ' which is stored in numerico9.
            t_coste_ventas = t_coste_ventas + Principal.obtenerCosteProdxCodigo(bd_anterior, dr2("codigo")) * dr2("unidades")

            tabla.Rows.Add(fila)
        Loop
        dr2.Close()

        ' Receipt lines repeat the invoice logic against cabecera_boleta and detalle_boleta,
        ' joined through detalle_boleta.num_factura.
        If ChilePeru Then

            consulta = "Select cabecera_boleta.Numero, " &
                        " cabecera_boleta.Pago, cabecera_boleta.Cliente, cabecera_boleta.FechaVenta, " &
                        " detalle_boleta.nombreCamarero, " &
                        " detalle_boleta.producto, " &
                        " detalle_boleta.unidades, " &
                        " detalle_boleta.precio as PrecioDet, " &
                        " detalle_boleta.impuesto as ImpuestoDet, " &
                        " detalle_boleta.unidades, " &
                        " detalle_boleta.recargo as RecargoDet, " &
                        " detalle_boleta.codigo, " &
                        " detalle_boleta.descuento as DescuentoDet " &
                        " from cabecera_boleta " &
                        " inner join detalle_boleta on cabecera_boleta.numero = detalle_boleta.num_factura " &
                        " where fechaventa between #" & Format(desde, formatoFecha) & "#" &
                        " and #" & Format(hasta, formatoFecha) & "#"

            consulta = consulta + " order by numero"


            dr2 = bd_anterior.ConsultaBD_DataTableReader(consulta)

            Do While dr2.Read
                fila = tabla.NewRow
                Dim telefono As String
                Dim pobl As String
                Dim entidad As String
                telefono = Principal.ObtenerNomTlfYPobxCodigo(bd_anterior, dr2("cliente"), pobl, entidad)

                Dim forma_pago As String
                forma_pago = Principal.obtenerNomFormaPagoXCodigo(bd_anterior, dr2("Pago"))
                Dim nombre_cliente As String

                nombre_cliente = Principal.ObtenerNomClienteYNIFxCodigo(bd_anterior, dr2("cliente"), nif)

                fila("texto21") = "Boletas"
                fila("texto24") = telefono
                fila("texto25") = pobl
                fila("texto23") = entidad
                fila("FECHA3") = Format(dr2("fechaVenta"), "d")
                fila("Numerico1") = dr2("Numero")
                fila("texto10") = dr2("Numero")
                fila("Texto2") = nombre_cliente
                fila("texto30") = nif
                fila("Texto3") = dr2("producto")

                fila("numerico10") = dr2("unidades")
                fila("texto7") = dr2("nombrecamarero")
                fila("Texto4") = forma_pago
                fila("Numerico2") = dr2("precioDet") - dr2("impuestoDet") + dr2("recargoDet") - dr2("descuentoDet")

                If dr2("unidades") = 0 Then
                    fila("numerico8") = 0
                Else
                    fila("numerico8") = fila("Numerico2") / dr2("unidades")
                End If

                fila("Numerico4") = dr2("descuentoDet")
                fila("Numerico3") = dr2("impuestoDet")
                fila("doble1") = dr2("precioDet") + dr2("recargoDet") - dr2("descuentoDet")
                t_ventas_imp_sinincluir = t_ventas_imp_sinincluir + fila("Numerico2")
                t_impuesto = t_impuesto + dr2("impuestoDet")
                t_descuento = t_descuento + dr2("descuentoDet")

                t_coste_ventas = t_coste_ventas + Principal.obtenerCosteProdxCodigo(bd_anterior, dr2("codigo")) * dr2("unidades")

                tabla.Rows.Add(fila)
            Loop
            dr2.Close()

        End If

        ' Update comes before the totals UPDATEs so the newly inserted rows receive them.
        adaptador.Update(tabla)

        ' Sums the expenses in the range. When tiendaSel is set, the filter uses LIKE, so wildcard
        ' characters in it act as patterns; its quotes are doubled.
        consulta = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "#" &
                    " and #" & Format(hasta, formatoFecha) & "#"
        If tiendaSel <> "" Then
            consulta = consulta & " and gastos.tienda like '" & Replace(tiendaSel, "'", "''") & "'"
        End If
        dr2 = bd_anterior.ConsultaBD_DataTableReader(consulta)

        ' SUM returns NULL when no expense row matches, and IIf maps that to 0.
        If dr2.Read Then
            importe_gasto = IIf(IsDBNull(dr2("valor")), 0, dr2("valor"))
        End If
        dr2.Close()

        ' The tax-inclusive total is the net total plus tax, e.g. net 900 and tax 189 give 1089.
        t_ventas_imp_incluido = t_ventas_imp_incluido + t_ventas_imp_sinincluir + t_impuesto

        ' Uses the same comma-to-dot conversion as the other report, and with no WHERE every
        ' informes row gets these values.
        bdInformes.GrabacionBD("update informes set numerico13 = " & Replace(t_ventas_imp_incluido, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico14 = " & Replace(t_ventas_imp_sinincluir, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico9= " & Replace(t_coste_ventas, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico17= " & Replace(t_descuento, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico16= " & Replace(importe_gasto, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico18= " & Replace(t_gastos, ",", "."))
        ' numerico20 is written negated, e.g. t_coste_abierta 12,5 becomes the literal "- 12.5".
        bdInformes.GrabacionBD("update informes set numerico20 = - " & Replace(t_coste_abierta, ",", "."))

        ' The company name and address are quote-escaped, and the report range goes into fecha1
        ' and fecha2 as # date literals.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " &
                               "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "', " &
                               "                    fecha1= #" & Format(desde, formatoFecha) + "#, " &
                               "                    fecha2= #" & Format(hasta, formatoFecha) + "#")

    End Sub

End Class
