' Builds the rows and header values for a sales-by-day report in the informes table, reading from
' bd_anterior over the period desde to hasta. Each invoice in the period becomes one appended row
' with its date, number, amounts and tip, and so does each boleta when ChilePeru is set; these
' rows are saved through a data adapter. Afterwards, UPDATE statements with no WHERE clause write
' the period totals, the company data, the dates and the column captions onto every row of
' informes. Expenses are always totalled, while opening cash and withdrawals are only totalled for
' a single-day period. Those updates run after the adapter saves, so the new rows receive them
' too.
Imports UtilidadesNet

Partial Public Class Ventas

    Public Sub CrearListadoVentasXDia()

        Dim cadena_texto As String = ""
        Dim consulta As System.Data.DataTableReader

        ' Period totals stay 0 unless their query returns a non-null sum; CajaInicial and
        ' TotalRetiradas are only queried when the period is one day.
        Dim Gastos As Double = 0
        Dim CajaInicial As Double = 0
        Dim TotalRetiradas As Double = 0


        Dim tablaInformes As New DataTable
        ' The table is filled with the rows already in informes so new rows can be appended to it;
        ' on Update only the added rows are sent back, through the generated insert command.
        Dim adInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim comandbuilder As New OleDb.OleDbCommandBuilder(adInformes)
        ' Passing True makes the builder name the insert parameters after the column names rather
        ' than by position.
        adInformes.InsertCommand = comandbuilder.GetInsertCommand(True)
        adInformes.Fill(tablaInformes)

        'primeramente sacamos todos los datos del cierre de caja
        If desde = hasta Then
            ' Sums CajaInicialSiguienteDia from cierre_caja for that one day; the # delimiters
            ' form Access date literals written with formatoFecha.
            cadena_texto = "Select sum(CajaInicialSiguienteDia) as importe from cierre_caja where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
            consulta = bd_anterior.ConsultaBD_DataTableReader(cadena_texto)
            If consulta.Read Then
                CajaInicial = IIf(IsDBNull(consulta("importe")) = True, 0, consulta("importe"))
            End If
        End If


        ' The left join keeps sales with no tip, giving a null propina. Grouping by every selected
        ' column collapses identical joined rows, but a sale with two different tip amounts still
        ' comes out as two rows. Rows with borrar other than 0 are left out, and the rows come
        ' sorted by number.
        cadena_texto = "Select cabecera_factura.fechaventa,cabecera_Factura.numero, cabecera_Factura.total as total, cabecera_factura.impuesto as impuesto, cabecera_factura.descuento as descuento, cabecera_factura.recargo as recargo, propinas.importe as propina  " _
                      & " from (cabecera_factura left join propinas on cabecera_factura.numero = propinas.numVenta) " _
                      & " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# and cabecera_factura.borrar=0 " _
                      & " group by cabecera_factura.fechaventa,cabecera_Factura.numero, propinas.importe, cabecera_Factura.total, cabecera_Factura.impuesto, cabecera_Factura.descuento, cabecera_Factura.recargo " _
                      & " order by cabecera_Factura.numero"
        consulta = bd_anterior.ConsultaBD_DataTableReader(cadena_texto)
        While consulta.Read

            Dim FilaDatos As DataRow = tablaInformes.NewRow
            ' A null tax is stored as 0 in doble1, so the report works with a number rather than a
            ' null.
            If IsDBNull(consulta("impuesto")) Then
                FilaDatos("doble1") = 0
            Else
                FilaDatos("doble1") = consulta("impuesto")
            End If
            ' Texto4 labels the document type, which keeps invoice rows distinguishable from the
            ' boleta rows added later to the same table.
            FilaDatos("Texto4") = "Facturas"
            FilaDatos("fecha3") = consulta("fechaVenta")
            FilaDatos("Numerico10") = CLng(consulta("Numero"))
            ' If the subtraction raises an error, for instance with a null tax, Numerico2 is left
            ' unset and the row is still added; GoTo 0 then restores normal error handling for the
            ' rest of the loop.
            On Error Resume Next
            FilaDatos("Numerico2") = consulta("total") - consulta("impuesto")
            On Error GoTo 0

            FilaDatos("Numerico4") = consulta("descuento")
            FilaDatos("numerico1") = consulta("total")
            FilaDatos("Numerico3") = consulta("recargo")
            ' Net amount with tax, surcharge and discount taken off, e.g. total 121, tax 21,
            ' surcharge 5, discount 2 gives 93. A null tax, surcharge or discount counts as 0.
            FilaDatos("numerico6") = consulta("total") - IIf(IsDBNull(consulta("impuesto")), 0, consulta("impuesto")) - IIf(IsDBNull(consulta("recargo")), 0, consulta("recargo")) - IIf(IsDBNull(consulta("descuento")), 0, consulta("descuento"))
            ' The tip defaults to 0, and only a non-null positive amount replaces it, so a zero or
            ' negative tip shows as 0.
            FilaDatos("numerico5") = 0

            If Not IsDBNull(consulta("propina")) Then
                If consulta("propina") > 0 Then
                    FilaDatos("numerico5") = consulta("propina")

                End If

            End If

            tablaInformes.Rows.Add(FilaDatos)

        End While 'fin del bucle de la venta

        ' Saves the invoice rows now; once saved they count as unchanged, so the later Update
        ' inserts only the boleta rows.
        adInformes.Update(tablaInformes)

        'Hacemos el mismo bucle con fra simplificada

        If ChilePeru = True Then
            ' Same query and row layout as for invoices, run over cabecera_boleta; this only runs
            ' when ChilePeru is set.
            cadena_texto = "Select cabecera_boleta.fechaventa,cabecera_boleta.numero, cabecera_boleta.total as total, cabecera_boleta.impuesto as impuesto, cabecera_boleta.descuento as descuento, cabecera_boleta.recargo as recargo, propinas.importe as propina  " _
                      & " from (cabecera_boleta left join propinas on cabecera_boleta.numero = propinas.numVenta) " _
                      & " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# and cabecera_boleta.borrar=0 " _
                      & " group by cabecera_boleta.fechaventa,cabecera_boleta.numero, propinas.importe, cabecera_boleta.total, cabecera_boleta.impuesto, cabecera_boleta.descuento, cabecera_boleta.recargo " _
                      & " order by cabecera_boleta.numero"
            consulta = bd_anterior.ConsultaBD_DataTableReader(cadena_texto)
            While consulta.Read

                Dim FilaDatos As DataRow = tablaInformes.NewRow
                If IsDBNull(consulta("impuesto")) Then
                    FilaDatos("doble1") = 0
                Else
                    FilaDatos("doble1") = consulta("impuesto")
                End If
                If ChilePeru = True Then
                    FilaDatos("Texto4") = "Boletas"
                Else
                    FilaDatos("Texto4") = "Tickets"
                End If
                FilaDatos("fecha3") = consulta("fechaVenta")
                FilaDatos("Numerico10") = CLng(consulta("Numero"))
                On Error Resume Next
                ' Same handling as for invoices: a failed subtraction leaves Numerico2 unset
                ' without stopping the loop.
                FilaDatos("Numerico2") = consulta("total") - consulta("impuesto")
                On Error GoTo 0
                FilaDatos("Numerico4") = consulta("descuento")
                FilaDatos("numerico1") = consulta("total")
                FilaDatos("Numerico3") = consulta("recargo")
                FilaDatos("numerico6") = consulta("total") - IIf(IsDBNull(consulta("impuesto")), 0, consulta("impuesto")) - IIf(IsDBNull(consulta("recargo")), 0, consulta("recargo")) - IIf(IsDBNull(consulta("descuento")), 0, consulta("descuento"))
                FilaDatos("numerico5") = 0


                If Not IsDBNull(consulta("propina")) Then
                    If consulta("propina") > 0 Then
                        FilaDatos("numerico5") = consulta("propina")

                    End If

                End If

                tablaInformes.Rows.Add(FilaDatos)
            End While 'fin del bucle de la boleta
            consulta.Close()
        End If 'si chile o peru

        ' Inserts the boleta rows; when ChilePeru is off, no rows are pending and nothing is sent.
        adInformes.Update(tablaInformes)

        ' Expenses are summed over the whole period from the importe_decimal column, unlike
        ' opening cash and withdrawals, which are only taken for a single day.
        cadena_texto = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
        consulta = bd_anterior.ConsultaBD_DataTableReader(cadena_texto)
        If consulta.Read Then
            Gastos = IIf(IsDBNull(consulta("valor")) = True, 0, consulta("valor"))
        End If
        consulta.Close()


        If desde = hasta Then
            ' Withdrawals match the date exactly, which is enough because this branch only runs
            ' when desde equals hasta.
            cadena_texto = "Select sum(importe) as valor from retiradas where fecha = #" & Format(desde, formatoFecha) & "#"
            consulta = bd_anterior.ConsultaBD_DataTableReader(cadena_texto)
            If consulta.Read Then
                TotalRetiradas = IIf(IsDBNull(consulta("valor")) = True, 0, consulta("valor"))
            End If
            consulta.Close()
        End If


        'grabamos los importes
        bdInformes.GrabacionBD("update informes set numerico12= " & Replace(CajaInicial, ",", "."))
        ' Like the line above, each total is turned into text using the current culture, so a
        ' comma decimal separator is swapped for a dot to make a valid SQL number, e.g. 12,5
        ' becomes 12.5. With no WHERE clause, the same value lands on every row of informes.
        bdInformes.GrabacionBD("update informes set numerico11= " & Replace(Gastos, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico13= " & Replace(TotalRetiradas, ",", "."))

        ' Single quotes in the company name and address are doubled so they stay inside the SQL
        ' string literal; the period dates go into fecha1 and fecha2 on every row.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " _
                & "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "', " _
                & "                    fecha1= #" & Format(desde, formatoFecha) & "#, " _
                & "                    fecha2= #" & Format(hasta, formatoFecha) & "#")
        ' Captions go through traducirTexto for any language other than CASTELLANO, compared
        ' case-insensitively by upper-casing idiomaTrad; the Spanish caption is also the lookup
        ' key, and quotes in the translation are doubled.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(Principal.traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(Principal.traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & Replace(Principal.traducirTexto(bd_anterior, "Propina"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & Replace(Principal.traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & Replace(Principal.traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & Replace(Principal.traducirTexto(bd_anterior, "Total General"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(Principal.traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & Replace(Principal.traducirTexto(bd_anterior, "C. Inicial"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto29='" & Replace(Principal.traducirTexto(bd_anterior, "Total Retiradas"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto20='" & Replace(Principal.traducirTexto(bd_anterior, "Total General"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(Principal.traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(Principal.traducirTexto(bd_anterior, "recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(Principal.traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            ' The period limits are appended after the translated word in the current culture's
            ' short date format.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(Principal.traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(Principal.traducirTexto(bd_anterior, "Ventas Generales por Dia"), "'", "''") & "'")
        Else
            ' For CASTELLANO, the same columns get fixed Spanish captions, one for one with the
            ' translated branch above.
            bdInformes.GrabacionBD("update informes set texto26='Fecha'")
            bdInformes.GrabacionBD("update informes set texto25='Numero'")
            bdInformes.GrabacionBD("update informes set texto22='Propina'")
            bdInformes.GrabacionBD("update informes set texto30='Importe'")
            bdInformes.GrabacionBD("update informes set texto31='Impuesto'")
            bdInformes.GrabacionBD("update informes set texto32='Total General'")
            bdInformes.GrabacionBD("update informes set texto27='Total Gastos'")
            bdInformes.GrabacionBD("update informes set texto28='C. Inicial'")
            bdInformes.GrabacionBD("update informes set texto29='Total Retiradas'")
            bdInformes.GrabacionBD("update informes set texto20='Total General'")
            bdInformes.GrabacionBD("update informes set texto23='Descuento'")
            bdInformes.GrabacionBD("update informes set texto24='recargo'")
            bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='Cantidad'")
            bdInformes.GrabacionBD("update informes set texto17='Ventas Generales por Dia'")
        End If

    End Sub

End Class
