' Fills the informes table of the report database with sales for the desde–hasta range, then
' stamps totals and company header data onto it. CrearInformeVentasXProductosEmpleados adds one
' row per invoice line, with product, employee and cost of sales.
' CrearInformeResumenContableTotalizado adds one row per invoice header, with client data and a
' document count. Each method loads informes into a DataTable through an OleDbDataAdapter, reads
' invoices from bd_anterior, also reads boletas when ChilePeru is set, and sums tax, discount,
' surcharge and base as it goes. The new rows are inserted by a single Update after both loops.
' Only then are the totals written, by UPDATE statements without a WHERE clause, so they land on
' every row then in informes.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class Ventas


    ''' <summary>
    ''' Builds one row per detail line, so an invoice with three lines gives three rows sharing the
    ''' same Numerico1; codEmpleado narrows the lines to one employee.
    ''' </summary>
    Sub CrearInformeVentasXProductosEmpleados()

        Dim numTickets As Integer = 0
        Dim gastosTotales As Double = 0
        Dim dto As Double = 0
        Dim recargo As Double = 0
        Dim netoSinIva, ivaTotal, TotalVtas, baseImponible As Double
        netoSinIva = 0
        ivaTotal = 0
        TotalVtas = 0
        baseImponible = 0
        Dim CosteVtas As Double = 0
        Dim codigoProv As Long = 0
        Dim compras As Double = 0

        Dim dtInformes As DataTable
        dtInformes = New DataTable
        Dim daInformes As OleDbDataAdapter
        daInformes = New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As OleDbCommandBuilder
        cbInformes = New OleDbCommandBuilder(daInformes)
        ' Only an insert command is needed, because this method only adds rows. True makes the
        ' builder name its parameters after the source columns.
        daInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        ' Fill gives the DataTable the informes schema; any rows already stored come back
        ' Unchanged, so Update does not insert them again.
        daInformes.Fill(dtInformes)

        Dim buscador As DataTableReader
        Dim sql, proveedor As String

        'Mostramos el detalle de las facturas
        sql = "Select cabecera_factura.Numero, " & _
            " cabecera_factura.Pago, cabecera_factura.FechaVenta, " & _
            " detalle_factura.nombreCamarero, " & _
            " detalle_factura.producto, " & _
            " detalle_factura.unidades, " & _
            " detalle_factura.precio as PrecioDet, " & _
            " detalle_factura.impuesto as ImpuestoDet, " & _
            " detalle_factura.unidades, " & _
             " detalle_factura.recargo as RecargoDet, " & _
              " detalle_factura.codigo, " & _
            " detalle_factura.descuento as DescuentoDet " & _
            " from cabecera_factura " & _
            " inner join detalle_factura on cabecera_factura.numero = detalle_factura.num_factura " & _
            " where fechaventa between #" + Format(Me.desde, Me.formatoFecha) + "# and #" + Format(Me.hasta, Me.formatoFecha) + "#"

        ' A codEmpleado of zero or less leaves the filter off and includes every employee. BETWEEN
        ' keeps both ends of the date range.
        If codEmpleado > 0 Then
            sql = sql + " and codigo_camarero = " & codEmpleado
        End If

        ' Ordering by number keeps each invoice's lines next to each other.
        sql = sql + " order by numero"
        buscador = bd_anterior.ConsultaBD_DataTableReader(sql)
        While buscador.Read

            Dim drInformes As DataRow
            drInformes = dtInformes.NewRow
            ' The payment-form name is looked up again for every detail line, even when
            ' consecutive lines share an invoice.
            Dim nomForma As String = obtenerNomFormaPagoXCodigo(bd_anterior, buscador("Pago"))

            'Asiganamos el valor del informes
            drInformes("texto21") = "Facturas"
            ' The date is stored without its time, whatever formatoFecha is.
            drInformes("FECHA3") = Format(buscador("fechaVenta"), "d")
            drInformes("Numerico1") = buscador("Numero")
            drInformes("texto10") = buscador("Numero")
            drInformes("Texto2") = buscador("nombreCamarero")
            drInformes("Texto3") = buscador("producto")
            drInformes("numerico10") = buscador("unidades")
            drInformes("texto7") = buscador("nombrecamarero")
            drInformes("Texto4") = nomForma

            ' Numerico2 is the line price less its tax; for a price of 12 with tax 2 it is 10.
            drInformes("Numerico2") = buscador("preciodet") - buscador("impuestodet")
            ' A zero-unit line gets a unit price of 0 instead of raising a division error; with 10
            ' over 4 units numerico8 would be 2.5.
            If buscador("unidades") = 0 Then
                drInformes("numerico8") = 0 'No permite Dividir entre 0
            Else
                drInformes("numerico8") = (drInformes("Numerico2") / buscador("unidades"))
            End If
            drInformes("Numerico3") = buscador("impuestodet")
            ' doble1 is the price plus surcharge less discount; with price 12, surcharge 1 and
            ' discount 0.5 it is 12.5.
            drInformes("doble1") = buscador("preciodet") + buscador("recargodet") - buscador("descuentodet")
            ivaTotal = ivaTotal + buscador("impuestodet")
            dto = dto + buscador("descuentodet")
            recargo = recargo + buscador("recargodet")
            ' For the line above the base grows by 12 - 2 - 1 - 0.5 = 8.5, and after the
            ' adjustment below the loops its share becomes 10, matching Numerico2.
            baseImponible = baseImponible + buscador("preciodet") - buscador("impuestodet") - buscador("recargodet") - buscador("descuentodet")

            ' Cost of sales is the product's unit cost, fetched by code, times the units sold on
            ' the line.
            CosteVtas = CosteVtas + (obtenerCosteProdxCodigo(bd_anterior, buscador("codigo")) * buscador("unidades"))

            ' Rows are only held in the DataTable here; nothing is written until Update.
            dtInformes.Rows.Add(drInformes)
        End While
        buscador.Close()

        'Si es chilenos mostramos las boletas
        If ChilePeru Then
            ' Boletas follow the same query and mapping as invoices, with texto21 set to "Boletas"
            ' so the report can tell the two apart; their amounts go into the same running totals.
            sql = "Select cabecera_boleta.Numero, " & _
           " cabecera_boleta.Pago, cabecera_boleta.FechaVenta, " & _
           " detalle_boleta.nombreCamarero, " & _
           " detalle_boleta.producto, " & _
           " detalle_boleta.unidades, " & _
           " detalle_boleta.precio as PrecioDet, " & _
           " detalle_boleta.impuesto as ImpuestoDet, " & _
           " detalle_boleta.unidades, " & _
            " detalle_boleta.recargo as RecargoDet, " & _
             " detalle_boleta.codigo, " & _
           " detalle_boleta.descuento as DescuentoDet " & _
           " from cabecera_boleta " & _
           " inner join detalle_boleta on cabecera_boleta.numero = detalle_boleta.num_factura " & _
           " where fechaventa between #" + Format(Me.desde, Me.formatoFecha) + "# and #" + Format(Me.hasta, Me.formatoFecha) + "#"

            If codEmpleado > 0 Then
                sql = sql + " and codigo_camarero = " & codEmpleado
            End If

            sql = sql + " order by numero"
            buscador = bd_anterior.ConsultaBD_DataTableReader(sql)
            While buscador.Read

                Dim drInformes As DataRow
                drInformes = dtInformes.NewRow
                Dim nomForma As String = obtenerNomFormaPagoXCodigo(bd_anterior, buscador("Pago"))

                'Asiganamos el valor del informes
                drInformes("texto21") = "Boletas"
                drInformes("FECHA3") = Format(buscador("fechaVenta"), "d")
                drInformes("Numerico1") = buscador("Numero")
                drInformes("texto10") = buscador("Numero")
                drInformes("Texto2") = buscador("nombreCamarero")
                drInformes("Texto3") = buscador("producto")
                drInformes("numerico10") = buscador("unidades")
                drInformes("texto7") = buscador("nombrecamarero")
                drInformes("Texto4") = nomForma

                drInformes("Numerico2") = buscador("preciodet") - buscador("impuestodet")
                If buscador("unidades") = 0 Then
                    drInformes("numerico8") = 0 'No permite Dividir entre 0
                Else
                    drInformes("numerico8") = (drInformes("Numerico2") / buscador("unidades"))
                End If
                drInformes("Numerico3") = buscador("impuestodet")
                drInformes("doble1") = buscador("preciodet") + buscador("recargodet") - buscador("descuentodet")
                ivaTotal = ivaTotal + buscador("impuestodet")
                dto = dto + buscador("descuentodet")
                recargo = recargo + buscador("recargodet")
                baseImponible = baseImponible + buscador("preciodet") - buscador("impuestodet") - buscador("recargodet") - buscador("descuentodet")

                CosteVtas = CosteVtas + (obtenerCosteProdxCodigo(bd_anterior, buscador("codigo")) * buscador("unidades"))

                dtInformes.Rows.Add(drInformes)

            End While
            buscador.Close()
        End If

        ' This single Update inserts every row added in both loops, and it must run before the
        ' UPDATE statements below so they also reach these rows.
        daInformes.Update(dtInformes)


        'Buscamos los gastos
        sql = "Select sum(importe_decimal) as valor from gastos where fecha between #" + Format(Me.desde, Me.formatoFecha) + "# and #" + Format(Me.hasta, Me.formatoFecha) + "#"
        ' An empty tiendaSel counts expenses from every store. Quotes are doubled for the SQL
        ' literal, and LIKE without wildcards matches the store name exactly.
        If tiendaSel <> "" Then
            sql = sql + " and gastos.tienda like '" + Replace(tiendaSel, "'", "''") + "'"
        End If
        buscador = bd_anterior.ConsultaBD_DataTableReader(sql)
        If buscador.Read Then
            ' SUM over no matching rows gives NULL, which is turned into 0 here.
            gastosTotales = IIf(IsDBNull(buscador("valor")), 0, buscador("valor"))
        End If
        buscador.Close()

        ' Each base has its surcharge and discount taken off; both are added back here.
        baseImponible = baseImponible + recargo + dto

        'Actualizacion final del informe
        bdInformes.GrabacionBD("update informes set numerico13 = " + Replace(baseImponible, ",", "."))
        ' No WHERE clause, so each total is copied into every informes row. Replace changes a
        ' decimal comma in the number's text into a point, so 1234,5 is sent as 1234.5.
        bdInformes.GrabacionBD("update informes set numerico14 = " + Replace(ivaTotal, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico9= " + Replace(CosteVtas, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico17= " + Replace(numTickets, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico16= " + Replace(gastosTotales, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico18= " + Replace(dto, ",", "."))
        ' The minus sign is part of the SQL text, so numerico20 holds compras negated.
        bdInformes.GrabacionBD("update informes set numerico20 = - " + Replace(compras, ",", "."))
        ' The header dates use formatoFecha, as the queries do.
        bdInformes.GrabacionBD("update informes set texto35= '" + Replace(Emp_Nombre, "'", "''") + "',                     " & _
                        "TEXTO34= '" + Replace(Emp_Dir, "'", "''") + "',                     " & _
                        "fecha1= #" + Format(Me.desde, Me.formatoFecha) + "#,                     " & _
                        "fecha2= #" + Format(Me.hasta, Me.formatoFecha) + "#")
    End Sub


    ''' <summary>
    ''' Builds one row per invoice header and counts each header into numTickets. It applies no
    ''' employee filter and computes no cost of sales.
    ''' </summary>
    Sub CrearInformeResumenContableTotalizado()

        'Declaraciones variables
        Dim numTickets As Integer = 0

        Dim gastosTotales As Double = 0
        Dim dto As Double = 0
        Dim recargo As Double = 0

        Dim netoSinIva, ivaTotal, TotalVtas, baseImponible As Double
        netoSinIva = 0
        ivaTotal = 0
        TotalVtas = 0
        baseImponible = 0
        Dim CosteVtas As Double = 0
        Dim codigoProv As Long = 0
        Dim compras As Double = 0

        ' Declared once for the whole method and passed to every client lookup in both loops.
        Dim nifCliente As String

        'Con eso creamos el datatable, data adapter, command builder
        Dim dtInformes As DataTable
        dtInformes = New DataTable
        Dim daInformes As OleDbDataAdapter
        daInformes = New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As OleDbCommandBuilder
        cbInformes = New OleDbCommandBuilder(daInformes)
        daInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        ' As in the product report, Fill loads the schema and any existing rows, which Update
        ' leaves alone.
        daInformes.Fill(dtInformes)

        Dim buscador As DataTableReader
        Dim sql As String

        'Mostramos las facturas
        sql = "Select * from cabecera_factura where fechaventa between #" + Format(desde, formatoFecha) + "# and #" + Format(hasta, formatoFecha) + "#"
        ' Unlike the product report, this reads header rows only, so amounts are per document
        ' rather than per line.
        sql = sql + " order by numero"
        buscador = bd_anterior.ConsultaBD_DataTableReader(sql)
        While buscador.Read

            Dim drInformes As DataRow
            drInformes = dtInformes.NewRow

            ' Every header counts once; five invoices and three boletas put 8 into numerico17.
            numTickets = numTickets + 1

            Dim nomForma As String
            Dim NomCliente As String
            Dim Tfn As String
            Dim poblacion As String
            Dim provincia As String


            ' The phone is this lookup's return value. poblacion and provincia are passed in with
            ' it and are then written to the row.
            Tfn = ObtenerNomTlfYPobxCodigo(bd_anterior, buscador("cliente"), poblacion, provincia)
            nomForma = obtenerNomFormaPagoXCodigo(bd_anterior, buscador("Pago"))
            NomCliente = ObtenerNomClienteYNIFxCodigo(bd_anterior, buscador("cliente"), nifCliente)

            'Asiganamos el valor del informes

            drInformes("texto21") = "Facturas"
            drInformes("texto24") = Tfn
            drInformes("texto25") = poblacion
            drInformes("texto23") = provincia

            drInformes("FECHA3") = Format(buscador("fechaVenta"), "d")
            drInformes("Numerico1") = buscador("Numero")
            drInformes("texto10") = buscador("Numero")

            drInformes("Texto2") = NomCliente
            drInformes("texto30") = nifCliente
            drInformes("texto7") = buscador("camarero")
            drInformes("Texto4") = nomForma


            ' With total 121, impuesto 21, recargo 2 and descuento 5, Numerico2 is 97 and doble1
            ' is 118.
            drInformes("Numerico2") = buscador("total") - buscador("impuesto") + buscador("recargo") - buscador("descuento")
            ' Numerico4 holds the header discount; the product report leaves this column empty.
            drInformes("Numerico4") = buscador("descuento")
            drInformes("Numerico3") = buscador("impuesto")
            drInformes("doble1") = buscador("total") + buscador("recargo") - buscador("descuento")
            ivaTotal = ivaTotal + buscador("impuesto")
            dto = dto + buscador("descuento")
            recargo = recargo + buscador("recargo")
            ' For those figures the base first grows by 121 - 21 - 2 - 5 = 93. The add-back after
            ' the loops brings this document's share to 100.
            baseImponible = baseImponible + buscador("total") - buscador("impuesto") - buscador("recargo") - buscador("descuento")

            dtInformes.Rows.Add(drInformes)

        End While
        buscador.Close()

        'Si es provincia chilena... mostramos las boletas
        If ChilePeru Then

            ' Boleta headers use the same mapping and totals as invoice headers.
            sql = "Select * from cabecera_boleta where fechaventa between #" + Format(desde, formatoFecha) + "# and #" + Format(hasta, formatoFecha) + "#"
            sql = sql + " order by numero"
            buscador = bd_anterior.ConsultaBD_DataTableReader(sql)

            While buscador.Read

                ' Boletas also add to numTickets, so numerico17 covers both kinds of document.
                numTickets = numTickets + 1
                Dim drInformes As DataRow
                drInformes = dtInformes.NewRow

                Dim Tfn As String
                Dim poblacion As String, provincia As String
                Tfn = ObtenerNomTlfYPobxCodigo(bd_anterior, buscador("cliente"), poblacion, provincia)

                Dim nomForma As String = obtenerNomFormaPagoXCodigo(bd_anterior, buscador("Pago"))
                Dim NomCliente As String = ObtenerNomClienteYNIFxCodigo(bd_anterior, buscador("cliente"), nifCliente)


                If ChilePeru Then
                    drInformes("texto21") = "Boletas"
                Else
                    drInformes("texto21") = "Tickets"
                End If

                drInformes("texto24") = Tfn
                drInformes("texto25") = poblacion
                drInformes("texto23") = provincia
                drInformes("FECHA3") = Format(buscador("fechaVenta"), "d")
                drInformes("Numerico1") = buscador("Numero")
                drInformes("texto10") = buscador("Numero")

                drInformes("Texto2") = NomCliente
                drInformes("texto30") = nifCliente
                drInformes("texto7") = buscador("camarero")
                drInformes("Texto4") = nomForma

                drInformes("Numerico2") = buscador("total") - buscador("impuesto") + buscador("recargo") - buscador("descuento")
                drInformes("Numerico4") = buscador("descuento")
                drInformes("Numerico3") = buscador("impuesto")
                drInformes("doble1") = buscador("total") + buscador("recargo") - buscador("descuento")
                ivaTotal = ivaTotal + buscador("impuesto")
                dto = dto + buscador("descuento")
                recargo = recargo + buscador("recargo")
                baseImponible = baseImponible + buscador("total") - buscador("impuesto") - buscador("recargo") - buscador("descuento")

                dtInformes.Rows.Add(drInformes)

            End While
            buscador.Close()
        End If

        ' All header rows from both loops are inserted here, before the totals are stamped on
        ' them.
        daInformes.Update(dtInformes)


        'Buscamos los gastos
        sql = "Select sum(importe_decimal) as valor from gastos where fecha between #" + Format(Me.desde, Me.formatoFecha) + "# and #" + Format(Me.hasta, Me.formatoFecha) + "#"
        If tiendaSel <> "" Then
            sql = sql + " and gastos.tienda like '" + Replace(tiendaSel, "'", "''") + "'"
        End If
        ' The expense total is filtered and defaulted to 0 just as in the product report.
        buscador = bd_anterior.ConsultaBD_DataTableReader(sql)
        If buscador.Read Then
            gastosTotales = IIf(IsDBNull(buscador("valor")), 0, buscador("valor"))
        End If
        buscador.Close()

        ' Each base has its surcharge and discount taken off; both are added back here.
        baseImponible = baseImponible + recargo + dto

        'Actualizacion final del informe
        bdInformes.GrabacionBD("update informes set numerico13 = " + Replace(baseImponible, ",", "."))
        ' Same blanket updates as the product report, except that numerico9 is not written because
        ' no cost is summed here.
        bdInformes.GrabacionBD("update informes set numerico14 = " + Replace(ivaTotal, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico17= " + Replace(numTickets, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico16= " + Replace(gastosTotales, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico18= " + Replace(dto, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico20 = - " + Replace(compras, ",", "."))
        ' The company name and address have their quotes doubled before going into the SQL text;
        ' the range dates are wrapped in # like the query dates.
        bdInformes.GrabacionBD("update informes set texto35= '" + Replace(Emp_Nombre, "'", "''") + "',                     " & _
                        "TEXTO34= '" + Replace(Emp_Dir, "'", "''") + "',                     " & _
                        "fecha1= #" + Format(Me.desde, Me.formatoFecha) + "#,                     " & _
                        "fecha2= #" + Format(Me.hasta, Me.formatoFecha) + "#")
    End Sub

End Class
