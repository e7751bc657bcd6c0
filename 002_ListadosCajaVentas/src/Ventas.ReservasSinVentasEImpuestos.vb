' Builds three printable reports (bookings, low-selling products, and output tax by rate) in the
' `informes` table of the reports database. Each report follows the same steps. First it loads
' `informes` into a DataTable through an OleDb adapter. Then it adds rows built from queries on
' `bd_anterior` and saves them with `Update`. Finally it stamps header fields on every stored row
' with direct SQL through `bdInformes`. All three read the shared members `desde`, `hasta`,
' `formatoFecha`, `Emp_Nombre`, `Emp_Dir` and `idiomaTrad`. Because the SQL stamping works on the
' stored table, `Update` must run before it.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO.Compression
Imports UtilidadesNet

Partial Public Class Ventas

    ''' <summary>
    ''' Lists every booking between `desde` and `hasta`, one report row per booking, grouped by
    ''' phone number because bookings are read phone by phone.
    ''' </summary>
    Public Sub CrearInformeReservas()
        Dim contador As Integer = 0
        Dim imp As String = "-1"
        Dim totimp As Integer = 0
        Dim dttabla As New DataTable
        ' The command builder generates the INSERT from `Select * from informes`. `Fill` loads the
        ' existing rows unchanged, so `Update` later inserts only the rows added here.
        Dim oda As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cb As New OleDb.OleDbCommandBuilder(oda)
        oda.InsertCommand = cb.GetInsertCommand(True)
        oda.Fill(dttabla)
        Dim dr As DataTableReader
        Dim dr2 As DataTableReader
        Dim sql As String

        Dim iAno As String = Year(desde)
        Dim iMes As String = Month(desde)
        Dim iDia As String = desde.Day
        Dim fAno As String = Year(hasta)
        Dim fMes As String = Month(hasta)
        Dim fDia As String = hasta.Day

        ' The booking's date as yyyymmdd, so a range across months or years compares as one number.
        Dim enFechas As String = "(Year([Fecha]) * 10000 + month([Fecha]) * 100 + day([Fecha])) between " &
                (iAno * 10000 + iMes * 100 + iDia) & " and " & (fAno * 10000 + fMes * 100 + fDia)

        ' Each distinct phone in the range drives one inner query, so all bookings of a phone end
        ' up next to each other in the report.
        sql = "SELECT distinct(telefono) " &
                " From reservas " &
                " WHERE " & enFechas

        dr = bd_anterior.ConsultaBD_DataTableReader(sql)
        While dr.Read
            ' Only the bookings of this phone within the range are listed. Quotes are doubled so
            ' the phone can sit inside the SQL literal.
            dr2 = bd_anterior.ConsultaBD_DataTableReader("Select * from reservas where telefono = '" & Replace(dr.Item("telefono") & "", "'", "''") & "' and " & enFechas)
            While dr2.Read
                Dim dRow As DataRow = dttabla.NewRow
                dRow.Item("texto21") = Format(dr2.Item("fecha"), "dd/MM/yyyy")
                dRow.Item("fecha4") = Format(dr2.Item("hora"), "HH:mm")
                dRow.Item("texto8") = dr2.Item("nombre")
                dRow.Item("texto9") = dr2.Item("telefono")
                If IsNothing(dRow("texto11")) Or IsDBNull(dRow("texto11")) Then
                    dRow.Item("texto11") = dr2.Item("mesa")
                Else
                    dRow.Item("texto11") = dRow.Item("texto11") & ", " & dr2.Item("mesa")
                End If
                dRow.Item("Numerico1") = dr2.Item("numcomensales")
                dttabla.Rows.Add(dRow)
            End While
            dr2.Close()
        End While
        dr.Close()
        ' The new rows must be in the database before the unfiltered UPDATE statements below, or
        ' those rows would miss the header values.
        oda.Update(dttabla)
        ' No WHERE clause, so company name, address and the date range are written to every row of
        ' `informes`. Quotes in the name and address are doubled to keep the SQL literal intact.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " & _
            "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " & _
            "                    fecha1= #" & Format(desde, formatoFecha) & "#, " & _
            "                    fecha2= #" & Format(hasta, formatoFecha) & "#")
        ' Comparison is case-insensitive through `ToUpper`. For any other language the labels are
        ' looked up with `traducirTexto` and their quotes doubled before being embedded.
        If idiomaTrad.ToUpper = "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" & "Desde" & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & "Hasta" & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Reservas'")
        Else
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Reservas"), "'", "''") & "'")
        End If
    End Sub

    ''' <summary>
    ''' Lists sale products whose movements of type 2 in the range sum to less than `numVentas`. It
    ''' first inserts every candidate product, then deletes or annotates them from the movement
    ''' totals.
    ''' </summary>
    Public Sub CrearInformeProductosSinVentas()
        Dim dttabla As New DataTable
        Dim oda As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cb As New OleDb.OleDbCommandBuilder(oda)
        oda.InsertCommand = cb.GetInsertCommand(True)
        oda.Fill(dttabla)
        ' Only product types 1 and 2 qualify, so every row gets a `Texto6` letter below.
        Dim sql As String = "Select productos.* from productos where (tipoprod = 1 or tipoprod = 2) order by productos.tipoprod,productos.nombre"
        Dim dr As DataTableReader = bd_anterior.ConsultaBD_DataTableReader(sql)
        While dr.Read
            Dim dRow As DataRow = dttabla.NewRow
            dRow.Item("texto20") = dr.Item("codigo")
            dRow.Item("Texto5") = dr.Item("nombre")
            dRow.Item("Numerico1") = dr.Item("coste")
            dRow.Item("Numerico2") = dr.Item("precio")
            ' The threshold is stored on each row so the report can show it.
            dRow.Item("numerico6") = numVentas
            If dr.Item("tipoprod") = 1 Then
                dRow.Item("Texto6") = "V"
            End If
            If dr.Item("tipoprod") = 2 Then
                dRow.Item("Texto6") = "A"
            End If
            dttabla.Rows.Add(dRow)
        End While
        dr.Close()
        ' Rows must be saved here, since the following DELETE and UPDATE statements match stored
        ' rows by `texto20` (the product code).
        oda.Update(dttabla)
        ' Sums quantities per product, only for movements of type 2 dated within the inclusive
        ' `Between` range.
        sql = "Select productos.codigo, productos.nombre, sum(historicostock.cantidad) As sumacantidad " &
            " From historicostock, productos " &
            " Where productos.codigo = historicostock.codigo " &
            "    And (productos.tipoprod = 1 Or tipoprod = 2) " &
            "    And historicostock.fecha between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "# " &
            "    And historicostock.tipo = 2  " &
            " group by productos.codigo,productos.nombre"
        dr = bd_anterior.ConsultaBD_DataTableReader(sql)
        While dr.Read
            ' With `numVentas` = 5, a product whose sum is 7 is deleted from the report, while one
            ' summing 3 stays with `numerico3` = 3. Products with no qualifying movement are
            ' absent from this result, so they stay with `numerico3` empty.
            If dr.Item("sumacantidad") >= numVentas Then
                bdInformes.GrabacionBD("delete from informes where texto20 = '" & Replace(dr.Item("codigo") & "", "'", "''") & "'")
            Else
                bdInformes.GrabacionBD("update informes set numerico3 = '" & dr.Item("sumacantidad") & "' where texto20 = '" & Replace(dr.Item("codigo") & "", "'", "''") & "'")
            End If
        End While
        dr.Close()
        ' Header fields go on every row left in `informes`, after the deletions above.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " & _
            "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " & _
            "                    fecha1= #" & Format(desde, formatoFecha) & "#, " & _
            "                    fecha2= #" & Format(hasta, formatoFecha) & "#")
        If idiomaTrad.ToUpper = "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" & "Desde" & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & "Hasta" & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Productos Con Ventas Menores A '")
        Else
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Productos Sin Ventas"), "'", "''") & "'")
        End If
    End Sub

    ''' <summary>
    ''' Produces one row per tax rate with the taxable base, tax amount, discount and gross total
    ''' for invoices dated in the range. When `ChilePeru` is set, rows for the receipt tables are
    ''' added as well.
    ''' </summary>
    Public Sub CrearInformeImpuestosRepercutidos()
        Dim contador As Integer
        Dim dr As DataTableReader
        Dim sql, serieanterior, seriefin As String
        Dim fechaanterior, fechafin As Date
        Dim numfacturaanterior, numfacturafin As Integer
        Dim iva As Double
        Dim recargo As Double
        Dim numerador As Double
        Dim baseImponible As Double
        Dim tipoiva As String
        Dim fecha As Date
        Dim tipoImpuesto As Double
        Dim dttabla As New DataTable
        Dim oda As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cb As New OleDb.OleDbCommandBuilder(oda)
        oda.InsertCommand = cb.GetInsertCommand(True)
        oda.Fill(dttabla)
        Dim total As Double
        ' Lines flagged `borrar` are excluded. Grouping by `tipoImpuesto` gives one summed row per
        ' rate.
        sql = "SELECT Detalle_factura.tipoImpuesto, " &
                " sum(Detalle_factura.precio) as precio, sum(Detalle_factura.recargo) as recargo, " &
                "sum(Detalle_factura.impuesto) as impuesto, " &
                "sum(Detalle_factura.descuento) as descuento  " &
                " FROM Cabecera_Factura, Detalle_Factura " &
                " where cabecera_factura.numero = detalle_factura.num_factura " &
                "   and Cabecera_Factura.Fechaventa Between #" & Format(desde, formatoFecha) & "#" &
                " And #" & Format(hasta, formatoFecha) & "#  " &
                "  and detalle_factura.borrar=false" &
                " group by Detalle_factura.tipoImpuesto "

        dr = bd_anterior.ConsultaBD_DataTableReader(sql)
        While dr.Read
            Dim DRow As DataRow = dttabla.NewRow
            ' Gross is price plus surcharge minus discount, and the base is gross minus tax. For
            ' example, precio 121, recargo 0, descuento 0 and impuesto 21 give base 100, tax 21,
            ' and `doble2` = 121, the same as `total`.
            total = dr.Item("precio") + dr.Item("recargo") - dr.Item("descuento")
            baseImponible = total - dr.Item("impuesto")
            iva = dr.Item("impuesto")
            tipoImpuesto = dr.Item("tipoImpuesto")
            ' The label is built from the numeric rate, so a rate of 21 reads "Impuesto al 21%".
            DRow.Item("texto22") = "Impuesto al " & tipoImpuesto & "%"
            DRow.Item("Numerico2") = baseImponible
            DRow.Item("Numerico3") = iva
            DRow.Item("Numerico4") = dr.Item("descuento")
            DRow.Item("doble2") = baseImponible + iva
            dttabla.Rows.Add(DRow)

        End While
        dr.Close()
        ' Receipt totals are appended as separate rows rather than merged, so one rate can appear
        ' once for invoices and once for receipts.
        If ChilePeru Then
            sql = "SELECT detalle_boleta.tipoImpuesto, " &
                 " sum(detalle_boleta.precio) as precio, sum(detalle_boleta.recargo) as recargo, " &
                 "sum(detalle_boleta.impuesto) as impuesto, " &
                 "sum(detalle_boleta.descuento) as descuento  " &
                 " FROM cabecera_boleta, detalle_boleta " &
                 " where cabecera_boleta.numero = detalle_boleta.num_factura " &
                 "   and cabecera_boleta.Fechaventa Between #" & Format(desde, formatoFecha) & "#" &
                 " And #" & Format(hasta, formatoFecha) & "#  " &
                 "  and detalle_boleta.borrar=false" &
                 " group by detalle_boleta.tipoImpuesto "
            dr = bd_anterior.ConsultaBD_DataTableReader(sql)
            While dr.Read
                Dim DRow As DataRow = dttabla.NewRow
                ' Same arithmetic as for invoices: base = precio + recargo − descuento − impuesto.
                total = dr.Item("precio") + dr.Item("recargo") - dr.Item("descuento")
                baseImponible = total - dr.Item("impuesto")
                iva = dr.Item("impuesto")
                tipoImpuesto = dr.Item("tipoImpuesto")
                DRow.Item("texto22") = "Impuesto al " & tipoImpuesto & "%"
                DRow.Item("Numerico2") = baseImponible
                DRow.Item("Numerico3") = iva
                DRow.Item("Numerico4") = dr.Item("descuento")
                DRow.Item("doble2") = baseImponible + iva
                dttabla.Rows.Add(DRow)

            End While
            dr.Close()
        End If
        ' Saving happens only after both queries, so invoice and receipt rows are inserted
        ' together before the header stamping below.
        oda.Update(dttabla)
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " & _
            "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " & _
            "                    fecha1= #" & Format(desde, formatoFecha) & "#, " & _
            "                    fecha2= #" & Format(hasta, formatoFecha) & "#")
        ' The title is set literally for Castilian and translated through `traducirTexto`
        ' otherwise, as in the other two reports.
        If idiomaTrad.ToUpper = "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto14='" & "Desde" & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & "Hasta" & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Impuestos Repercutidos'")
        Else
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Impuestos Repercutidos"), "'", "''") & "'")
        End If

    End Sub


End Class
