' Loads the invoices from bd_anterior that are dated between desde and hasta and not marked
' Borrar, plus the receipts when ChilePeru is set, and turns each sale into an informes row. A
' sale paid partly in cash and partly by card gives two rows. Each row carries the hour band,
' waiter, number, table or sale mode, net and gross amounts and the payment name. The adapter
' writes the new rows first, and only after that do plain UPDATE statements on bdInformes stamp
' the company data, date range and headings. The invoice and receipt loops fill the same columns
' by the same rules and share varEfectivo and telefono.
Option Strict Off
Option Explicit On

Imports UtilidadesNet
Imports System.Data.OleDb

Partial Public Class Ventas

    ''' <summary>
    ''' Appends one informes row per invoice in the desde-hasta range, plus one per receipt when
    ''' ChilePeru is set, then writes the company, date range and headings onto every informes row
    ''' (the Descuento heading only onto rows with no waiter in texto23).
    ''' </summary>
    Public Sub crearInformeVentasPorHoras()
        Dim dr As DataTableReader

        Dim strsql As String
        Dim i As Integer

        ' -1 is the value tested before a customer phone is written to texto11.
        Dim telefono As String = "-1"
        ' Tracks which half of a mixed payment is being built: 0 before the cash row, 1 while the
        ' card row is pending. The mixed branch always sets it back to 0, so each sale starts from
        ' 0.
        Dim varEfectivo As Integer = 0

        Dim tablaInformes As New DataTable
        ' Selecting every column gives the command builder the schema it needs to build the insert
        ' for the staging table.
        Dim adInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDbCommandBuilder(adInformes)

        ' GetInsertCommand(True) names the parameters after the columns. Only inserts are needed,
        ' because no loaded row is changed here.
        adInformes.InsertCommand = cbInformes.GetInsertCommand(True)

        ' Fill loads the rows already in informes. Update then inserts only the new ones, but the
        ' UPDATE statements below (all but the texto23 one) have no WHERE and rewrite every row.
        adInformes.Fill(tablaInformes)

        ' The dates are Access-style #date# literals built with formatoFecha. BETWEEN keeps both
        ' ends of the range, and Borrar=0 leaves out deleted invoices. The LEFT JOINs keep sales
        ' with no table or zone, and those arrive with a null NumMesa or NombreSalon.
        strsql = "SELECT " _
       & "cabecera_factura.Numero, " _
       & "       cabecera_factura.Fecha, " _
       & "       cabecera_factura.Camarero, " _
       & "       cabecera_factura.Zona_Venta, " _
       & "       cabecera_factura.Total, " _
       & "       cabecera_factura.Pago, " _
       & "       cabecera_factura.Descuento, " _
       & "       cabecera_factura.Hora, " _
       & "       cabecera_factura.Codigo_Camarero, " _
       & "       cabecera_factura.Hora_Inicio, " _
       & "       cabecera_factura.Borrar, " _
       & "       cabecera_factura.Impuesto, " _
       & "       cabecera_factura.recargo, " _
       & "       cabecera_factura.impuestoincluido, " _
       & "       cabecera_factura.efectivo, " _
       & "       cabecera_factura.tarjeta, " _
       & "       cabecera_factura.cliente, " _
       & "       cabecera_factura.fechaventa, " _
       & "       mesas.NumMesa, " _
       & "       salones.nombre as NombreSalon, " _
       & "       cabecera_factura.modoventa " _
       & " FROM (cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo) LEFT JOIN salones ON cabecera_factura.Zona_Venta = salones.codigo " _
       & " where " _
       & "fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# " _
       & "AND ((cabecera_factura.Borrar)=0)"

        dr = bd_anterior.ConsultaBD_DataTableReader(strsql)
        i = 0

        ' Each pass adds one row at the end, and a mixed payment adds one more row earlier in the
        ' pass.
        While dr.Read


            Dim fila As DataRow = tablaInformes.NewRow

            ' A null tax is stored as 0 rather than left null.
            If IsDBNull(dr("impuesto")) Then
                fila("numerico1") = 0
            Else
                fila("numerico1") = dr("impuesto")
            End If

            ' Builds the one-hour band the sale falls in. A hora of 09:35 gives "09: 00 - 10:00",
            ' because Format keeps the leading zero and Val drops it before adding 1. A sale at
            ' 23:10 gives "23: 00 - 24:00".
            fila("texto21") = Format(dr("hora"), "HH") & ": 00 - " & Val(Format(dr("hora"), "HH")) + 1 & ":00"

            ' A null waiter is stored as DBNull, and that is what the later texto23 heading update
            ' selects on.
            fila("texto23") = dr("camarero") 'PosCaM
            fila("numerico10") = dr("Numero") 'PosNum
            ' F tags the row as an invoice; receipts are tagged B below.
            fila("texto3") = "F"

            ' In Fast mode the sale mode takes the place of the table. A modoventa outside 0 to 3
            ' leaves texto11 unset.
            If modoCaja = Fast Then
                Select Case dr("modoventa")
                    Case 0
                        fila("texto11") = "Local"
                    Case 1
                        fila("texto11") = "Llevar"
                    Case 2
                        fila("texto11") = "Recogida"
                    Case 3
                        fila("texto11") = "A Domicilio"
                End Select
            Else
                ' A null NumMesa means the LEFT JOIN found no table for this sale.
                If (IsDBNull(dr("nummesa"))) Then
                    ' With no table, zone 100 shows the customer's phone only when LocalizarCliente
                    ' sets telefono to something other than -1. Other zones show Barra.
                    If dr("Zona_Venta") = 100 Then

                        LocalizarCliente(bd_anterior, dr("cliente"), telefono)

                        If telefono <> "-1" Then
                            fila("texto11") = telefono
                        End If
                    Else
                        fila("texto11") = "Barra"
                    End If
                Else
                    fila("texto11") = dr("nummesa") 'PosMes
                End If
            End If

            ' This check runs after every choice above, in either mode, so zone 0 sales always
            ' show CobroP.
            If dr("Zona_Venta") = 0 Then
                fila("texto11") = "CobroP"
            End If

            fila("Numerico4") = dr("descuento") 'PosDto
            fila("FECHA3") = dr("hora") 'PosHOR
            ' Net of tax, e.g. total 12.10 and impuesto 2.10 give 10.00; a null impuesto counts
            ' as 0. A mixed payment overwrites this below with its cash or card share.
            fila("numerico2") = dr("total") - IIf(IsDBNull(dr("impuesto")), 0, dr("impuesto")) 'PosiTot
            fila("fecha4") = dr("Hora_Inicio") 'PosHAp
            fila("Texto5") = Format(dr("fechaVenta"), "dd/MM/yyyy")

            ' Numerico9 keeps the gross total with tax, while numerico2 holds the net amount or a
            ' payment share. For example, a 12.10 sale paid 5 in cash and 7.10 by card gives
            ' Numerico9 12.10 on both rows, with numerico2 5 on the first and 7.10 on the second.
            fila("Numerico9") = CDbl(dr("total")) 'precal

            fila("Numerico3") = dr("recargo") 'PosRec


            ' A sale counts as mixed only when both efectivo and tarjeta are nonzero. Otherwise
            ' the payment name comes from the Pago code, and Pago 0 leaves Texto4 unset.
            If dr("efectivo") = 0 Or dr("tarjeta") = 0 Then
                'PosPag
                If dr("Pago") <> 0 Then

                    fila("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, dr("pago"))

                End If
            Else 'ES MIXTO, HAY QUE PONERLO A EFECTIVO Y A TARJETA
                ' A mixed sale gives two rows: the cash share first, then the card share on a
                ' copy of the same row.
                If varEfectivo = 0 Then
                    fila("Texto4") = "Efectivo"
                    fila("Numerico2") = dr("efectivo")
                    ' The cash row is added here, before it is copied, so it enters the table
                    ' ahead of the card row.
                    tablaInformes.Rows.Add(fila)
                    varEfectivo = 1
                    ' ItemArray copies every column value into a new detached row. The card row
                    ' starts identical to the cash row, and only Texto4 and Numerico2 change after
                    ' this.
                    Dim filaTarjeta As DataRow = tablaInformes.NewRow()
                    filaTarjeta.ItemArray = fila.ItemArray
                    fila = filaTarjeta
                End If
                ' Runs in the same pass, straight after the block above, because varEfectivo was
                ' just set to 1.
                If varEfectivo = 1 Then
                    ' Pago 1 gets the fixed Tarjeta/Mixto label. Other codes are looked up by
                    ' name, as in the single-payment case.
                    If dr("Pago") = 1 Then
                        fila("Texto4") = "Tarjeta/Mixto"
                    Else
                        fila("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, dr("pago"))
                    End If

                    fila("Numerico2") = dr("tarjeta")
                    varEfectivo = 0
                End If
            End If

            ' Adds the single-payment row, or the card copy when the sale is mixed.
            tablaInformes.Rows.Add(fila)

        End While

        ' The reader is closed before dr is reassigned to the receipt query.
        dr.Close()

        ' Receipts come from cabecera_boleta with the same columns, joins and filters, and go
        ' through the same mapping as invoices.
        If ChilePeru Then
            strsql = "SELECT " _
           & "cabecera_boleta.Numero, " _
           & "       cabecera_boleta.Fecha, " _
           & "       cabecera_boleta.Camarero, " _
           & "       cabecera_boleta.Zona_Venta, " _
           & "       cabecera_boleta.Total, " _
           & "       cabecera_boleta.Pago, " _
           & "       cabecera_boleta.Descuento, " _
           & "       cabecera_boleta.Hora, " _
           & "       cabecera_boleta.Codigo_Camarero, " _
           & "       cabecera_boleta.Hora_Inicio, " _
           & "       cabecera_boleta.Borrar, " _
           & "       cabecera_boleta.Impuesto, " _
           & "       cabecera_boleta.recargo, " _
           & "       cabecera_boleta.impuestoincluido, " _
           & "       cabecera_boleta.efectivo, " _
           & "       cabecera_boleta.tarjeta, " _
           & "       cabecera_boleta.cliente, " _
           & "       cabecera_boleta.fechaventa, " _
           & "       mesas.NumMesa, " _
           & "       salones.nombre as NombreSalon, " _
           & "       cabecera_boleta.modoventa " _
           & " FROM (cabecera_boleta LEFT JOIN mesas ON cabecera_boleta.Mesa = mesas.codigo) LEFT JOIN salones ON cabecera_boleta.Zona_Venta = salones.codigo " _
           & " where " _
           & "fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# " _
           & "AND ((cabecera_boleta.Borrar)=0)"

            dr = bd_anterior.ConsultaBD_DataTableReader(strsql)
            i = 0

            While dr.Read


                ' Built by the same rules as an invoice row, so both kinds group and total
                ' together in the report.
                Dim fila As DataRow = tablaInformes.NewRow

                If IsDBNull(dr("impuesto")) Then
                    fila("numerico1") = 0
                Else
                    fila("numerico1") = dr("impuesto")
                End If

                ' Same hour band as for invoices; for example, 14:05 gives "14: 00 - 15:00".
                fila("texto21") = Format(dr("hora"), "HH") & ": 00 - " & Val(Format(dr("hora"), "HH")) + 1 & ":00"

                fila("texto23") = dr("camarero") 'PosCaM
                fila("numerico10") = dr("Numero") 'PosNum

                ' ChilePeru is already set inside this block, so receipts are tagged B.
                If ChilePeru Then
                    fila("texto3") = "B"
                Else
                    fila("texto3") = "T"
                End If

                ' The sale mode or table is chosen exactly as in the invoice loop, including the
                ' phone lookup for zone 100.
                If modoCaja = Fast Then
                    Select Case dr("modoventa")
                        Case 0
                            fila("texto11") = "Local"
                        Case 1
                            fila("texto11") = "Llevar"
                        Case 2
                            fila("texto11") = "Recogida"
                        Case 3
                            fila("texto11") = "A Domicilio"
                    End Select
                Else

                    If (IsDBNull(dr("nummesa"))) Then
                        If dr("Zona_Venta") = 100 Then

                            LocalizarCliente(bd_anterior, dr("cliente"), telefono)

                            If telefono <> "-1" Then
                                fila("texto11") = telefono
                            End If
                        Else
                            fila("texto11") = "Barra"
                        End If
                    Else
                        fila("texto11") = dr("nummesa") 'PosMes
                    End If
                End If

                ' As with invoices, zone 0 overrides any earlier value of texto11.
                If dr("Zona_Venta") = 0 Then
                    fila("texto11") = "CobroP"
                End If

                fila("Numerico4") = dr("descuento") 'PosDto
                fila("FECHA3") = dr("hora") 'PosHOR
                ' Net of tax as for invoices; a null impuesto counts as 0.
                fila("numerico2") = dr("total") - IIf(IsDBNull(dr("impuesto")), 0, dr("impuesto")) 'PosiTot
                fila("fecha4") = dr("Hora_Inicio") 'PosHAp
                fila("Texto5") = Format(dr("fechaVenta"), "dd/MM/yyyy")

                fila("Numerico9") = CDbl(dr("total")) 'precal

                fila("Numerico3") = dr("recargo") 'PosRec


                ' A receipt is mixed only when both efectivo and tarjeta are nonzero, the same
                ' test used for invoices.
                If dr("efectivo") = 0 Or dr("tarjeta") = 0 Then
                    'PosPag
                    If dr("Pago") <> 0 Then

                        fila("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, dr("pago"))

                    End If
                Else 'ES MIXTO, HAY QUE PONERLO A EFECTIVO Y A TARJETA
                    ' Mixed receipts split into a cash row and a card row, as invoices do.
                    ' varEfectivo is back at 0 after any earlier mixed sale.
                    If varEfectivo = 0 Then
                        fila("Texto4") = "Efectivo"
                        fila("Numerico2") = dr("efectivo")
                        tablaInformes.Rows.Add(fila)
                        varEfectivo = 1
                        Dim filaTarjeta As DataRow = tablaInformes.NewRow()
                        filaTarjeta.ItemArray = fila.ItemArray
                        fila = filaTarjeta
                    End If
                    If varEfectivo = 1 Then
                        If dr("Pago") = 1 Then
                            fila("Texto4") = "Tarjeta/Mixto"
                        Else
                            fila("Texto4") = obtenerNomFormaPagoXCodigo(bd_anterior, dr("pago"))
                        End If

                        fila("Numerico2") = dr("tarjeta")
                        varEfectivo = 0
                    End If
                End If

                ' Adds the single-payment receipt row, or the card copy of a mixed one.
                tablaInformes.Rows.Add(fila)

            End While

            ' The receipt reader is closed before the rows are written.
            dr.Close()

        End If

        ' Update sends only rows in the Added state, so the rows loaded by Fill are not inserted
        ' again. The header UPDATEs run after this call.
        adInformes.Update(tablaInformes)

        ' Single quotes are doubled so names containing an apostrophe stay valid SQL string
        ' literals. The dates use formatoFecha, as the queries do.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " _
                                & "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "', " _
                                & "                    fecha1= #" & Format(desde, formatoFecha) & "#, " _
                                & "                    fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' Headings come from traducirTexto unless the language is Castellano, compared in upper
        ' case. Otherwise the Spanish literals are written directly.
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

            bdInformes.GrabacionBD("update informes set texto23='" & Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") & "' where texto23 is null")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(traducirTexto(bd_anterior, "Recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            ' The date after the label comes from ToShortDateString, so it follows the current
            ' culture rather than formatoFecha.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "VENTAS POR HORAS"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & Replace(traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")

        Else
            ' These literals contain no quote, so they need no Replace step.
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

            ' Rows that already hold a waiter name keep it, because only null texto23 values are
            ' overwritten.
            bdInformes.GrabacionBD("update informes set texto23='Descuento' where texto23 is null")
            bdInformes.GrabacionBD("update informes set texto24='Recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            ' As in the translated branch, the date text here follows the current culture.
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='VENTAS POR HORAS'")
            bdInformes.GrabacionBD("update informes set texto18='Total Descuentos'")
            bdInformes.GrabacionBD("update informes set texto19='Total Recargos'")
            bdInformes.GrabacionBD("update informes set texto16='Total Gastos'")
        End If
    End Sub
End Class
