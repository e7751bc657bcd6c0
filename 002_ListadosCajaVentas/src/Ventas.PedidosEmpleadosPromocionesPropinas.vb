' Builds five reports (orders to suppliers, employee of the month, expenses by employee, sales
' with promotions, and tips) by the same steps. Each loads the informes table through an OleDb
' adapter, reads source records for the desde–hasta range from bd_anterior, adds one new DataRow
' per record, and inserts them with Update. Each then runs UPDATE statements with no WHERE clause
' through bdInformes. These stamp the company name, address, sometimes the date range, and caption
' texts onto every row of informes. Captions go through traducirTexto when idiomaTrad is not
' CASTELLANO, and are fixed Spanish text otherwise. When ChilePeru is set, three methods make a
' second pass that appends more rows before the single Update.
Partial Public Class Ventas

    ''' <summary>
    ''' Writes one informes row per order detail line of every order dated between desde and hosta,
    ''' then stamps the header and caption texts.
    ''' </summary>
    Public Sub CrearInformePedidosAProveedor()
        Dim DTInformes As New DataTable
        ' Filling first means the table holds the existing rows as Unchanged, so the later Update
        ' sends INSERTs only for the rows added here.
        Dim DaInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDb.OleDbCommandBuilder(DaInformes)
        ' GetInsertCommand(True) names the parameters after the columns; only inserts are needed,
        ' because the stamping is done afterwards with plain UPDATE statements.
        DaInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        DaInformes.Fill(DTInformes)
        Dim cons As String
        ' Both ends of Access BETWEEN are inclusive, so orders dated exactly desde or hasta are
        ' included.
        cons = "Select * from pedidos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
        Dim drPedidos As DataTableReader
        Dim RegistroInformes As DataRow
        Dim drDetalle As DataTableReader
        drPedidos = bd_anterior.ConsultaBD_DataTableReader(cons)
        Dim i As Integer
        i = 0
        Dim drProducto, DrProveedor As DataTableReader
        While drPedidos.Read
            ' The order key is concatenated without quotes, so the query treats cod as a number.
            drDetalle = bd_anterior.ConsultaBD_DataTableReader("Select * from PedidosDet where pedido = " & drPedidos("cod"))
            While drDetalle.Read
                RegistroInformes = DTInformes.NewRow
                ' The supplier is looked up again for every detail line, so all rows of one order
                ' carry the same name. The borrar = false filter makes a supplier marked as
                ' deleted fall into the "Proveedor eliminado" branch, the same as a missing one.
                ' Doubling single quotes keeps a code such as O'B inside the SQL string literal.
                DrProveedor = bd_anterior.ConsultaBD_DataTableReader("Select * from proveedores where codigo = '" & drPedidos("Proveedor").ToString.Replace("'", "''") & "' and borrar = false")
                If DrProveedor.Read Then
                    RegistroInformes("texto21") = DrProveedor("nombre")
                Else
                    RegistroInformes("texto21") = "Proveedor eliminado"
                End If
                DrProveedor.Close()
                ' Cost and units come from the detail line, not from the product record, so they
                ' reflect the order as placed.
                RegistroInformes("Numerico1") = drDetalle("coste")
                RegistroInformes("Numerico4") = drDetalle("unidades")
                ' If no product matches the code, the Texto2, Texto3, Numerico2 and texto8 columns
                ' keep the new row's defaults and the row is still added.
                drProducto = bd_anterior.ConsultaBD_DataTableReader("Select Nombre,descripcion,iva,seccion from productos where codigo = '" & drDetalle("producto").ToString.Replace("'", "''") & "'")
                If drProducto.Read Then
                    RegistroInformes("Texto2") = drProducto("nombre")
                    RegistroInformes("Texto3") = drProducto("Descripcion")
                    RegistroInformes("Numerico2") = drProducto("iva")
                    ' The section code is turned into a section name with ObtenerSeccionxCodigo
                    ' against the same source database.
                    RegistroInformes("texto8") = ObtenerSeccionxCodigo(bd_anterior, drProducto("seccion"))
                End If
                DTInformes.Rows.Add(RegistroInformes)
            End While
            ' Each detail reader is closed before the next order is read; only the order reader
            ' stays open across the outer loop.
            drDetalle.Close()
        End While
        drPedidos.Close()

        ' Update must run before the UPDATE statements below, or the rows just added would not
        ' receive the company, date and caption values.
        DaInformes.Update(DTInformes)
        ' fecha1 and fecha2 are written in formatoFecha, the order Access reads inside # literals.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "',                     fecha1= #" & Format(desde, formatoFecha) & "#,                     fecha2= #" & Format(hasta, formatoFecha) & "#")
        ' The comparison is made on the upper-cased name, so "Castellano" and "castellano" both
        ' take the fixed-text branch.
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
            ' texto14 and texto15 join the translated word with the date in the current culture's
            ' short format, e.g. "Desde 01/03/2024".
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas Detalladas por Empleados"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & Replace(traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
        Else
            ' Fixed Spanish captions; every statement sets one column on all rows, including rows
            ' that were already in informes before this call.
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

            bdInformes.GrabacionBD("update informes set texto17='RESUMEN DE VENTAS TOTALES POR EMPLEADO'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")
        End If
    End Sub

    ''' <summary>
    ''' Writes one row per waiter with invoice totals in the date range, plus a second set from the
    ''' boleta tables when ChilePeru is set.
    ''' </summary>
    Public Sub CrearInformeEmpleadodelMes()
        Dim DTInformes As New DataTable
        Dim DaInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDb.OleDbCommandBuilder(DaInformes)
        DaInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        DaInformes.Fill(DTInformes)
        Dim cons As String
        ' The comma join plus the num_factura = numero condition pairs each detail line with its
        ' header. borrar = false drops deleted invoices, and grouping by code and name sums per
        ' waiter.
        cons = "Select sum(detalle_factura.precio) as prec,
                sum(detalle_factura.impuesto) as imp,
                sum(detalle_factura.descuento) as dcto,
                sum(detalle_factura.recargo) as rec,
                codcamarero,
                nombrecamarero 
                from detalle_factura,
                cabecera_factura 
                where num_factura =cabecera_factura.numero  
                and cabecera_Factura.fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# 
                and cabecera_factura.borrar = false 
                group by codcamarero,nombrecamarero"
        Dim drInfor As DataTableReader
        Dim drInformes As DataRow
        drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
        While drInfor.Read
            drInformes = DTInformes.NewRow

            drInformes("texto22") = drInfor("NombreCamarero")
            ' Numerico2 removes the surcharge and adds back the discount: prec 100, rec 5, dcto 10
            ' gives 100 − 5 + 10 = 105. CDbl throws if any of these sums comes back DBNull, as
            ' when every value in a group is null.
            drInformes("Numerico2") = CDbl(drInfor("prec")) - CDbl(drInfor("rec")) + CDbl(drInfor("dcto"))
            drInformes("Numerico3") = drInfor("rec")
            drInformes("Numerico4") = drInfor("dcto")
            DTInformes.Rows.Add(drInformes)
        End While
        drInfor.Close()
        ' Boleta totals are added as separate rows, so a waiter with both invoices and boletas
        ' gets two rows rather than one combined total.
        If ChilePeru Then
            cons = "Select sum(detalle_boleta.precio) as prec,
                sum(detalle_boleta.impuesto) as imp,
                sum(detalle_boleta.descuento) as dcto,
                sum(detalle_boleta.recargo) as rec,
                codcamarero,
                nombrecamarero 
                from detalle_boleta,
                cabecera_boleta 
                where num_factura =cabecera_boleta.numero  
                and cabecera_boleta.fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# 
                and cabecera_boleta.borrar = false 
                group by codcamarero,nombrecamarero"

            drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
            While drInfor.Read
                drInformes = DTInformes.NewRow

                drInformes("texto22") = drInfor("NombreCamarero")
                drInformes("Numerico2") = CDbl(drInfor("prec")) - CDbl(drInfor("rec")) + CDbl(drInfor("dcto"))
                drInformes("Numerico3") = drInfor("rec")
                drInformes("Numerico4") = drInfor("dcto")
                DTInformes.Rows.Add(drInformes)
            End While
            drInfor.Close()
        End If
        DaInformes.Update(DTInformes)
        ' Only company name and address are stamped here; fecha1 and fecha2 keep whatever values
        ' the rows already had.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "'")
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Empleado Del Mes"), "'", "''") & "'")
        Else
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Empleado Del Mes'")
        End If
    End Sub
    ''' <summary>
    ''' Writes one row per expense record in the date range, joined to the employee who made it.
    ''' </summary>
    Public Sub CrearInformeGastosPorEmpleados()
        Dim DTInformes As New DataTable
        Dim DaInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDb.OleDbCommandBuilder(DaInformes)
        DaInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        DaInformes.Fill(DTInformes)
        Dim cons As String
        ' The inner join through the comma and empleados.codigo = gastos.CODIGOempleado leaves out
        ' expenses whose employee code has no empleados record.
        cons = "SELECT gastos.*,        empleados.nombre,        empleados.apellidos   from empleados,gastos  where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#    and empleados.codigo = gastos.CODIGOempleado"
        Dim drInfor As DataTableReader
        Dim drInformes As DataRow
        drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
        Dim i As Integer
        i = 0
        While drInfor.Read
            drInformes = DTInformes.NewRow
            drInformes("texto23") = drInfor("Codigoempleado")
            ' Name and surname are joined with one space between them.
            drInformes("texto21") = drInfor("nombre") & " " & drInfor("apellidos")
            drInformes("numerico9") = drInfor("importe")
            ' importe_Decimal replaces importe only when it is present and not zero: importe 12
            ' with importe_Decimal 12.5 gives 12.5, while importe_Decimal 0 or null leaves 12.
            If Not IsDBNull(drInfor("importe_Decimal")) Then
                If drInfor("importe_Decimal") <> 0 Then
                    drInformes("numerico9") = drInfor("importe_Decimal")
                End If
            End If

            ' Texto5 always uses dd/MM/yyyy, unlike the header dates, which follow the current
            ' culture's short date.
            drInformes("Texto5") = Format(drInfor("fecha"), "dd/MM/yyyy")
            drInformes("fecha4") = drInfor("hora")
            drInformes("texto16") = drInfor("motivo")
            DTInformes.Rows.Add(drInformes)
        End While
        drInfor.Close()

        ' As in the other reports, rows are inserted first so the following UPDATE statements
        ' reach them too.
        DaInformes.Update(DTInformes)
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "',                     fecha1= #" & Format(desde, formatoFecha) & "#,                     fecha2= #" & Format(hasta, formatoFecha) & "#")
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Gastos"), "'", "''") & "'")
        Else
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Gastos'")
        End If
    End Sub


    ''' <summary>
    ''' Writes one row per invoice detail line that carries a promotion, for invoices dated in the
    ''' range, and repeats the pass over the boleta tables when ChilePeru is set.
    ''' </summary>
    Public Sub crearInformeVentasConPromociones()
        Dim DTInformes As New DataTable
        Dim DaInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDb.OleDbCommandBuilder(DaInformes)
        DaInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        DaInformes.Fill(DTInformes)
        Dim cons As String
        ' Only number, date and time are needed from the header; the detail query below supplies
        ' the rest.
        cons = "Select numero,
                fechaventa,
                hora from cabecera_factura 
                where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
        Dim drInfor, drInforDetalle As DataTableReader
        Dim drInformes As DataRow
        drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
        While drInfor.Read
            ' promocion > 0 also drops null values, since a comparison with null is not true in
            ' SQL.
            drInforDetalle = bd_anterior.ConsultaBD_DataTableReader("Select * from detalle_factura where num_factura = " & drInfor("Numero") & " and promocion is not null and promocion > 0")
            While drInforDetalle.Read
                drInformes = DTInformes.NewRow
                ' The promotion name comes from obtenerNomPromocion using the id stored on the
                ' detail line.
                drInformes("texto21") = obtenerNomPromocion(bd_anterior, drInforDetalle("promocion"))
                drInformes("numerico10") = drInfor("Numero")

                ' Rows from the factura tables are marked "F" in Texto3.
                drInformes("Texto3") = "F"
                drInformes("Texto5") = drInfor("fechaVenta")
                ' Only hours and minutes of the sale time are kept, in 24-hour form, e.g. 14:05.
                drInformes("texto23") = Format(drInfor("hora"), "HH:mm")
                drInformes("Numerico3") = drInforDetalle("unidadespromocion")
                drInformes("Texto4") = drInforDetalle("producto")

                drInformes("texto10") = drInforDetalle("NombreCamarero")
                ' texto11 builds the label "Total - " plus the promotion name, e.g. "Total - 2x1"
                ' for a promotion named 2x1, and is the same for every row of that promotion.
                drInformes("texto11") = "Total - " & drInformes("texto21")
                DTInformes.Rows.Add(drInformes)

            End While
            drInforDetalle.Close()
        End While
        drInfor.Close()
        ' The boleta pass uses the same date filter and column layout, so its rows sit in the same
        ' table as the invoice rows.
        If ChilePeru Then
            cons = "Select numero,
                fechaventa,
                hora from cabecera_boleta 
                where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
            drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
            While drInfor.Read
                ' Boleta detail lines are keyed by num_factura, the same column name used in
                ' detalle_factura.
                drInforDetalle = bd_anterior.ConsultaBD_DataTableReader("Select * from detalle_boleta where num_factura = " & drInfor("Numero") & " and promocion is not null and promocion > 0")
                While drInforDetalle.Read
                    drInformes = DTInformes.NewRow
                    drInformes("texto21") = obtenerNomPromocion(bd_anterior, drInforDetalle("promocion"))
                    drInformes("numerico10") = drInfor("Numero")
                    ' Rows from this pass are marked "B" in Texto3.
                    If ChilePeru Then
                        drInformes("Texto3") = "B"
                    Else
                        drInformes("Texto3") = "T"
                    End If

                    drInformes("Texto5") = drInfor("fechaVenta")
                    drInformes("texto23") = Format(drInfor("hora"), "HH:mm")
                    drInformes("Numerico3") = drInforDetalle("unidadespromocion")
                    drInformes("Texto4") = drInforDetalle("producto")

                    drInformes("texto10") = drInforDetalle("NombreCamarero")
                    drInformes("texto11") = "Total - " & drInformes("texto21")
                    DTInformes.Rows.Add(drInformes)

                End While
                drInforDetalle.Close()
            End While
            drInfor.Close()
        End If
        ' One Update inserts the rows from both passes together.
        DaInformes.Update(DTInformes)
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "',                     fecha1= #" & Format(desde, formatoFecha) & "#,                     fecha2= #" & Format(hasta, formatoFecha) & "#")
        ' Each caption statement sets one column on every row, so when a column is set more than
        ' once the last statement's text is the one left.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Cant."), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto2='" & Replace(traducirTexto(bd_anterior, "Hora"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Producto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(traducirTexto(bd_anterior, "Empleado"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas Detalladas por Empleados"), "'", "''") & "'")

        Else
            bdInformes.GrabacionBD("update informes set texto26='Fecha'")
            bdInformes.GrabacionBD("update informes set texto25='Numero'")
            bdInformes.GrabacionBD("update informes set texto2='Hora'")
            bdInformes.GrabacionBD("update informes set texto23='Cant.'")
            bdInformes.GrabacionBD("update informes set texto26='Producto'")
            bdInformes.GrabacionBD("update informes set texto27='Empleado'")

            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")

            bdInformes.GrabacionBD("update informes set texto17='RESUMEN DE VENTAS TOTALES POR EMPLEADO'")

        End If

    End Sub

    ''' <summary>
    ''' Writes one row per tip dated in the range, with the time and terminal of the sale it belongs
    ''' to.
    ''' </summary>
    Public Sub CrearInformePropinas()
        Dim DTInformes As New DataTable
        Dim DaInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDb.OleDbCommandBuilder(DaInformes)
        DaInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        DaInformes.Fill(DTInformes)
        Dim cons As String

        ' The left join keeps tips whose numventa has no matching invoice header; for those rows
        ' hora and Terminal come back null.
        cons = "SELECT propinas.*, cabecera_Factura.hora, cabecera_Factura.terminal   from propinas left join cabecera_Factura on cabecera_Factura.numero = propinas.numventa  where propinas.fecha between #" & Format(desde, formatoFecha) & "#    and #" & Format(hasta, formatoFecha) & "#"
        Dim drInfor As DataTableReader
        Dim drInformes As DataRow
        drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
        While drInfor.Read
            drInformes = DTInformes.NewRow
            ' Rows from the first pass are marked "F" in Texto3.
            drInformes("Texto3") = "F"
            drInformes("texto23") = drInfor("CodEmpleado")
            drInformes("texto21") = drInfor("nomempleado")
            drInformes("numerico9") = drInfor("importe")
            ' The tip date is fixed to dd/MM/yyyy, and the sale time below to 24-hour HH:mm.
            drInformes("Texto5") = Format(drInfor("fecha"), "dd/MM/yyyy")
            drInformes("Numerico1") = drInfor("numVenta")
            drInformes("texto16") = Format(drInfor("hora"), "HH:mm")
            drInformes("texto18") = drInfor("Terminal")
            DTInformes.Rows.Add(drInformes)
        End While
        drInfor.Close()
        ' When ChilePeru is set, the same query runs again and its rows are added with "B" in
        ' Texto3, so each tip appears once per pass.
        If ChilePeru Then
        cons = "SELECT propinas.*, cabecera_Factura.hora, cabecera_Factura.terminal   from propinas left join cabecera_Factura on cabecera_Factura.numero = propinas.numventa  where propinas.fecha between #" & Format(desde, formatoFecha) & "#    and #" & Format(hasta, formatoFecha) & "#"
        drInfor = bd_anterior.ConsultaBD_DataTableReader(cons)
        While drInfor.Read
            drInformes = DTInformes.NewRow
            If ChilePeru Then
                drInformes("Texto3") = "B"
            Else
                drInformes("Texto3") = "T"
            End If
            drInformes("texto23") = drInfor("CodEmpleado")
            drInformes("texto21") = drInfor("nomempleado")
            drInformes("numerico9") = drInfor("importe")
            drInformes("Texto5") = Format(drInfor("fecha"), "dd/MM/yyyy")
            drInformes("Numerico1") = drInfor("numVenta")
            drInformes("texto16") = Format(drInfor("hora"), "HH:mm")

            drInformes("texto18") = drInfor("Terminal")
            DTInformes.Rows.Add(drInformes)
        End While
        drInfor.Close()
        End If
        ' Rows from both passes are inserted here, before the header and caption UPDATE
        ' statements.
        DaInformes.Update(DTInformes)
        ' Only company name and address are stamped; fecha1 and fecha2 are not set by this report.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "'")
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Relacion de Propinas"), "'", "''") & "'")

        Else
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Relacion de Propinas'")
        End If
    End Sub
End Class
