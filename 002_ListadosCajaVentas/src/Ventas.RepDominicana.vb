' Builds a per-invoice sales summary for the Dominican Republic invoice types, reading from
' bd_anterior and writing into the informes table. The single method first totals expenses,
' withdrawals and, for one-day ranges, the next day's opening cash. It then adds one informes row
' per invoice and saves those rows through the data adapter. Finally it writes the totals, company
' name and address, and column captions into informes with UPDATE statements that have no WHERE
' clause, so each value lands on every row already in the table. The insert step must come before
' those UPDATEs, because only rows present at that point receive the values.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class Ventas

    ''' <summary>
    ''' Reads the shared members desde, hasta, formatoFecha, bd_anterior, conexioninformes,
    ''' bdInformes, Emp_Nombre, Emp_Dir and idiomaTrad, so these must be set before the call.
    ''' </summary>
    Sub crearInformeResumenVentasRepDominicana()

        Dim drFacturas As DataTableReader
        Dim sql As String

        Dim dtin As New DataTable
        ' Loading informes gives dtin the table's columns. The command builder then produces the
        ' INSERT command that daa.Update uses, with parameters named after the columns because of
        ' the True argument.
        Dim daa As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim dbcInsert As New OleDbCommandBuilder(daa)
        daa.InsertCommand = dbcInsert.GetInsertCommand(True)
        ' Rows loaded by Fill are unchanged, so Update later inserts only the rows added in the
        ' loop below.
        daa.Fill(dtin)

        Dim drT As DataTableReader

        'comenzamos calulando los gastos
        Dim Gastos As Double = 0

        ' While this handler is active, a failing statement is skipped and execution goes on. A
        ' failed query therefore leaves Gastos at whatever it had reached, or 0.
        On Error Resume Next
        ' Dates are wrapped in # as Access date literals, and BETWEEN includes both ends of the
        ' range.
        drT = bd_anterior.ConsultaBD_DataTableReader("Select * from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#")
        While drT.Read
            ' Each expense adds both amount columns, with nulls counted as 0. For example, 12 and
            ' 0.5 add 12.5.
            Gastos = Gastos + CDbl(IIf(IsDBNull(drT("importe")), 0, drT("importe"))) + CDbl(IIf(IsDBNull(drT("importe_Decimal")), 0, drT("importe_Decimal")))
        End While
        drT.Close()
        On Error GoTo 0

        'Calculamos las retiradas
        Dim Retiradas As Double = 0
        On Error Resume Next
        drT = bd_anterior.ConsultaBD_DataTableReader("Select * from retiradas where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#")
        While drT.Read
            Retiradas += CDbl(IIf(IsDBNull(drT("importe")), 0, drT("importe")))
        End While
        drT.Close()
        On Error GoTo 0

        'El cierre
        Dim Cierre_caja As Double = 0
        On Error Resume Next
        ' The closing cash is only read when desde equals hasta. For a range of several days,
        ' Cierre_caja stays 0.
        If desde = hasta Then
            drT = bd_anterior.ConsultaBD_DataTableReader("Select * from cierre_caja where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#")
            While drT.Read
                Cierre_caja += CDbl(IIf(IsDBNull(drT("CajaInicialSiguienteDia")), 0, drT("CajaInicialSiguienteDia")))
            End While
            drT.Close()
        End If
        On Error GoTo 0

        ' The LEFT JOIN keeps invoices that have no tip, leaving propina null. The INNER JOIN
        ' keeps only invoices that have a FacturaTipoRepDom record. Rows are limited to borrar=0,
        ' grouped on every selected column, and ordered by type.
        sql = "Select cabecera_factura.fechaventa,cabecera_Factura.numero, " & _
              "cabecera_Factura.total as total, cabecera_factura.impuesto as impuesto, cabecera_factura.descuento as descuento, cabecera_factura.recargo as recargo, propinas.importe as propina, " & _
               "FacturaTipoRepDom.CFC, FacturaTipoRepDom.tipo, FacturaTipoRepDom.NroActual  " & _
               " from (cabecera_factura left join propinas on cabecera_factura.numero = propinas.numVenta) INNER JOIN FacturaTipoRepDom ON cabecera_factura.Numero = FacturaTipoRepDom.NroFactura " & _
               " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# and cabecera_factura.borrar=0 " & _
               " group by cabecera_factura.fechaventa,cabecera_Factura.numero, propinas.importe, cabecera_Factura.total, cabecera_Factura.impuesto, cabecera_Factura.descuento, cabecera_Factura.recargo " & _
               ", FacturaTipoRepDom.CFC, FacturaTipoRepDom.tipo, FacturaTipoRepDom.NroActual Order By FacturaTipoRepDom.tipo"

        drFacturas = bd_anterior.ConsultaBD_DataTableReader(sql)

        While drFacturas.Read
            Dim drin As DataRow
            drin = dtin.NewRow

            ' A null tax is stored as 0 in doble1.
            If IsDBNull(drFacturas("impuesto")) Then
                drin("doble1") = 0
            Else
                drin("doble1") = drFacturas("impuesto")
            End If
            drin("fecha3") = drFacturas("fechaVenta")
            If Not IsDBNull(drFacturas("tipo")) Then
                ' Codes 1 to 4 get a type label. Any other code, or a null type, leaves texto4
                ' unset.
                Select Case drFacturas("tipo")
                    Case 1
                        drin("texto4") = "Credito Fiscal"
                    Case 2
                        drin("texto4") = "Consumo Final"
                    Case 3
                        drin("texto4") = "Guberneamental"
                    Case 4
                        drin("texto4") = "Especial"
                End Select
            End If
            drin("numerico10") = drFacturas("CFC")
            On Error Resume Next
            ' The net amount without tax, e.g. 100 + 5 - 10 - 15 = 80. If this expression raises
            ' an error, the assignment is skipped and Numerico2 keeps its default.
            drin("Numerico2") = drFacturas("total") + drFacturas("recargo") - drFacturas("descuento") - drFacturas("impuesto")
            On Error GoTo 0
            drin("Numerico4") = drFacturas("descuento")
            ' Amount with tax, e.g. 100 + 5 - 10 = 95. A null surcharge or discount counts as 0.
            drin("numerico1") = drFacturas("total") + IIf(IsDBNull(drFacturas("recargo")), 0, drFacturas("recargo")) - IIf(IsDBNull(drFacturas("descuento")), 0, drFacturas("descuento"))
            ' Numerico3 and Numerico4 copy surcharge and discount as read, without the null-to-0
            ' substitution used for numerico1.
            drin("Numerico3") = drFacturas("recargo")
            ' The tip defaults to 0 and is only copied when it is present and greater than 0. A
            ' null or negative tip stays 0.
            drin("numerico5") = 0
            If Not IsDBNull(drFacturas("propina")) Then
                If drFacturas("propina") > 0 Then
                    drin("numerico5") = drFacturas("propina")
                End If
            End If
            dtin.Rows.Add(drin)
        End While
        ' Update runs after the reader is closed and inserts every row added in the loop in one
        ' pass.
        drFacturas.Close()
        daa.Update(dtin)

        ' The comma is replaced by a dot so that a value written with a decimal comma, such as
        ' 12,5, becomes the SQL number 12.5.
        bdInformes.GrabacionBD("update informes set numerico12= " & Replace(Cierre_caja, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico11= " & Replace(Gastos, ",", "."))
        bdInformes.GrabacionBD("update informes set numerico13= " & Replace(Retiradas, ",", "."))

        ' Single quotes are doubled so a company name or address with an apostrophe stays inside
        ' the SQL string literal.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " & _
                               "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "'")

        ' Any language other than CASTELLANO gets its captions through traducirTexto, with quotes
        ' doubled. Otherwise the same columns receive fixed Spanish text, so both branches fill
        ' the same set of caption fields.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & Replace(traducirTexto(bd_anterior, "Propina"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & Replace(traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & Replace(traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & Replace(traducirTexto(bd_anterior, "Total General"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & Replace(traducirTexto(bd_anterior, "C. Inicial"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto29='" & Replace(traducirTexto(bd_anterior, "Total Retiradas"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto20='" & Replace(traducirTexto(bd_anterior, "Total General"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(traducirTexto(bd_anterior, "recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            ' The range captions add the dates in the current culture's short date format after
            ' the translated word.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas Generales por Dia"), "'", "''") & "'")
        Else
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
