' Builds two report datasets in the shared informes table: a cash-closing listing of sales and a
' listing of one client's sales, both over the desde to hasta range. Each method loads informes
' into a DataTable through an adapter and reads sales headers from bd_anterior. It turns each sale
' into a new row using generic Texto, Numerico and Fecha columns, then inserts the rows with the
' adapter's Update. Only after that does it run table-wide UPDATE statements through bdInformes to
' stamp company data, dates and column captions on every row. The methods rely on class state set
' beforehand: desde, hasta, formatoFecha, codEmpleado or codCliente, idiomaTrad and the two
' database helpers.
Imports UtilidadesNet

Partial Public Class Ventas

    ''' <summary>
    ''' Fills informes with every non-deleted invoice in the date range, plus boletas when ChilePeru
    ''' is set, optionally restricted to one waiter. It then writes cash expenses, company header
    ''' and captions onto all rows.
    ''' </summary>
    Sub crearInformeCierreDeCaja()

        Dim tablaPrinc As DataTable
        Dim adaptInfo As OleDb.OleDbDataAdapter
        Dim cad As String
        Dim gastosEfectivo As Double
        Dim dr As DataTableReader
        Dim contador As Integer
        Dim nomEmp As String
        Dim cbinfo As OleDb.OleDbCommandBuilder

        ' codEmpleado -1 stands for all employees. The SQL filters below are added only when
        ' codEmpleado is greater than 0, so both -1 and 0 leave the queries unfiltered.
        If codEmpleado = -1 Then
            nomEmp = "Todos"
        Else
            nomEmp = nombreEmpleado
        End If


        'tabla temporal
        tablaPrinc = New DataTable

        'dataAdapter de la tabla principal
        adaptInfo = New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)

        'Command Builder para generar Updates
        cbinfo = New OleDb.OleDbCommandBuilder(adaptInfo)
        ' Only an insert command is generated, so the adapter's Update can only insert the rows
        ' added below. Passing True names the parameters after the columns. Rows that Fill loaded
        ' and that stay unchanged send nothing back.
        adaptInfo.InsertCommand = cbinfo.GetInsertCommand(True)


        'Cargar datos en las tablas temporales
        adaptInfo.Fill(tablaPrinc)

        ' Expenses start at 0 so the report still gets a value when the query below returns
        ' nothing or fails.
        gastosEfectivo = 0
        ' Any error while building, running or reading the expenses query is skipped.
        ' gastosEfectivo then keeps whatever value it had, normally 0, and the report is still
        ' produced.
        On Error Resume Next

        ' The # delimiters make the formatted dates Access-style date literals, and BETWEEN
        ' includes both ends of the range.
        cad = "Select sum(importe_decimal) as valor from gastos " &
            "where fecha between #" & Format(desde, formatoFecha) & "# and #" &
            Format(hasta, formatoFecha) & "#"
        ' Expenses are filtered on the codigoempleado column, while the sales queries below use
        ' codigo_camarero.
        If codEmpleado > 0 Then cad = cad & " and codigoempleado = " & codEmpleado

        dr = bd_anterior.ConsultaBD_DataTableReader(cad)
        If dr.Read Then
            ' SUM over no matching rows yields Null, which is mapped to 0. For example, a range
            ' with no expenses stores 0 rather than DBNull.
            gastosEfectivo = IIf(IsDBNull(dr.Item("valor")), 0, dr.Item("valor"))
        End If
        dr.Close()

        ' Normal error handling is restored, so a failure in the sales queries or in the informes
        ' writes propagates to the caller.
        On Error GoTo 0

        ' The LEFT JOIN keeps invoices that have no matching table. For those, NumMesa comes back
        ' as DBNull and the loop labels the sale by its zone instead. borrar=0 leaves out invoices
        ' marked as deleted.
        cad = "SELECT cabecera_factura.Numero, " &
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
       "       cabecera_factura.Impuesto, " &
       "       cabecera_factura.recargo, " &
       "       cabecera_factura.impuestoincluido, " &
       "       cabecera_factura.efectivo, " &
       "       cabecera_factura.tarjeta, " &
       "       cabecera_factura.fechaventa, " &
        "       mesas.NumMesa " &
       "   FROM cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo " &
       " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#  " &
       " and cabecera_factura.borrar=0"


        ' The waiter filter is appended before the ORDER BY because ORDER BY must end the
        ' statement.
        If codEmpleado > 0 Then
            cad = cad & " and codigo_camarero = " & codEmpleado
        End If

        cad = cad & " order by cabecera_factura.numero asc"

        dr = bd_anterior.ConsultaBD_DataTableReader(cad)
        contador = 0
        ' Each invoice becomes one new informes row. Nothing is written to the database until the
        ' adapter's Update runs after both loops.
        Do While dr.Read
            Dim registNew As DataRow
            registNew = tablaPrinc.NewRow

            ' Texto10 tags the document type: "F" for invoices here, and "B" for boletas in the
            ' second loop, which only runs when ChilePeru is set.
            registNew.Item("Texto10") = "F"
            If IsDBNull(dr.Item("impuesto")) Then
                registNew.Item("Numerico1") = 0
            Else
                registNew.Item("Numerico1") = dr.Item("impuesto")
            End If

            Dim nomMesa As String = ""

            registNew.Item("Texto21") = dr.Item("camarero")

            registNew.Item("numerico10") = dr.Item("Numero")
            ' A sale with no joined table is labelled by zone: Zona_Venta 100 gives "P. Telef."
            ' and any other zone gives "Barra". Otherwise the table number from mesas is used.
            If IsDBNull(dr.Item("nummesa")) Then
                If dr.Item("Zona_Venta") = 100 Then
                    registNew.Item("texto11") = "P. Telef."
                Else
                    registNew.Item("texto11") = "Barra"
                End If
            Else
                registNew.Item("texto11") = dr.Item("nummesa")
            End If
            ' The zone name is looked up once per row against bd_anterior, so long ranges mean one
            ' lookup per sale.
            registNew.Item("texto20") = obtenerNombreZona(bd_anterior, dr.Item("Zona_Venta"))
            registNew.Item("FECHA3") = dr.Item("hora")
            registNew.Item("Numerico4") = dr.Item("descuento")
            registNew.Item("fecha4") = dr.Item("Hora_Inicio")
            ' A single payment method is assumed when both split amounts are 0, and its name is
            ' looked up from the pago code. Any non-zero card or cash amount marks the sale as
            ' split. For example, tarjeta 10 and efectivo 0 gives "Tarjeta/Efectivo".
            If dr.Item("tarjeta") = 0 And dr.Item("efectivo") = 0 Then
                Dim nomForm As String = obtenerNomFormaPagoXCodigo(bd_anterior, dr.Item("pago"))
                registNew.Item("Texto4") = nomForm
            Else
                registNew.Item("Texto4") = "Tarjeta/Efectivo"
            End If
            ' The sale date is stored as a fixed dd/MM/yyyy string, so it does not depend on the
            ' current culture.
            registNew.Item("Texto5") = Format(dr.Item("fechaVenta"), "dd/MM/yyyy")
            ' Numerico2 is the net amount, the total minus tax, with a missing tax counted as 0.
            ' For example, total 121 and impuesto 21 gives 100, while total 50 with a Null tax
            ' gives 50.
            registNew.Item("Numerico2") = dr.Item("total") - IIf(IsDBNull(dr.Item("impuesto")), 0, dr.Item("impuesto"))
            registNew.Item("Numerico3") = dr.Item("recargo")
            registNew.Item("Numerico9") = dr.Item("total")


            tablaPrinc.Rows.Add(registNew)
        Loop
        dr.Close()

        ' Boletas are read from cabecera_boleta with the same columns, filters and ordering as
        ' invoices and are added to the same table. As a result, one report holds both document
        ' types, told apart by Texto10.
        If ChilePeru Then
            cad = "SELECT cabecera_boleta.Numero, " &
                "       cabecera_boleta.Fecha, " &
                "       cabecera_boleta.Camarero, " &
                "       cabecera_boleta.Zona_Venta, " &
                "       cabecera_boleta.Total, " &
                "       cabecera_boleta.Pago, " &
                "       cabecera_boleta.Descuento, " &
                "       cabecera_boleta.Hora, " &
                "       cabecera_boleta.Codigo_Camarero, " &
                "       cabecera_boleta.Hora_Inicio, " &
                "       cabecera_boleta.Borrar, " &
                "       cabecera_boleta.Impuesto, " &
                "       cabecera_boleta.recargo, " &
                "       cabecera_boleta.impuestoincluido, " &
                "       cabecera_boleta.efectivo, " &
                "       cabecera_boleta.tarjeta, " &
                "       cabecera_boleta.fechaventa, " &
                "       mesas.NumMesa " &
                "   FROM cabecera_boleta LEFT JOIN mesas ON cabecera_boleta.Mesa = mesas.codigo " &
                " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#  " &
                " and cabecera_boleta.borrar=0"


            If codEmpleado > 0 Then
                cad = cad & " and codigo_camarero = " & codEmpleado
            End If

            cad = cad & " order by cabecera_boleta.numero asc"

            ' dr is reused for the second query. The invoice reader was closed above.
            dr = bd_anterior.ConsultaBD_DataTableReader(cad)
            contador = 0
            Do While dr.Read
                Dim registNew As DataRow
                registNew = tablaPrinc.NewRow
                If ChilePeru Then
                    registNew.Item("Texto10") = "B"
                Else
                    registNew.Item("Texto10") = "T"
                End If
                If IsDBNull(dr.Item("impuesto")) Then
                    registNew.Item("Numerico1") = 0
                Else
                    registNew.Item("Numerico1") = dr.Item("impuesto")
                End If

                registNew.Item("Texto21") = dr.Item("camarero")

                registNew.Item("numerico10") = dr.Item("Numero")
                If IsDBNull(dr.Item("nummesa")) Then
                    If dr.Item("Zona_Venta") = 100 Then
                        registNew.Item("texto11") = "P. Telef."
                    Else
                        registNew.Item("texto11") = "Barra"
                    End If
                Else
                    registNew.Item("texto11") = dr.Item("nummesa")
                End If
                registNew.Item("texto20") = obtenerNombreZona(bd_anterior, dr.Item("Zona_Venta"))
                registNew.Item("FECHA3") = dr.Item("hora")
                registNew.Item("Numerico4") = dr.Item("descuento")
                registNew.Item("fecha4") = dr.Item("Hora_Inicio")
                If dr.Item("tarjeta") = 0 And dr.Item("efectivo") = 0 Then
                    Dim nomForm As String = obtenerNomFormaPagoXCodigo(bd_anterior, dr.Item("pago"))
                    registNew.Item("Texto4") = nomForm
                Else
                    registNew.Item("Texto4") = "Tarjeta/Efectivo"
                End If
                registNew.Item("Texto5") = Format(dr.Item("fechaVenta"), "dd/MM/yyyy")
                registNew.Item("Numerico2") = dr.Item("total") - IIf(IsDBNull(dr.Item("impuesto")), 0, dr.Item("impuesto"))
                registNew.Item("Numerico3") = dr.Item("recargo")
                registNew.Item("Numerico9") = dr.Item("total")


                tablaPrinc.Rows.Add(registNew)
            Loop
            dr.Close()

        End If

        'Actualizar la grilla del diseñador de informes
        adaptInfo.Update(tablaPrinc)

        ' None of these UPDATEs has a WHERE clause, so every row in informes gets the same value.
        ' The Double is turned into text in the current culture, and a comma decimal separator is
        ' replaced by a dot so SQL reads it as a number. For example, 12,5 becomes 12.5.
        bdInformes.GrabacionBD("update informes set numerico5= " & Replace(gastosEfectivo, ",", "."))

        ' Single quotes are doubled so that a company name or address containing an apostrophe
        ' stays a valid SQL string literal. fecha1 and fecha2 carry the report range.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " &
                               "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " &
                               "                    fecha1= #" & Format(desde, formatoFecha) & "#, " &
                               "                    fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' ToUpper makes the language check case-insensitive. Any language other than Castellano
        ' gets each caption through traducirTexto, and Castellano writes the Spanish literals
        ' directly.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then

            ' Each caption goes to a fixed informes column that the report layout reads. Because
            ' the column choice is fixed, changing a column here means changing the layout too.
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & Replace(traducirTexto(bd_anterior, "Mesa"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(traducirTexto(bd_anterior, "Hora Ap."), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & Replace(traducirTexto(bd_anterior, "Hora Cierre"), "'", "''") & "'")

            bdInformes.GrabacionBD("update informes set texto29='" & Replace(traducirTexto(bd_anterior, "F. Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & Replace(traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & Replace(traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & Replace(traducirTexto(bd_anterior, "Total"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto2='" & Replace(traducirTexto(bd_anterior, "Zona"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(traducirTexto(bd_anterior, "Recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            ' The translated word is followed by the date in the current culture's short date
            ' format. Only the translated part has its quotes doubled.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas Detalladas por Empleados"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & Replace(traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")

            ' This runs after texto16 was set to "Cantidad", so texto16 ends up holding "Total
            ' Gastos".
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
        Else

            ' Same column-to-caption mapping as the translated branch, with the Spanish text as
            ' fixed literals.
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
            bdInformes.GrabacionBD("update informes set texto23='Descuento'")
            bdInformes.GrabacionBD("update informes set texto24='Recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Ventas Detalladas por Empleados'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            ' As in the translated branch, texto16 carries "Total Gastos". In this branch the
            ' "Cantidad" caption is never written.
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")
        End If

    End Sub

    ''' <summary>
    ''' Fills informes with the non-deleted invoices of one client in the date range and stamps
    ''' header data and captions. It does not read boletas or expenses and does not set numerico5.
    ''' </summary>
    Sub crearInformeVentasXCliente()

        Dim tablaPrinc As DataTable
        Dim adaptInfo As OleDb.OleDbDataAdapter
        Dim cad As String
        Dim dr As DataTableReader
        Dim contador As Integer
        Dim nomCliente As String
        Dim cbinfo As OleDb.OleDbCommandBuilder

        ' nomCliente is set the same way as the employee name in the cash-closing report. The rows
        ' below take the caption from nombreCliente directly.
        If codCliente = -1 Then
            nomCliente = "Todos"
        Else
            nomCliente = nombreCliente
        End If


        'tabla temporal
        tablaPrinc = New DataTable

        'dataAdapter de la tabla principal
        adaptInfo = New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)

        'Command Builder para generar Updates
        cbinfo = New OleDb.OleDbCommandBuilder(adaptInfo)
        ' As in the cash-closing report, only inserts are generated, so Update adds the new rows
        ' and leaves loaded rows untouched.
        adaptInfo.InsertCommand = cbinfo.GetInsertCommand(True)


        'Cargar datos en las tablas temporales
        adaptInfo.Fill(tablaPrinc)

        ' The client filter is always applied using codCliente as it stands. Unlike the employee
        ' filter, it has no -1 or 0 case that skips it. Deleted invoices are excluded and rows
        ' come back in ascending invoice number.
        cad = "SELECT cabecera_factura.Numero, " &
       "       cabecera_factura.Fecha, " &
       "       cabecera_factura.Cliente, " &
       "       cabecera_factura.Zona_Venta, " &
       "       cabecera_factura.Total, " &
       "       cabecera_factura.Pago, " &
       "       cabecera_factura.Descuento, " &
       "       cabecera_factura.Hora, " &
       "       cabecera_factura.Codigo_Camarero, " &
       "       cabecera_factura.Hora_Inicio, " &
       "       cabecera_factura.Borrar, " &
       "       cabecera_factura.Impuesto, " &
       "       cabecera_factura.recargo, " &
       "       cabecera_factura.impuestoincluido, " &
       "       cabecera_factura.efectivo, " &
       "       cabecera_factura.tarjeta, " &
       "       cabecera_factura.fechaventa, " &
        "       mesas.NumMesa " &
       "   FROM cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo " &
       " where cliente = " & codCliente &
        " and fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#  " &
       " and cabecera_factura.borrar=0" &
       " order by cabecera_factura.numero asc"

        dr = bd_anterior.ConsultaBD_DataTableReader(cad)
        contador = 0
        ' One informes row is created per invoice, with the same column mapping as the
        ' cash-closing report. Numerico20 and Texto21 carry the client instead of the waiter, and
        ' Texto10 is not set.
        Do While dr.Read
            Dim registNew As DataRow
            registNew = tablaPrinc.NewRow

            If IsDBNull(dr.Item("impuesto")) Then
                registNew.Item("Numerico1") = 0
            Else
                registNew.Item("Numerico1") = dr.Item("impuesto")
            End If

            registNew.Item("numerico20") = dr.Item("cliente")
            ' Every row gets the same name from nombreCliente rather than a per-invoice lookup.
            registNew.Item("Texto21") = nombreCliente

            registNew.Item("numerico10") = dr.Item("Numero")
            ' When the LEFT JOIN finds no table, zone 100 is labelled "P. Telef." and any other
            ' zone "Barra".
            If IsDBNull(dr.Item("nummesa")) Then
                If dr.Item("Zona_Venta") = 100 Then
                    registNew.Item("texto11") = "P. Telef."
                Else
                    registNew.Item("texto11") = "Barra"
                End If
            Else
                registNew.Item("texto11") = dr.Item("nummesa")
            End If
            registNew.Item("texto20") = obtenerNombreZona(bd_anterior, dr.Item("Zona_Venta"))
            registNew.Item("FECHA3") = dr.Item("hora")
            registNew.Item("Numerico4") = dr.Item("descuento")
            registNew.Item("fecha4") = dr.Item("Hora_Inicio")
            ' If both split amounts are 0, the payment name comes from the pago code. Otherwise
            ' the sale is marked "Tarjeta/Efectivo".
            If dr.Item("tarjeta") = 0 And dr.Item("efectivo") = 0 Then
                Dim nomForm As String = obtenerNomFormaPagoXCodigo(bd_anterior, dr.Item("pago"))
                registNew.Item("Texto4") = nomForm
            Else
                registNew.Item("Texto4") = "Tarjeta/Efectivo"
            End If
            registNew.Item("Texto5") = Format(dr.Item("fechaVenta"), "dd/MM/yyyy")
            ' Net amount is total minus tax, with Null tax counted as 0. For example, total 242
            ' and impuesto 42 gives 200.
            registNew.Item("Numerico2") = dr.Item("total") - IIf(IsDBNull(dr.Item("impuesto")), 0, dr.Item("impuesto"))
            registNew.Item("Numerico3") = dr.Item("recargo")
            registNew.Item("Numerico9") = dr.Item("total")


            tablaPrinc.Rows.Add(registNew)
        Loop
        dr.Close()

        'Actualizar la grilla del diseñador de informes
        adaptInfo.Update(tablaPrinc)

        ' Doubling single quotes keeps names with apostrophes valid inside the SQL literals. The
        ' UPDATE has no WHERE, so the values go to every informes row.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " &
                               "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " &
                               "                    fecha1= #" & Format(desde, formatoFecha) & "#, " &
                               "                    fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' Captions are the same as in the cash-closing report except texto17, which carries the
        ' client-report title.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then

            bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & Replace(traducirTexto(bd_anterior, "Mesa"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(traducirTexto(bd_anterior, "Hora Ap."), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & Replace(traducirTexto(bd_anterior, "Hora Cierre"), "'", "''") & "'")

            bdInformes.GrabacionBD("update informes set texto29='" & Replace(traducirTexto(bd_anterior, "F. Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & Replace(traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & Replace(traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & Replace(traducirTexto(bd_anterior, "Total"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto2='" & Replace(traducirTexto(bd_anterior, "Zona"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(traducirTexto(bd_anterior, "Recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas por Cliente"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & Replace(traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")

            ' This overwrites the "Cantidad" caption written to texto16 just above, so texto16
            ' ends as "Total Gastos".
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
        Else

            ' In Castellano the captions are written as fixed Spanish literals to the same columns
            ' as the translated branch.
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
            bdInformes.GrabacionBD("update informes set texto23='Descuento'")
            bdInformes.GrabacionBD("update informes set texto24='Recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Ventas por Cliente'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            ' Only texto16 ends with a caption here, "Total Gastos", and this branch never writes
            ' "Cantidad".
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")

        End If

    End Sub

End Class
