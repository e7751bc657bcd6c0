' Builds the sales-by-payment-method cash report. The constructor keeps the period, language and
' program type. It then opens the program's local Access sales file from the fotos folder as
' bd_anterior and checks whether the regional configuration names Chile or Peru.
' CrearListadoVentasXFormasPago reads the non-deleted invoice headers for the period from
' bd_anterior, plus receipt headers for Chile or Peru, and turns each into one or two rows of the
' informes table through bdInformes. It also sums expenses and withdrawals and stamps every
' informes row with header data and column labels. Every sales query goes through bd_anterior, so
' the constructor must have opened it before the report method runs.
Imports System.Data.OleDb

Partial Public Class Ventas

    ''' <summary>
    ''' Main database. In this class only the constructor's server check and EsChilePeru's regional
    ''' lookup read it.
    ''' </summary>
    Dim bd As UtilidadesNet.ConexionNet
    ''' <summary>
    ''' Report database holding the informes table. New rows go in through its raw connection, and
    ''' header values are written with GrabacionBD.
    ''' </summary>
    Dim bdInformes As UtilidadesNet.ConexionNet
    Dim bdAzure As Boolean = False
    ''' <summary>
    ''' Date literals use MM/dd/yyyy, the month-first order Access expects inside # literals.
    ''' </summary>
    Dim formatoFecha As String = "MM/dd/yyyy"
    ''' <summary>
    ''' True when the first ConfiguracionRegional row in bd names Chile or Peru; it adds the boleta
    ''' headers to the report. It stays False when the Access file is missing, because EsChilePeru
    ''' only runs after that file opens.
    ''' </summary>
    Dim ChilePeru As Boolean = False

    ''' <summary>
    ''' Inclusive period bounds. They feed the between filters on fechaventa and gastos.fecha, the
    ''' single-day withdrawal test, the fecha1/fecha2 columns and the Desde/Hasta labels.
    ''' </summary>
    Dim desde As Date
    Dim hasta As Date


    ''' <summary>
    ''' Wrapper over con_anterior. Every sales, expense, withdrawal, payment-name, customer and
    ''' translation lookup in the report goes through it, so it must be set before
    ''' CrearListadoVentasXFormasPago runs.
    ''' </summary>
    Dim bd_anterior As UtilidadesNet.ConexionNet
    Dim con_anterior As OleDbConnection


    ''' <summary>
    ''' Stays False until the constructor opens the program's Access file, so callers can check
    ''' continuar before asking for the report.
    ''' </summary>
    Private _continuar As Boolean = False

    Public Property continuar() As Boolean
        Get
            Return Me._continuar
        End Get
        Set(ByVal value As Boolean)
            Me._continuar = value
        End Set
    End Property


    ''' <summary>
    ''' Raw connection of bdInformes, given to the data adapter so inserted rows land in the same
    ''' informes table that the later GrabacionBD updates touch.
    ''' </summary>
    Dim conexioninformes As OleDbConnection
    Dim tipo_programa As String
    Dim idiomaTrad As String
    ''' <summary>
    ''' Store filter for expenses and withdrawals. Nothing or an empty string adds no store
    ''' condition, since VB compares Nothing as equal to an empty string.
    ''' </summary>
    Dim tiendaSel As String
    Dim codEmpleado As Long
    Dim nombreEmpleado As String
    Dim codCliente As Long
    Dim nombreCliente As String
    Dim totalizado As Boolean
    Dim X_Empleado As Boolean
    Dim X_Zona As Boolean
    Dim codProveedor As Long
    Dim numVentas As Long
    Dim FormatoTicket As Boolean


    ''' <summary>
    ''' Keeps the arguments; optional codes default to -1 and flags to False. When the program type
    ''' maps to a file present under fotos, it opens that file with the ACE OLE DB provider as
    ''' bd_anterior and sets continuar and ChilePeru. If the file is absent, bd_anterior stays
    ''' Nothing and continuar stays False. If Open throws, the exception leaves the constructor.
    ''' </summary>
    Public Sub New(ByVal _bd As UtilidadesNet.ConexionNet, ByVal _bdInformes As UtilidadesNet.ConexionNet, ByVal _desde As Date, ByVal _hasta As Date,
                   ByVal _Emp_Nombre As String, ByVal _Emp_Dir As String,
                   ByVal _idiomaTrad As String, ByVal _tipo_programa As String,
                   Optional ByVal _codEmpleado As Long = -1, Optional ByVal _nombreEmpleado As String = "",
                   Optional ByVal _codCliente As Long = -1, Optional ByVal _nombreCliente As String = "",
                   Optional ByVal _formatoTicket As Boolean = False, Optional ByVal _totalizado As Boolean = False,
                   Optional ByVal _X_Empleado As Boolean = False, Optional ByVal _X_Zona As Boolean = False,
                   Optional ByVal _codProveedor As Long = -1, Optional ByVal _numVentas As Long = -1)


        bd = _bd
        bdInformes = _bdInformes
        ' The raw OleDbConnection is kept separately so the report method's data adapter shares
        ' bdInformes's connection.
        conexioninformes = _bdInformes._conexion
        desde = _desde
        hasta = _hasta
        tipo_programa = _tipo_programa
        idiomaTrad = _idiomaTrad

        Emp_Nombre = _Emp_Nombre
        Emp_Dir = _Emp_Dir
        codEmpleado = _codEmpleado
        nombreEmpleado = _nombreEmpleado
        codCliente = _codCliente
        nombreCliente = _nombreCliente
        totalizado = _totalizado

        X_Empleado = _X_Empleado
        X_Zona = _X_Zona
        codProveedor = _codProveedor
        numVentas = _numVentas
        FormatoTicket = _formatoTicket

        ' A connection string containing "tcp:" or "server" marks bd as a server database. Dates
        ' keep MM/dd/yyyy: the dated SQL goes to Access files (bd_anterior, bdInformes).
        If LCase(bd._conexion.ConnectionString).Contains("tcp:") Or LCase(bd._conexion.ConnectionString).Contains("server") Then
            bdAzure = True

        End If


        ' An unknown program type gives an empty name, so the path below names the fotos folder
        ' itself. File.Exists returns False for a directory, so no connection is opened.
        Dim nombreBDAnterior = ObtenerNombreBDAnterior()

        If System.IO.File.Exists(Application.StartupPath & "\fotos\" & nombreBDAnterior) Then


            Dim conV As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\fotos\" & nombreBDAnterior & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            con_anterior = New OleDbConnection(conV)

            ' A freshly created connection is always Closed, so this branch always opens it and
            ' marks the object usable.
            If (con_anterior.State = ConnectionState.Closed) Then
                con_anterior.Open()
                continuar = True
            End If

            bd_anterior = New UtilidadesNet.ConexionNet(con_anterior)


            ' Runs only once bd_anterior exists, although the lookup itself reads bd.
            ChilePeru = EsChilePeru()


        End If

    End Sub


    ''' <summary>
    ''' Maps the program type to its Access file name in fotos. TPVHOSTELERIA and the three S
    ''' variants share hosteleria.mdb, TPVFASTFOOD and TPVCOPAS have their own files, and any other
    ''' value returns an empty string.
    ''' </summary>
    Private Function ObtenerNombreBDAnterior() As String
        Dim bdOrigen2 As String = ""


        Select Case tipo_programa
            Case "TPVHOSTELERIA"
                bdOrigen2 = "hosteleria.mdb"
            Case "TPVFASTFOOD"
                bdOrigen2 = "123Fastfood.mdb"
            Case "TPVCOPAS"
                bdOrigen2 = "123copas.mdb"
            Case "SHOSTELERIA"
                bdOrigen2 = "hosteleria.mdb"
            Case "SFASTFOOD"
                bdOrigen2 = "hosteleria.mdb"
            Case "SCOPAS"
                bdOrigen2 = "hosteleria.mdb"

        End Select

        Return bdOrigen2
    End Function

    Public Function EsChilePeru() As Boolean
        ' Errors are swallowed from here to the GoTo 0, so a failed query or read does not escape
        ' the method and the result starts as False.
        On Error Resume Next

        Dim value_ As Boolean = False

        Dim sqlConfig As String = "Select bandera,nombre from ConfiguracionRegional"
        Dim rs As DataTableReader
        rs = bd.ConsultaBD_DataTableReader(sqlConfig)
        ' Only the first row counts. UCase makes the match case-insensitive, so "peru" or "Chile"
        ' match, but an accented "PERÚ" does not.
        If rs IsNot Nothing AndAlso rs.Read Then
            If Not IsDBNull(rs("nombre")) Then
                If UCase(rs("nombre")) = "CHILE" Or UCase(rs("nombre")) = "PERU" Then
                    value_ = True
                End If
            End If
        End If

        On Error GoTo 0
        EsChilePeru = value_
    End Function

    ''' <summary>
    ''' Fills informes with one row per sale paid by a single method and two rows per sale split
    ''' between cash and card. Invoices are tagged F and Chile/Peru receipts T. It then reads the
    ''' expense total and same-day withdrawals and sets the header and label columns on every row.
    ''' </summary>
    Public Sub CrearListadoVentasXFormasPago()
        Dim sql As String = ""
        Dim rs As DataTableReader
        Dim wtotal As Double = 0
        Dim neto As Long = 0
        Dim Descuento As Double = 0
        Dim wgastos As Double = 0
        Dim Retiradas As Double = 0
        Dim Tarjeta As Double = 0
        Dim Efectivo As Double = 0
        Dim Recargo As Double = 0
        Dim Impuesto As Double = 0
        Dim telefono As String = ""
        ' Tracks the cash/card split inside one sale: 0 before the cash row, 1 between it and the
        ' card row. It is back to 0 after every split sale.
        Dim contador_ As Integer = 0


        Dim dt As DataTable = New DataTable
        ' Selecting every informes column lets OleDbCommandBuilder build an INSERT covering them,
        ' with parameters named after the columns. Fill loads the existing rows so NewRow has the
        ' schema; those rows stay Unchanged, so Update only inserts the added ones.
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim builder As OleDbCommandBuilder
        builder = New OleDbCommandBuilder(da)
        da.InsertCommand = builder.GetInsertCommand(True)
        da.Fill(dt)

        ' Non-deleted invoice headers whose fechaventa falls in the period, both ends included,
        ' ordered by number. The LEFT JOINs keep sales without a table or hall, whose NumMesa then
        ' comes back null.
        sql = "SELECT cabecera_factura.Numero, " &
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
                "       cabecera_factura.cliente, " &
                "       cabecera_factura.fechaventa, " &
                "       mesas.NumMesa, " &
                "       salones.nombre as NombreSalon, " &
                "       cabecera_Factura.modoventa " &
                " FROM (cabecera_factura " &
                "LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo) " &
                "LEFT JOIN salones ON cabecera_factura.Zona_Venta = salones.codigo " &
                " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# AND ((cabecera_factura.Borrar)=0) order by cabecera_factura.Numero"

        ' Runs against the local Access file, which reads the #MM/dd/yyyy# literals above.
        rs = bd_anterior.ConsultaBD_DataTableReader(sql)

        While rs.Read

            Dim drNewRowNuevo As DataRow
            drNewRowNuevo = dt.NewRow()
            ' F marks an invoice row; the receipt loop below writes T instead.
            drNewRowNuevo("texto3") = "F"
            If IsDBNull(rs("impuesto")) Then
                drNewRowNuevo("Numerico2") = 0
            Else
                drNewRowNuevo("Numerico2") = rs("impuesto")
            End If
            drNewRowNuevo("texto23") = rs("camarero")
            drNewRowNuevo("numerico10") = CLng(rs("Numero"))


            ' Location column texto11. In fast-food till mode it comes from modoventa: 0 Local, 1
            ' Llevar, 2 Recogida, 3 A Domicilio, and any other code leaves it empty. Otherwise it
            ' comes from the table number, a customer phone or Barra.
            If Principal.modoCaja = Principal.Fast Then
                Select Case rs("modoventa")
                    Case 0
                        drNewRowNuevo("texto11") = "Local"
                    Case 1
                        drNewRowNuevo("texto11") = "Llevar"
                    Case 2
                        drNewRowNuevo("texto11") = "Recogida"
                    Case 3
                        drNewRowNuevo("texto11") = "A Domicilio"
                End Select

            Else

                ' A null NumMesa becomes an empty string through ToString, so the first test
                ' catches sales with no table.
                If rs("nummesa").ToString = "" Or IsDBNull(rs("nummesa").ToString) Then
                    ' Zone 100 without a table looks up the customer's phone through
                    ' LocalizarCliente; a result of "-1" writes nothing to texto11.
                    If rs("Zona_Venta") = 100 Then
                        Call LocalizarCliente(bd_anterior, CInt(rs("cliente")), telefono)
                        If telefono <> "-1" Then
                            drNewRowNuevo("texto11") = telefono
                        End If
                    Else
                        drNewRowNuevo("texto11") = "Barra"
                    End If
                Else
                    drNewRowNuevo("texto11") = rs("nummesa")
                End If

            End If


            ' Zone 0 overrides whatever location was set above, in either till mode.
            If rs("Zona_Venta") = 0 Then
                drNewRowNuevo("texto11") = "CobroP"
            End If

            drNewRowNuevo("Numerico4") = rs("descuento")
            drNewRowNuevo("FECHA3") = rs("hora")
            ' The subtraction fails on a null tax, and the error is skipped, so doble1 stays empty
            ' while the row is still added. Example: total 12.10 with impuesto 2.10 gives doble1
            ' 10.00.
            On Error Resume Next
            drNewRowNuevo("doble1") = rs("total") - rs("impuesto")
            On Error GoTo 0
            drNewRowNuevo("fecha4") = rs("Hora_Inicio")
            ' Sale date as dd/MM/yyyy text for display, unlike the month-first order used in the
            ' SQL filter.
            drNewRowNuevo("Texto5") = Format(rs("fechaVenta"), "dd/MM/yyyy")
            drNewRowNuevo("Numerico1") = CDbl(rs("total"))
            drNewRowNuevo("Numerico3") = rs("recargo")

            ' If either cash or card is 0, the sale gets one row with the full total. A non-zero
            ' Pago code adds the payment name looked up in bd_anterior; Pago 0 leaves both
            ' payment-name columns empty.
            If rs("efectivo") = 0 Or rs("tarjeta") = 0 Then
                If rs("Pago") <> 0 Then
                    Dim nombrPago As String = obtenerNomFormaPagoXCodigo(bd_anterior, CLng(rs("pago")))
                    drNewRowNuevo("texto21") = nombrPago
                    drNewRowNuevo("Texto4") = nombrPago

                End If
                dt.Rows.Add(drNewRowNuevo)
            Else
                ' A sale paid with both cash and card gives two rows: the cash amount first, then
                ' the card amount on a copy of the same row.
                If contador_ = 0 Then
                    ' Example: total 50 with efectivo 30 and tarjeta 20 gives a row Efectivo 30,
                    ' then a card row of 20. Tax, doble1 and the other columns repeat on both
                    ' rows.
                    drNewRowNuevo("texto21") = "Efectivo"
                    drNewRowNuevo("Texto4") = "Efectivo"
                    drNewRowNuevo("Numerico1") = rs("efectivo")
                    dt.Rows.Add(drNewRowNuevo)
                    contador_ = 1
                    Dim filaTarjeta As DataRow = dt.NewRow()
                    ' Copying ItemArray into a fresh NewRow gives a separate row. Editing the
                    ' already added row would change the cash row instead of adding a second one.
                    filaTarjeta.ItemArray = drNewRowNuevo.ItemArray
                    drNewRowNuevo = filaTarjeta
                End If
                If contador_ = 1 Then
                    ' Pago code 1 labels the card part Tarjeta/Mixto; any other code uses the name
                    ' stored for payment code 2.
                    If rs("Pago") = 1 Then
                        drNewRowNuevo("texto21") = "Tarjeta/Mixto"
                        drNewRowNuevo("Texto4") = "Tarjeta/Mixto"

                    Else
                        Dim nombrPago As String = obtenerNomFormaPagoXCodigo(bd_anterior, 2)
                        drNewRowNuevo("texto21") = nombrPago
                        drNewRowNuevo("Texto4") = nombrPago
                    End If
                    drNewRowNuevo("Numerico1") = rs("tarjeta")
                    dt.Rows.Add(drNewRowNuevo)
                    contador_ = 0
                End If

            End If


        End While

        rs.Close()

        ' Receipt headers go through the same mapping as invoices, so a change to one loop needs
        ' the same change in the other.
        If ChilePeru Then
            ''SI ES PERU O CHILE ANADIR TICKETS BOLETAS
            sql = "SELECT cabecera_boleta.Numero, " &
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
                  "       cabecera_boleta.cliente, " &
                  "       cabecera_boleta.fechaventa, " &
                  "       mesas.NumMesa, " &
                  "       salones.nombre as NombreSalon, " &
                  "       cabecera_boleta.modoventa " &
                  " FROM (cabecera_boleta " &
                  "LEFT JOIN mesas ON cabecera_boleta.Mesa = mesas.codigo) " &
                  "LEFT JOIN salones ON cabecera_boleta.Zona_Venta = salones.codigo " &
                  " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# AND ((cabecera_boleta.Borrar)=0) order by cabecera_boleta.Numero"

            rs = bd_anterior.ConsultaBD_DataTableReader(sql)

            While rs.Read

                Dim drNewRowNuevo As DataRow
                drNewRowNuevo = dt.NewRow()
                ' T distinguishes receipt rows from invoice rows in column texto3.
                drNewRowNuevo("texto3") = "T"
                If IsDBNull(rs("impuesto")) Then
                    drNewRowNuevo("Numerico2") = 0
                Else
                    drNewRowNuevo("Numerico2") = rs("impuesto")
                End If
                drNewRowNuevo("texto23") = rs("camarero")
                drNewRowNuevo("numerico10") = CLng(rs("Numero"))


                If Principal.modoCaja = Principal.Fast Then
                    Select Case rs("modoventa")
                        Case 0
                            drNewRowNuevo("texto11") = "Local"
                        Case 1
                            drNewRowNuevo("texto11") = "Llevar"
                        Case 2
                            drNewRowNuevo("texto11") = "Recogida"
                        Case 3
                            drNewRowNuevo("texto11") = "A Domicilio"
                    End Select

                Else

                    If rs("nummesa").ToString = "" Or IsDBNull(rs("nummesa").ToString) Then
                        If rs("Zona_Venta") = 100 Then
                            Call LocalizarCliente(bd_anterior, CInt(rs("cliente")), telefono)
                            If telefono <> "-1" Then
                                drNewRowNuevo("texto11") = telefono
                            End If
                        Else
                            drNewRowNuevo("texto11") = "Barra"
                        End If
                    Else
                        drNewRowNuevo("texto11") = rs("nummesa")
                    End If

                End If


                If rs("Zona_Venta") = 0 Then
                    drNewRowNuevo("texto11") = "CobroP"
                End If

                drNewRowNuevo("Numerico4") = rs("descuento")
                drNewRowNuevo("FECHA3") = rs("hora")
                On Error Resume Next
                ' As in the invoice loop, a null tax leaves doble1 empty instead of stopping the
                ' report.
                drNewRowNuevo("doble1") = rs("total") - rs("impuesto")
                On Error GoTo 0
                drNewRowNuevo("fecha4") = rs("Hora_Inicio")
                drNewRowNuevo("Texto5") = Format(rs("fechaVenta"), "dd/MM/yyyy")
                drNewRowNuevo("Numerico1") = CDbl(rs("total"))
                drNewRowNuevo("Numerico3") = rs("recargo")

                If rs("efectivo") = 0 Or rs("tarjeta") = 0 Then
                    If rs("Pago") <> 0 Then
                        Dim nombrPago As String = obtenerNomFormaPagoXCodigo(bd_anterior, CLng(rs("pago")))
                        drNewRowNuevo("texto21") = nombrPago
                        drNewRowNuevo("Texto4") = nombrPago

                    End If
                    dt.Rows.Add(drNewRowNuevo)
                Else
                    If contador_ = 0 Then
                        drNewRowNuevo("texto21") = "Efectivo"
                        drNewRowNuevo("Texto4") = "Efectivo"
                        drNewRowNuevo("Numerico1") = rs("efectivo")
                        dt.Rows.Add(drNewRowNuevo)
                        contador_ = 1
                        Dim filaTarjeta As DataRow = dt.NewRow()
                        filaTarjeta.ItemArray = drNewRowNuevo.ItemArray
                        drNewRowNuevo = filaTarjeta
                    End If
                    If contador_ = 1 Then
                        If rs("Pago") = 1 Then
                            drNewRowNuevo("texto21") = "Tarjeta/Mixto"
                            drNewRowNuevo("Texto4") = "Tarjeta/Mixto"

                        Else
                            Dim nombrPago As String = obtenerNomFormaPagoXCodigo(bd_anterior, 2)
                            drNewRowNuevo("texto21") = nombrPago
                            drNewRowNuevo("Texto4") = nombrPago
                        End If
                        drNewRowNuevo("Numerico1") = rs("tarjeta")
                        dt.Rows.Add(drNewRowNuevo)
                        contador_ = 0
                    End If

                End If


            End While

            rs.Close()
        End If


        ' Inserts every added row through the builder's INSERT. It must run before the updates
        ' below, which only reach rows already stored in the table.
        da.Update(dt)

        ' Expenses over the same period. SUM over no rows yields null, which is read as 0.
        sql = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"

        If tiendaSel <> "" Then
            ' Quotes in the store name are doubled to keep the literal intact. LIKE without
            ' wildcards acts as an exact match unless the name itself holds wildcard characters.
            sql = sql & " and gastos.tienda like '" & Replace(tiendaSel, "'", "''") & "'"

        End If
        rs = bd_anterior.ConsultaBD_DataTableReader(sql)

        If rs.Read Then
            wgastos = IIf(IsDBNull(rs("valor")), 0, rs("valor"))
        End If


        ' Withdrawals are summed only for single-day reports, by exact date; for a range,
        ' Retiradas stays 0.
        If desde = hasta Then
            sql = "Select sum(importe) as valor from retiradas where fecha = #" & Format(desde, formatoFecha) & "#"
            If tiendaSel <> "" Then
                ' The leading % lets any store name ending in tiendaSel match, unlike the exact
                ' pattern used for expenses.
                sql = sql & " and retiradas.tienda like '%" & Replace(tiendaSel, "'", "''") & "'"
            End If

            rs = bd_anterior.ConsultaBD_DataTableReader(sql)

            If rs.Read Then
                Retiradas = IIf(IsDBNull(rs("valor")), 0, rs("valor"))
            End If


        End If

        ' These updates have no WHERE, so every informes row, including any present before this
        ' run, gets the same value. Replacing the decimal comma keeps the number a valid SQL
        ' literal, e.g. 125,5 becomes 125.5.
        Call bdInformes.GrabacionBD("update informes set numerico17= " & Replace(CStr(neto), ",", "."))
        Call bdInformes.GrabacionBD("update informes set numerico5= " & Replace(CStr(wgastos), ",", "."))


        ' The period dates go in formatoFecha, the month-first order Access reads in # literals.
        Call bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " &
                                                            "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "', " &
                                                            "                    fecha1= #" & Format(desde, formatoFecha) & "#, " &
                                                            "                    fecha2= #" & Format(hasta, formatoFecha) & "#")


        ' Any language other than Castellano, in any letter case, sends each Spanish label through
        ' traducirTexto against bd_anterior. Quotes in each translation are doubled before going
        ' into the SQL.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then

            Call bdInformes.GrabacionBD("update informes set texto26='" & Replace(traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto25='" & Replace(traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto22='" & Replace(traducirTexto(bd_anterior, "Mesa"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto27='" & Replace(traducirTexto(bd_anterior, "Hora Ap."), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto28='" & Replace(traducirTexto(bd_anterior, "Hora Cierre"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto29='" & Replace(traducirTexto(bd_anterior, "F. Pago"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto30='" & Replace(traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto31='" & Replace(traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto32='" & Replace(traducirTexto(bd_anterior, "Total"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto20='" & Replace(traducirTexto(bd_anterior, "Total Caja"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto23='" & Replace(traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto24='" & Replace(traducirTexto(bd_anterior, "recargo"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto13='" & Replace(traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")
            ' Desde and Hasta get the translated word, a space, and the date in the current
            ' culture's short format.
            Call bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto16='" & Replace(traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            Call bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas x Formas de Pago"), "'", "''") & "'")


        Else
            ' Castellano writes the Spanish labels as they are, into the same columns as the
            ' translated branch, so both branches must change together.
            Call bdInformes.GrabacionBD("update informes set texto26='Fecha'")
            Call bdInformes.GrabacionBD("update informes set texto25='Numero'")
            Call bdInformes.GrabacionBD("update informes set texto22='Mesa'")
            Call bdInformes.GrabacionBD("update informes set texto27='Hora Ap.'")
            Call bdInformes.GrabacionBD("update informes set texto28='Hora Cierre'")
            Call bdInformes.GrabacionBD("update informes set texto29='F. Pago'")
            Call bdInformes.GrabacionBD("update informes set texto30='Importe'")
            Call bdInformes.GrabacionBD("update informes set texto31='Impuesto'")
            Call bdInformes.GrabacionBD("update informes set texto32='Total'")
            Call bdInformes.GrabacionBD("update informes set texto20='Total Caja'")
            Call bdInformes.GrabacionBD("update informes set texto23='Descuento'")
            Call bdInformes.GrabacionBD("update informes set texto24='recargo'")
            Call bdInformes.GrabacionBD("update informes set texto13='Totalizado por Forma de Pago'")
            Call bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto16='Cantidad'")
            Call bdInformes.GrabacionBD("update informes set texto17='Ventas x Formas de Pago'")
        End If

    End Sub

End Class
