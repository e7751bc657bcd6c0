' Builds the sales-by-zone report by adding rows to the informes table of the report database from
' sale headers in bd_anterior between desde and hasta. The expense total is read first. Each
' invoice header, and each boleta header when ChilePeru is set, is then copied into a new DataRow
' that carries its zone, table or phone label and its payment method, while Fast mode also sums
' totals per sale mode. The adapter writes the new rows before any SQL update runs, because those
' updates work on the stored table and stamp the same values on every row. The sub relies on
' desde, hasta, formatoFecha, modoCaja, ChilePeru, the company fields and idiomaTrad already being
' set.
Imports System.Data.OleDb

Partial Public Class Ventas

    'informe VENTAS POR ZONAS
    Public Sub crearInformeVentasPorZonas()
        ' Appends one row to informes for each non-deleted invoice in the range, and for each
        ' boleta when ChilePeru is set. It then writes the expense total, company details and
        ' column headings to every row of the table (Descuento only to rows with no waiter), then
        ' the per-mode totals when modoCaja is 1.
        Dim UnicoSalon As Integer
        ' One reader variable serves the expense query, the invoice query and the boleta query in
        ' turn; each new query result replaces the previous reader.
        Dim RSConsulta As DataTableReader
        Dim sSQL As String

        Dim telefono As String
        ' -1 marks that no phone is available; texto11 takes the phone only when the value differs
        ' from it.
        telefono = "-1"
        ' A row paid partly in cash and partly by card gives two rows: the cash amount first, then
        ' the card amount on a copy of the same row.
        Dim VCobrado As Double
        ' Goes 0 to 1 to 0 while one split row is handled, so each split starts again at 0.
        VCobrado = 0

        Dim tablainf As New System.Data.DataTable
        ' Fill loads whatever informes already holds, which also gives NewRow the table's columns.
        ' The command builder derives the insert statement from this select.
        Dim adaptadorinf As New System.Data.OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cmbinf As New System.Data.OleDb.OleDbCommandBuilder(adaptadorinf)
        ' The parameters are named after the columns. Only the insert command is set, which is
        ' enough because the sub only adds rows.
        adaptadorinf.InsertCommand = cmbinf.GetInsertCommand(True)
        adaptadorinf.Fill(tablainf)

        Dim total_gastos As Double
        'calculamos si hay gastos en la fecha
        total_gastos = 0

        ' Any error in the expense query or in reading its result is skipped, leaving total_gastos
        ' at 0. The On Error GoTo 0 below turns normal error raising back on before the sales
        ' queries run.
        On Error Resume Next
        ' The # delimiters form Access-style date literals. Expenses are filtered on their fecha
        ' column, while sales are filtered on fechaventa.
        sSQL = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"

        RSConsulta = bd_anterior.ConsultaBD_DataTableReader(sSQL)
        If RSConsulta.Read Then
            ' A sum over no rows returns null rather than 0, so null is mapped to 0 here.
            total_gastos = IIf(IsDBNull(RSConsulta("valor")), 0, RSConsulta("valor"))
        End If
        RSConsulta.Close()

        On Error GoTo 0


        ' These accumulators are filled only in Fast mode. They add up the total column across
        ' both the invoice loop and the boleta loop.
        Dim gRecogida As Double
        Dim gLlevar As Double
        Dim gMesa As Double
        Dim gDomicilio As Double
        Dim gSalon As Double

        gRecogida = 0
        gLlevar = 0
        gMesa = 0
        gDomicilio = 0
        gSalon = 0

        ' The LEFT JOINs keep headers that have no table or an unmatched zone; NumMesa and
        ' NombreSalon then come back null. Borrar=0 leaves out deleted headers.
        sSQL = "SELECT cabecera_factura.Numero, " & _
           "       cabecera_factura.Fecha, " & _
           "       cabecera_factura.Camarero, " & _
           "       cabecera_factura.Zona_Venta, " & _
           "       cabecera_factura.Total, " & _
           "       cabecera_factura.Pago, " & _
           "       cabecera_factura.Descuento, " & _
           "       cabecera_factura.Hora, " & _
           "       cabecera_factura.Codigo_Camarero, " & _
           "       cabecera_factura.Hora_Inicio, " & _
           "       cabecera_factura.Borrar, " & _
           "       cabecera_factura.Impuesto, " & _
           "       cabecera_factura.recargo, " & _
           "       cabecera_factura.impuestoincluido, " & _
           "       cabecera_factura.efectivo, " & _
           "       cabecera_factura.tarjeta, " & _
           "       cabecera_factura.cliente, " & _
           "       cabecera_factura.fechaventa, " & _
           "       mesas.NumMesa, " & _
           "       salones.nombre as NombreSalon, " & _
           "       cabecera_factura.modoventa " & _
           " FROM (cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo) LEFT JOIN salones ON cabecera_factura.Zona_Venta = salones.codigo " & _
           " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# AND ((cabecera_factura.Borrar)=0)"


        RSConsulta = bd_anterior.ConsultaBD_DataTableReader(sSQL)
        UnicoSalon = 0
        While RSConsulta.Read

            Dim rowinf As System.Data.DataRow

            ' The row is built off-table and added only at the end of the iteration, or split into
            ' two rows in the payment step.
            rowinf = tablainf.NewRow

            ' A null tax is stored as 0, so the report never receives an empty tax value.
            If IsDBNull(RSConsulta("impuesto")) Then
                rowinf("Numerico1") = 0
            Else
                rowinf("Numerico1") = RSConsulta("impuesto")
            End If

            ' Texto3 marks the document kind; invoice rows use F.
            rowinf("Texto3") = "F"


            ' In Fast mode texto21 names the sale mode for modoventa 0 to 4, with 4 using the zone
            ' name. A modoventa outside that range leaves texto21 unset. In other modes texto21 is
            ' always the zone name from salones.
            If modoCaja = Fast Then
                Select Case RSConsulta("modoventa")
                    Case 0
                        rowinf("texto21") = "Local"
                    Case 1
                        rowinf("texto21") = "Llevar"
                    Case 2
                        rowinf("texto21") = "Recogida"
                    Case 3
                        rowinf("texto21") = "A Domicilio"
                    Case 4
                        rowinf("texto21") = RSConsulta("nombresalon")
                End Select
            Else
                rowinf("texto21") = RSConsulta("nombresalon")
            End If

            rowinf("texto23") = RSConsulta("camarero")
            ' Numero is stored twice: as text in texto22 and as a number in numerico10.
            rowinf("texto22") = RSConsulta("Numero")
            rowinf("numerico10") = RSConsulta("Numero")

            If modoCaja = Fast Then
                If UnicoSalon <> 1 Then

                    ' gRecogida collects mode 2 (Recogida) and gMesa collects mode 4, to match
                    ' the labels written to texto33 and texto31 after the loops.
                    Select Case RSConsulta("modoventa")
                        Case 0
                            rowinf("texto11") = "Local"
                            gSalon = gSalon + RSConsulta("total")
                        Case 1
                            rowinf("texto11") = "Llevar"
                            gLlevar = gLlevar + RSConsulta("total")
                        Case 2
                            rowinf("texto11") = "Recogida"
                            gRecogida = gRecogida + RSConsulta("total")
                        Case 3
                            rowinf("texto11") = "A Domicilio"
                            gDomicilio = gDomicilio + RSConsulta("total")
                        Case 4
                            rowinf("texto11") = RSConsulta("nombresalon")
                            gMesa = gMesa + RSConsulta("total")
                    End Select
                End If
            Else
                ' With no table, zone 100 shows the customer's phone and any other zone shows Barra.
                If IsDBNull(RSConsulta("nummesa")) Then
                    ' telefono is sent with the customer code. The result is used only if it no
                    ' longer equals the -1 marker.
                    If RSConsulta("Zona_Venta") = 100 Then
                        LocalizarCliente(bd_anterior, RSConsulta("cliente"), telefono)
                        If telefono <> "-1" Then
                            rowinf("texto11") = telefono
                        End If
                    Else
                        rowinf("texto11") = "Barra"
                    End If
                Else
                    ' When a table is joined, texto11 shows its number instead of Barra or the
                    ' phone.
                    rowinf("texto11") = RSConsulta("nummesa")
                End If
            End If


            ' These zone codes are checked after the labels above, so they override texto21 and
            ' texto11 in every mode. In Fast mode the row has already been counted in a mode
            ' total. For example, a modoventa 1 row in zone -1 still adds to gLlevar but shows
            ' Caja Rapida with an empty texto11.
            If RSConsulta("Zona_Venta") = 101 Then
                rowinf("texto21") = "Entrada"
                rowinf("texto11") = ""
            End If

            If RSConsulta("Zona_Venta") = 102 Then
                rowinf("texto21") = "Ropero"
                rowinf("texto11") = ""
            End If

            If RSConsulta("Zona_Venta") = 0 Then
                rowinf("texto21") = "Cobro Parcial"
                rowinf("texto11") = "CobroP"
            End If

            If RSConsulta("Zona_Venta") = -1 Then
                rowinf("texto21") = "Caja Rapida"
                rowinf("texto11") = ""
            End If

            ' Numerico4 holds the discount and Numerico3 the surcharge. doble1 always keeps the
            ' full total, while Numerico2 starts at the total and the payment split below may
            ' replace it.
            rowinf("Numerico4") = RSConsulta("descuento")
            rowinf("FECHA3") = RSConsulta("hora")
            rowinf("doble1") = RSConsulta("total")
            rowinf("fecha4") = RSConsulta("Hora_Inicio")
            ' The sale date text always uses dd/MM/yyyy, whatever formatoFecha is.
            rowinf("Texto5") = Format(RSConsulta("fechaVenta"), "dd/MM/yyyy")
            rowinf("Numerico2") = CDbl(RSConsulta("total"))
            rowinf("Numerico3") = RSConsulta("recargo")

            ' A single row is written when either amount is zero. Pago 0 leaves Texto4 empty; any
            ' other code is looked up by name.
            If RSConsulta("efectivo") = 0 Or RSConsulta("tarjeta") = 0 Then
                If RSConsulta("Pago") <> 0 Then
                    rowinf("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, RSConsulta("pago"))
                End If
            Else
                ' Example: total 50, efectivo 30, tarjeta 20. The cash row gets Numerico2 30 and
                ' Efectivo. Its copy gets Numerico2 20 and Tarjeta/Mixto when Pago is 1. Both rows
                ' keep doble1 at 50.
                If VCobrado = 0 Then
                    rowinf("Texto4") = "Efectivo"
                    rowinf("Numerico2") = RSConsulta("efectivo")
                    ' A DataRow can belong to a table only once, so the card part goes on a new
                    ' row that copies every value from the cash row.
                    tablainf.Rows.Add(rowinf)
                    VCobrado = 1
                    Dim filaTarjeta As DataRow = tablainf.NewRow()
                    filaTarjeta.ItemArray = rowinf.ItemArray
                    rowinf = filaTarjeta
                End If
                ' This branch always runs after the block above has set VCobrado to 1, and it
                ' resets VCobrado to 0 for the next header.
                If VCobrado = 1 Then
                    If RSConsulta("Pago") = 1 Then
                        rowinf("Texto4") = "Tarjeta/Mixto"
                    Else
                        rowinf("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, RSConsulta("pago"))
                    End If
                    rowinf("Numerico2") = RSConsulta("tarjeta")
                    VCobrado = 0
                End If
            End If

            ' Adds either the single row or the card copy of a split row.
            tablainf.Rows.Add(rowinf)

        End While

        'BOLETAS
        If ChilePeru = True Then
            ' Same columns, joins and filters as the invoice query, applied to cabecera_boleta.
            sSQL = "SELECT cabecera_boleta.Numero, " & _
                    "       cabecera_boleta.Fecha, " & _
                    "       cabecera_boleta.Camarero, " & _
                    "       cabecera_boleta.Zona_Venta, " & _
                    "       cabecera_boleta.Total, " & _
                    "       cabecera_boleta.Pago, " & _
                    "       cabecera_boleta.Descuento, " & _
                    "       cabecera_boleta.Hora, " & _
                    "       cabecera_boleta.Codigo_Camarero, " & _
                    "       cabecera_boleta.Hora_Inicio, " & _
                    "       cabecera_boleta.Borrar, " & _
                    "       cabecera_boleta.Impuesto, " & _
                    "       cabecera_boleta.recargo, " & _
                    "       cabecera_boleta.impuestoincluido, " & _
                    "       cabecera_boleta.efectivo, " & _
                    "       cabecera_boleta.tarjeta, " & _
                    "       cabecera_boleta.cliente, " & _
                    "       cabecera_boleta.fechaventa, " & _
                    "       mesas.NumMesa, " & _
                    "       salones.nombre as NombreSalon, " & _
                    "       cabecera_boleta.modoventa " & _
                    " FROM (cabecera_boleta LEFT JOIN mesas ON cabecera_boleta.Mesa = mesas.codigo) LEFT JOIN salones ON cabecera_boleta.Zona_Venta = salones.codigo " & _
                    " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# AND ((cabecera_boleta.Borrar)=0)"

            RSConsulta = bd_anterior.ConsultaBD_DataTableReader(sSQL)
            UnicoSalon = 0
            ' Repeats the invoice loop for boletas. telefono, VCobrado and the mode totals carry
            ' over from it.
            While RSConsulta.Read

                Dim rowinf As System.Data.DataRow

                rowinf = tablainf.NewRow

                If IsDBNull(RSConsulta("impuesto")) Then
                    rowinf("Numerico1") = 0
                Else
                    rowinf("Numerico1") = RSConsulta("impuesto")
                End If
                If ChilePeru = True Then
                    ' Boleta rows are marked B, which separates them from the F invoice rows.
                    rowinf("Texto3") = "B"
                Else
                    rowinf("Texto3") = "T"
                End If


                If modoCaja = Fast Then
                    Select Case RSConsulta("modoventa")
                        Case 0
                            rowinf("texto21") = "Local"
                        Case 1
                            rowinf("texto21") = "Llevar"
                        Case 2
                            rowinf("texto21") = "Recogida"
                        Case 3
                            rowinf("texto21") = "A Domicilio"
                        Case 4
                            rowinf("texto21") = RSConsulta("nombresalon")
                    End Select
                Else
                    rowinf("texto21") = RSConsulta("nombresalon")
                End If



                rowinf("texto23") = RSConsulta("camarero")
                rowinf("texto22") = RSConsulta("Numero")
                rowinf("numerico10") = RSConsulta("Numero")

                ' Boleta totals go into the same accumulators, so the per-mode lines cover
                ' invoices and boletas together.
                If modoCaja = Fast Then
                    If UnicoSalon <> 1 Then
                        Select Case RSConsulta("modoventa")
                            Case 0
                                rowinf("texto11") = "Local"
                                gSalon = gSalon + RSConsulta("total")
                            Case 1
                                rowinf("texto11") = "Llevar"
                                gLlevar = gLlevar + RSConsulta("total")
                            Case 2
                                rowinf("texto11") = "Recogida"
                                gRecogida = gRecogida + RSConsulta("total")
                            Case 3
                                rowinf("texto11") = "A Domicilio"
                                gDomicilio = gDomicilio + RSConsulta("total")
                            Case 4
                                rowinf("texto11") = RSConsulta("nombresalon")
                                gMesa = gMesa + RSConsulta("total")
                        End Select
                    End If
                Else
                    If IsDBNull(RSConsulta("nummesa")) Then
                        If RSConsulta("Zona_Venta") = 100 Then
                            LocalizarCliente(bd_anterior, RSConsulta("cliente"), telefono)
                            If telefono <> "-1" Then
                                rowinf("texto11") = telefono
                            End If
                        Else
                            rowinf("texto11") = "Barra"
                        End If
                    Else
                        rowinf("texto11") = RSConsulta("nummesa")
                    End If
                End If


                If RSConsulta("Zona_Venta") = 101 Then
                    rowinf("texto21") = "Entrada"
                    rowinf("texto11") = ""
                End If

                If RSConsulta("Zona_Venta") = 102 Then
                    rowinf("texto21") = "Ropero"
                    rowinf("texto11") = ""
                End If

                If RSConsulta("Zona_Venta") = 0 Then
                    rowinf("texto21") = "Cobro Parcial"
                    rowinf("texto11") = "CobroP"
                End If

                If RSConsulta("Zona_Venta") = -1 Then
                    rowinf("texto21") = "Caja Rapida"
                    rowinf("texto11") = ""
                End If

                ' Same column mapping as for invoices. Numerico2 can again be replaced by the cash
                ' or card amount below.
                rowinf("Numerico4") = RSConsulta("descuento")
                rowinf("FECHA3") = RSConsulta("hora")
                rowinf("doble1") = RSConsulta("total")
                rowinf("fecha4") = RSConsulta("Hora_Inicio")
                rowinf("Texto5") = Format(RSConsulta("fechaVenta"), "dd/MM/yyyy")
                rowinf("Numerico2") = CDbl(RSConsulta("total"))
                rowinf("Numerico3") = RSConsulta("recargo")


                ' Same payment rules as for invoices.
                If RSConsulta("efectivo") = 0 Or RSConsulta("tarjeta") = 0 Then
                    If RSConsulta("Pago") <> 0 Then
                        rowinf("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, RSConsulta("pago"))
                    End If
                Else
                    If VCobrado = 0 Then
                        rowinf("Texto4") = "Efectivo"
                        rowinf("Numerico2") = RSConsulta("efectivo")
                        tablainf.Rows.Add(rowinf)
                        VCobrado = 1
                        Dim filaTarjeta As DataRow = tablainf.NewRow()
                        filaTarjeta.ItemArray = rowinf.ItemArray
                        rowinf = filaTarjeta
                    End If
                    If VCobrado = 1 Then
                        If RSConsulta("Pago") = 1 Then
                            rowinf("Texto4") = "Tarjeta/Mixto"
                        Else
                            rowinf("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, RSConsulta("pago"))
                        End If
                        rowinf("Numerico2") = RSConsulta("tarjeta")
                        VCobrado = 0
                    End If
                End If



                ' The boleta row or its card copy is only added here, after the payment step.
                tablainf.Rows.Add(rowinf)
            End While
        End If
        ' Sends only the rows added in the loops, since the rows loaded by Fill are unchanged. It
        ' must come before the updates below so those updates also reach the new rows.
        adaptadorinf.Update(tablainf)

        ' No WHERE clause is used, so the value reaches every row of informes, including any rows
        ' loaded by Fill. Replace turns a decimal comma into a point for SQL; for example, 12,5 is
        ' written as 12.5.
        bdInformes.GrabacionBD("update informes set numerico5= " & Replace(total_gastos, ",", "."))
        ' Single quotes are doubled so the names stay inside the SQL string literal. The dates
        ' use formatoFecha, as the queries do.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " & _
                                "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " & _
                                "                    fecha1= #" & Format(desde, formatoFecha) & "#, " & _
                                "                    fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' The language name is compared in upper case, so any casing of Castellano takes the
        ' literal Spanish headings.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then

            ' Each heading is translated, and any single quote in the translation is doubled
            ' before it is placed in the SQL literal.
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
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") & "' where texto23 is null")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(traducirTexto(bd_anterior, "Recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            ' The Desde and Hasta captions use ToShortDateString, which follows the current
            ' culture, unlike fecha1 and fecha2.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas x Zonas Formato General"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & Replace(traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
        Else
            ' The Castellano branch writes the same heading columns as fixed Spanish text, with no
            ' translation lookup.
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
            bdInformes.GrabacionBD("update informes set texto23='Descuento' where texto23 is null")
            bdInformes.GrabacionBD("update informes set texto24='Recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Ventas x Zonas Formato General'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")
        End If
        ' The per-mode totals go last: the company and heading updates above also write texto35,
        ' texto34, texto32 and texto31.
        If modoCaja = Fast Then
            ' Each total is shown with two decimals by FormatNumber; for example, 1234.5 becomes
            ' 1,234.50 where the culture uses those separators. The labels and amounts are written
            ' into the same columns on every row.
            bdInformes.GrabacionBD("update informes set texto35 = 'Consumidos en Local      " & FormatNumber(gSalon, 2) & "',  " & _
                                    " texto34 = 'Para Llevar                         " & FormatNumber(gLlevar, 2) & "',  " & _
                                    " texto33 = 'Recogidas en local              " & FormatNumber(gRecogida, 2) & "',  " & _
                                    " texto32 = 'A domicilio                         " & FormatNumber(gDomicilio, 2) & "', " & _
                                    " texto31 = 'Con Atencion en mesa                " & FormatNumber(gMesa, 2) & "'")
        End If

    End Sub

End Class
