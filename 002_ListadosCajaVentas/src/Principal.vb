''' <summary>
''' Holds module-wide state (database connections, UI helper objects, company data, decimal count
''' and the cash-mode values) and a set of lookup helpers over a sales, billing and customer
''' database. Each helper builds an SQL string and passes it to the given ConexionNet wrapper's
''' ConsultaBD_DataTableReader. It then reads either the first row or every row and falls back to a
''' default value when nothing matches. Text arguments are escaped by doubling single quotes, while
''' numeric and some string arguments are concatenated straight into the query. The only write
''' happens when traducirTexto finds no caption and calls añadirCaptionTraducciones. The helpers
''' receive their connection as a parameter rather than using the con or conexionInformes fields.
''' </summary>
Public Module Principal
    Friend con As OleDb.OleDbConnection
    Friend conexionInformes As OleDb.OleDbConnection
    Friend tam As UtilidadesNet.RedimensionarNet
    Friend col As UtilidadesNet.ColorearNet
    Friend disco_num, procesador, idioma, Idterminal As String
    Friend tipo_programa As String
    Friend traductor As UtilidadesNet.IdiomasNet
    Friend colorMarcoBoton As Color
    Friend colorletralabel As Color
    Friend posicionEspera As Point
    Friend tamañoEspera As Size
    Friend Emp_Nombre As String = ""
    Friend Emp_Dir As String = ""
    Public Emp_Simbolo As String = ""
    Friend migracion As Boolean = False
    ''' <summary>
    ''' Starts as True. ObtenerPermiteListadoVariosDias reads the matching database setting but
    ''' returns it rather than assigning this field.
    ''' </summary>
    Friend PermiteListadoVariosDias As Boolean = True
    Friend numDecimales As Integer = 2
    ''' <summary>
    ''' The two cash-mode values are 1 and 0. modoCaja is a plain Integer, so nothing in this module
    ''' limits it to these two values.
    ''' </summary>
    Public Const Fast As Integer = 1
    Public Const Normal As Integer = 0
    Public modoCaja As Integer

    ''' <summary>
    ''' The sale type chooses the table that holds the item's section code. For example, "CB" joins
    ''' Servicios, so the query returns Seccion.Nombre for the Servicios row whose codigo equals
    ''' codigo. The result is "" when no row matches.
    ''' </summary>
    Friend Function ObtenerSeccionxItem(ByVal bd As UtilidadesNet.ConexionNet, codigo As Long, tipo_venta As String) As String
        Dim seccion As String = ""
        Dim tabla As String = ""
        Select Case tipo_venta
            Case "P"
                tabla = "Productos"
            Case "S", "B", "SF", "CB", "CSF", "CPSPA"
                tabla = "Servicios"
            Case "BF", "F", "CBF"
                tabla = "Familias"
            Case "PSPA"
                tabla = "Cabecera_pack_spa"
        End Select

        Dim SQL As String = "Select Seccion.Nombre " &
                            "  from seccion inner join " & tabla & " on seccion.codigo = " & tabla & ".seccion " &
                            " where " & tabla & ".codigo = " & codigo
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            seccion = dr("nombre")
        End If
        Return seccion
    End Function
    ''' <summary>
    ''' A textile code of "-1" means a plain product, so the cost comes from productos. Any other
    ''' value selects the variant row in productostextil by parent code and child code. For example,
    ''' (15, "R-M") reads the cost where codigopadre = 15 and codigohijo = 'R-M'. The result is 0
    ''' when no row is found.
    ''' </summary>
    Friend Function obtenerCosteProdxCodigo_textil(bd As UtilidadesNet.ConexionNet, codProducto As Long, codprodTextil As String) As Double
        Dim coste As Double = 0
        Dim SQL As String = "Select coste from productos where codigo = " & codProducto
        If codprodTextil <> "-1" Then
            SQL = "Select coste from productostextil where codigopadre = " & codProducto & " and codigohijo = '" & Replace(codprodTextil, "'", "''") & "'"
        End If
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            coste = dr("coste")
        End If

        Return coste
    End Function
    Friend Function obtenerNomFormaPagoXCodigo(ByVal bd As UtilidadesNet.ConexionNet, ByVal codigo As Long) As String
        Dim nombre As String = ""
        Dim SQL As String = "Select nombre from formapago where codigo = " & codigo
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            ' A NULL name becomes "" so the caller always receives a string.
            nombre = IIf(IsDBNull(dr("nombre")), "", dr("nombre"))
        End If
        dr.Close()

        Return nombre
    End Function
    ''' <summary>
    ''' Returns the session count of the first bono header for the invoice, or 0 when there is none.
    ''' </summary>
    Friend Function ObtenerNumSesionesBono(ByVal bd As UtilidadesNet.ConexionNet, numfactura As Long) As Integer
        Dim num_sesiones As Integer = 0
        Dim SQL As String = "Select num_sesiones from cabecera_Bonos where num_factura= " & numfactura
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            num_sesiones = dr("num_sesiones")
        End If
        Return num_sesiones
    End Function
    ''' <summary>
    ''' Only tests whether a row exists: True when any voucher row records this invoice as the one
    ''' it was applied to.
    ''' </summary>
    Friend Function ValeDescuentoAplicado(ByVal bd As UtilidadesNet.ConexionNet, numFactura As Long) As Boolean
        Dim resultado As Boolean = False
        Dim SQL As String = "Select num_factura_aplicado from Vales_descuento where num_factura_aplicado = " & numFactura
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            resultado = True
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Builds a comma-separated list of sharing employees, ordered by first name, each shown as the
    ''' first name plus the first letter of the surname. For example, rows (Ana, Lopez) and (Luis,
    ''' NULL) give "Ana L,Luis ". The trailing comma is removed, and no rows give "".
    ''' </summary>
    Friend Function ObtenerEmpleadosVentaCompartida(ByVal bd As UtilidadesNet.ConexionNet, numFactura As Long, codDetalle As Long, tipo_venta As String) As String
        Dim SQL As String = "Select nombre, apellidos  " &
                            "  from ventas_compartidas inner join empleados on ventas_compartidas.cod_empleado = empleados.codigo" &
                            " where num_factura = " & numFactura &
                            "   and cod_detalle = " & codDetalle &
                            "   and tipo_venta = '" & Replace(tipo_venta, "'", "''") & "' " &
                            " order by nombre"
        Dim listaTrab As String = ""
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        While dr.Read
            listaTrab += dr("nombre") & " " & Microsoft.VisualBasic.Left(IIf(IsDBNull(dr("apellidos")), "", dr("apellidos")), 1) & ","
        End While
        If listaTrab.Length > 0 Then
            listaTrab = listaTrab.Substring(0, listaTrab.Length - 1)
        End If
        Return listaTrab
    End Function
    ''' <summary>
    ''' Returns the employee codes in ascending order joined by commas, such as "3,7". It fills
    ''' cadenaNombres with the matching full names in the same order, built inside the query by
    ''' concatenating nombre and apellidos. When no row matches, the result is "-1" and
    ''' cadenaNombres stays "".
    ''' </summary>
    Friend Function ObtenerCodigoEmpleadosVentaCompartida(ByVal bd As UtilidadesNet.ConexionNet, numFactura As Long, codDetalle As Long, tipo_venta As String, ByRef cadenaNombres As String) As String
        cadenaNombres = ""
        Dim SQL As String = "Select cod_empleado, empleados.nombre & ' ' & empleados.apellidos as nomEmpleado  " &
                            "  from ventas_compartidas inner join empleados on empleados.codigo = ventas_compartidas.cod_empleado" &
                            " where num_factura = " & numFactura &
                            "   and cod_detalle = " & codDetalle &
                            "   and tipo_venta = '" & Replace(tipo_venta, "'", "''") & "' " &
                            " order by ventas_compartidas.cod_empleado"
        Dim listaTrab As String = ""
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        While dr.Read
            listaTrab += "," & dr("cod_empleado")
            cadenaNombres += "," & dr("nomEmpleado")
        End While
        If listaTrab.Length > 0 Then
            ' Each value was added with a leading comma, so Mid from position 2 removes only the
            ' first comma.
            listaTrab = Mid(listaTrab, 2)
            cadenaNombres = Mid(cadenaNombres, 2)
        Else
            listaTrab = "-1"
        End If
        Return listaTrab
    End Function

    ''' <summary>
    ''' Returns True when a payment header exists for the invoice, with its amount (NULL counts as
    ''' 0). When none exists, importeDeuda keeps whatever value the caller passed in.
    ''' </summary>
    Friend Function tiene_deuda(ByVal bd As UtilidadesNet.ConexionNet, ByVal numFactura As Long, ByRef importeDeuda As Double) As Boolean
        Dim resultado As Boolean = False
        Dim SQL As String = "Select importe from cabecera_pago where num_factura = " & numFactura
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            resultado = True
            importeDeuda = IIf(IsDBNull(dr("importe")), 0, dr("importe"))
        End If
        Return resultado
    End Function
    ''' <summary>
    ''' Returns the price of the first credit-note detail line that has item code cod and belongs to
    ''' a credit note linked to invoice num_fac. The result is 0 when no line matches or the price
    ''' is NULL.
    ''' </summary>
    Friend Function ImporteAbono(ByVal bd As UtilidadesNet.ConexionNet, num_fac As Long, cod As Long) As Double
        Dim precio As Double = 0
        Dim SQL As String = "select detalle_abono.precio " &
                            "  from cabecera_abono inner join detalle_abono on detalle_abono.num_abono = cabecera_abono.numero " &
                            " where detalle_abono.codigo = " & cod &
                            "   and cabecera_abono.num_factura = " & num_fac
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            precio = IIf(IsDBNull(dr("precio")), 0, dr("precio"))
        End If
        Return precio
    End Function
    Friend Function obtenerDescripcionDeudaxNumFac(ByVal bd As UtilidadesNet.ConexionNet, factura As Long, tiendaSel As String) As String
        Dim descripcion As String = ""
        Dim SQL As String = "Select producto  " &
                            " from detalle_factura " &
                            " where num_factura = " & factura
        ' An empty store filter adds no condition. Otherwise the pattern '%X' matches tienda
        ' values that end with X.
        If tiendaSel <> "" Then
            SQL += " and tienda like '%" & Replace(tiendaSel, "'", "''") & "'"
        End If
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        While dr.Read
            descripcion += " / " & dr("producto")
        End While
        ' Every product was added with the three-character prefix " / ", so Mid from position 4
        ' removes the first one. For example, " / A / B" becomes "A / B", and no rows leave "".
        descripcion = Mid(descripcion, 4)

        Return descripcion
    End Function
    Friend Function obtenerTotalPagadoDeudaxNumPago(ByVal bd As UtilidadesNet.ConexionNet, pago As Long) As Double
        Dim totalPagado As Double = 0
        Dim SQL As String = "Select sum(importe) as totalPagado" &
                            " from detalle_pago" &
                            " where num_pago = " & pago
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            ' SUM over no rows yields NULL, which is turned into 0 here.
            totalPagado = IIf(IsDBNull(dr("totalPagado")), 0, dr("totalPagado"))
        End If

        Return totalPagado
    End Function
    Public Function obtenerUltimoPagoxNumPago(ByVal bd As UtilidadesNet.ConexionNet, pago As Long) As DateTime
        ' 1 January 2000 serves as the "no payment" date. It is returned both when the query
        ' yields nothing and when MAX(fecha) is NULL.
        Dim fechaUltimoPago As DateTime = "1/1/2000"
        Dim SQL As String = "Select max(fecha) as ultimoPago  " &
                            " from detalle_pago " &
                            " where num_pago = " & pago
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            fechaUltimoPago = IIf(IsDBNull(dr("ultimoPago")), "1/1/2000", dr("ultimoPago"))
        End If

        Return fechaUltimoPago
    End Function

    ''' <summary>
    ''' Missing or NULL setting values default to True. A non-NULL value yields True only when it
    ''' equals "SI" exactly, so "NO" or any other text gives False.
    ''' </summary>
    Public Function ObtenerPermiteListadoVariosDias(ByVal bd As UtilidadesNet.ConexionNet) As Boolean
        Dim resultado As Boolean = True
        Dim SQL As String = "Select datoa  " & _
                            " from relaciones_Fijas " & _
                            " where indice = 'PermiteListadoVariosDias'"
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            If Not IsDBNull(dr("datoa")) Then
                resultado = IIf(dr("datoa") = "SI", True, False)
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Returns the stored translation when it is non-empty. An existing but empty translation
    ''' returns origen unchanged. When no caption matches, the caption is inserted for later
    ''' translation and origen is returned. origen is used as a LIKE pattern, so any % or _ inside
    ''' it acts as a wildcard.
    ''' </summary>
    Public Function traducirTexto(ByVal bd As UtilidadesNet.ConexionNet, origen As String) As String
        Dim resultado As String = origen
        Dim SQL As String = "select traduccion from traducciones where caption like '" & Replace(origen, "'", "''") & "'"
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            If Not IsDBNull(dr("traduccion")) Then
                If dr("traduccion").ToString.Length > 0 Then
                    resultado = dr("traduccion").ToString
                End If
            End If
        Else
            añadirCaptionTraducciones(bd, origen)
        End If
        Return resultado
    End Function
    ''' <summary>
    ''' The new identifier is one more than the current maximum. For example, a highest identifier
    ''' of 41 gives 42, and an empty table (MAX is NULL, treated as 0) gives 1. Only the caption is
    ''' inserted, leaving the translation column unset, which traducirTexto treats as "not
    ''' translated".
    ''' </summary>
    Private Sub añadirCaptionTraducciones(ByVal bd As UtilidadesNet.ConexionNet, origen As String)
        Dim maximo As Long = 1

        Dim SQL As String = "Select max(identificador) as maximo from traducciones"
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            maximo = IIf(IsDBNull(dr("maximo")), 0, dr("maximo")) + 1
        End If
        ' The reader is closed before the insert, which runs through GrabacionBD on the same
        ' wrapper.
        dr.Close()
        SQL = "Insert into traducciones (identificador,caption) values (" & maximo & ",'" & Replace(origen, "'", "''") & "')"
        bd.GrabacionBD(SQL)
    End Sub

    ''' <summary>
    ''' Keeps the first word and abbreviates the second and third words to an initial followed by a
    ''' period. Words after the third are dropped, and a one-word or empty name is returned trimmed.
    ''' </summary>
    Public Function ObtenerIniciales(ByVal nombre As String) As String
        Dim iniciales As String = Trim(nombre)
        If iniciales.Length > 0 Then
            If iniciales.Contains(" ") Then
                ' Splitting on single spaces yields empty elements for repeated spaces. For
                ' example, "Juan  Perez" gives aux(1) = "" and aux(2) = "Perez", which produces
                ' "Juan  P.".
                Dim aux() As String = Split(iniciales, " ")
                iniciales = aux(0) & " "
                If aux.Count > 1 Then
                    If aux(1).Length > 0 Then
                        iniciales += aux(1).Substring(0, 1) & "."
                    End If
                End If
                If aux.Count > 2 Then
                    If aux(2).Length > 0 Then
                        iniciales += " " & aux(2).Substring(0, 1) & "."
                    End If
                End If
            End If
        End If
        Return iniciales
    End Function

    ''' <summary>
    ''' Sets NumTelefono to "-1" when no customer has the code, so callers can tell a missing
    ''' customer apart from a customer whose phone is NULL, which gives "".
    ''' </summary>
    Public Sub LocalizarCliente(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As Integer, ByRef NumTelefono As String)
        Dim sql As String
        Dim dr As DataTableReader

        sql = "Select * from clientes where codigo = " & cod
        dr = bd.ConsultaBD_DataTableReader(sql)

        If dr.Read Then
            NumTelefono = IIf(IsDBNull(dr("telefono")), "", dr("telefono"))
        Else
            NumTelefono = "-1"
        End If
        dr.Close()

    End Sub

    Public Function ObtenerTlfCli(ByVal bd As UtilidadesNet.ConexionNet, ByVal Numero As String) As String
        Dim sql As String
        Dim tlf As String
        Dim dr As DataTableReader

        'obtener el telefono del cliente de la cabecera
        sql = "Select telefono from clientes where codigo = (Select cliente from cabecera_factura where numero = " & Numero & ")"
        dr = bd.ConsultaBD_DataTableReader(sql)

        If dr.Read Then
            tlf = IIf(IsDBNull(dr("telefono")), "", dr("telefono"))
        Else
            tlf = ""
        End If

        dr.Close()
        Return tlf
    End Function

    Public Function obtenerNombreZona(ByVal bd As UtilidadesNet.ConexionNet, zona As String) As String
        Dim nom As String = ""
        ' An empty zone skips the query and returns "". Otherwise zona is inserted without quotes
        ' and must hold a numeric code.
        If zona <> "" Then
            Dim SQL As String = "Select nombre from salones where codigo = " & zona

            Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)

            If dr.Read Then
                nom = dr("nombre")
            Else
                nom = ""
            End If

            dr.Close()

        End If

        Return nom
    End Function

    ''' <summary>
    ''' No return type is declared, so the function returns Object. Callers receive the placeholder
    ''' message when no employee has the code.
    ''' </summary>
    Public Function cLocalizarRepartidor(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As Integer)
        Dim sql As String
        Dim dr As DataTableReader
        Dim nombre As String

        nombre = "No se ha elegido repartidor"
        sql = "Select * from empleados where codigo = " & cod

        dr = bd.ConsultaBD_DataTableReader(sql)

        If dr.Read Then
            nombre = dr("nombre") & " " & dr("apellidos")
        End If
        dr.Close()

        Return nombre
    End Function

    ''' <summary>
    ''' Looks up a product by code as quoted text and returns the name of its section. codFamilia is
    ''' assigned only when a row is found, so it otherwise keeps the caller's value.
    ''' </summary>
    Public Function obtenerNomFamilia(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As String, ByRef codFamilia As String) As String
        Dim SQL As String
        Dim nom As String

        SQL = "Select seccion.codigo,seccion.nombre from productos,seccion where productos.codigo='" & Replace(cod, "'", "''") & "' and productos.seccion = seccion.codigo"

        nom = ""
        Dim datosProd As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)

        If datosProd.Read Then
            nom = datosProd("nombre")
            codFamilia = datosProd("codigo")
        End If

        datosProd.Close()

        Return nom

    End Function

    ''' <summary>
    ''' coste and precio are overwritten only when the product exists and the column is not NULL.
    ''' Callers must set them beforehand to get a defined result.
    ''' </summary>
    Public Sub dObtenercoste(ByVal bd As UtilidadesNet.ConexionNet, ByVal codigo As String, ByRef coste As Double, ByRef precio As Double)

        'obtener coste
        Dim SQL As String
        Dim rs As DataTableReader

        SQL = "Select coste, precio from productos where codigo = '" & Replace(codigo, "'", "''") & "'"
        rs = bd.ConsultaBD_DataTableReader(SQL)
        If rs.Read Then
            If IsDBNull(rs("coste")) Then
            Else
                coste = rs("coste")
            End If

            If IsDBNull(rs("precio")) Then
            Else
                precio = rs("precio")
            End If
        End If

        rs.Close()

    End Sub

    ''' <summary>
    ''' Reads cost and price from the seccion row with this code. The cost is returned and the price
    ''' goes back through precio, which keeps its prior value when the row is missing or the price
    ''' is NULL. codigo is inserted unquoted.
    ''' </summary>
    Public Function dObtenercosteMenu(ByVal bd As UtilidadesNet.ConexionNet, ByVal codigo As String, ByRef precio As Double) As Double
        Dim SQL As String
        Dim rs As DataTableReader
        Dim coste As Double = 0


        SQL = "Select coste,precio from seccion where codigo =" & codigo

        rs = bd.ConsultaBD_DataTableReader(SQL)

        If rs.Read Then
            'coste
            If IsDBNull(rs("coste")) Then
            Else
                coste = rs("coste")
            End If
            'precio
            If IsDBNull(rs("precio")) Then
            Else
                precio = rs("precio")
            End If
        End If

        rs.Close()

        Return coste

    End Function

    Friend Function ObtenerSeccionxCodigo(ByVal bd As UtilidadesNet.ConexionNet, codigo As Long) As String
        Dim seccion As String = ""
        Dim SQL As String = "select Nombre from seccion where codigo =" & codigo
        Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            seccion = dr("nombre")
        End If
        Return seccion
    End Function

    ''' <summary>
    ''' The database description is read first. Promotion codes 3 and 4 then always get fixed names,
    ''' whatever the table holds.
    ''' </summary>
    Public Function obtenerNomPromocion(ByVal bd As UtilidadesNet.ConexionNet, ByVal codPromo As Integer) As String
        Dim nom As String = ""
        Dim SQL As String = "Select descripcion from promociones where numero = " & codPromo
        Dim datosPromo As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)

        If datosPromo.Read Then
            nom = datosPromo("Descripcion")
        End If
        datosPromo.Close()

        If codPromo = 3 Then
            nom = "Descuento x Porcentaje"
        ElseIf codPromo = 4 Then
            nom = "Unidades x Importe"
        End If

        Return nom
    End Function

    ''' <summary>
    ''' The returned string is the customer's Poblacion, not a name. Both phone outputs are cleared
    ''' first, so they stay "" when cod is zero or negative (no query is run) or when no customer
    ''' matches. NULL columns become "".
    ''' </summary>
    Public Function ObtenerNomTlfYPobxCodigo(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As Long, ByRef tlf1 As String, ByRef tlf2 As String) As String
        Dim nom As String = ""
        tlf1 = ""
        tlf2 = ""
        If cod > 0 Then
            Dim SQL As String = "Select Telefono, movil, Poblacion from clientes where codigo = " & cod
            Dim datosCliente As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
            If datosCliente.Read Then
                nom = IIf(IsDBNull(datosCliente("Poblacion")), "", datosCliente("Poblacion"))
                tlf1 = IIf(IsDBNull(datosCliente("telefono")), "", datosCliente("telefono"))
                tlf2 = IIf(IsDBNull(datosCliente("movil")), "", datosCliente("movil"))
            End If
            datosCliente.Close()
        End If

        Return nom
    End Function

    Public Function ObtenerNomClienteYCodigoxCodigo(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As Long, ByRef codigo As String) As String
        ' "Cliente Generico" and an empty codigo are returned when no customer row matches cod.
        Dim nom As String = "Cliente Generico"
        codigo = ""

        Dim datosCliente As DataTableReader = bd.ConsultaBD_DataTableReader("Select Nombre,Apellidos from clientes where codigo = " & cod)
        If datosCliente.Read Then
            nom = datosCliente("nombre") & " " & datosCliente("apellidos")
            ' The code is echoed back only on a match, so an empty codigo tells the caller that
            ' the generic name was used.
            codigo = cod
        End If
        datosCliente.Close()

        Return nom
    End Function
    ''' <summary>
    ''' A code of zero or less skips the query and keeps "Cliente Generico" with an empty NIF. A
    ''' NULL cif gives "".
    ''' </summary>
    Public Function ObtenerNomClienteYNIFxCodigo(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As Long, ByRef nif As String) As String
        Dim nom As String = "Cliente Generico"
        nif = ""
        If cod > 0 Then
            Dim SQL As String = "Select Nombre,Apellidos, cif from clientes where codigo = " & cod
            Dim datosCliente As DataTableReader = bd.ConsultaBD_DataTableReader(SQL)
            If datosCliente.Read Then
                nom = datosCliente("nombre") & " " & datosCliente("apellidos")
                nif = IIf(IsDBNull(datosCliente("cif")), "", datosCliente("cif"))
            End If
            datosCliente.Close()
        End If
        Return nom
    End Function
    Public Function obtenerCosteProdxCodigo(ByVal bd As UtilidadesNet.ConexionNet, ByVal cod As Long) As Double
        Dim coste As Double = 0
        ' The numeric code is compared as quoted text. The result is 0 when no product matches.
        Dim datosProd As DataTableReader = bd.ConsultaBD_DataTableReader("Select coste from productos where codigo = '" & cod & "'")
        If datosProd.Read Then

            coste = datosProd("coste")
        End If
        datosProd.Close()

        Return coste
    End Function

    ''' <summary>
    ''' Outputs are reset first. estaCobrada chooses between the closed invoice table ("Cobrada")
    ''' and the open temporary table ("Abierta").
    ''' </summary>
    Public Sub ObtenerDatosPedido(ByVal bd As UtilidadesNet.ConexionNet, ByVal estaCobrada As Boolean, ByVal numVenta As String,
                                  ByRef nomCamarero As String, ByRef hora As DateTime, ByRef total As Double, ByRef estado As String)
        nomCamarero = ""
        hora = "1/1/2000"
        total = 0
        estado = ""
        Dim SQL As String
        Dim tabla As String
        Dim datosPedido As DataTableReader

        If estaCobrada Then
            tabla = "cabecera_factura"
            estado = "Cobrada"
        Else
            tabla = "cabecera_factura_temp"
            estado = "Abierta"
        End If

        SQL = "Select camarero,hora,total  " &
              " from " & tabla &
              " where numero = " & numVenta
        datosPedido = bd.ConsultaBD_DataTableReader(SQL)

        If datosPedido.Read Then
            nomCamarero = datosPedido("camarero")
            hora = datosPedido("hora")
            total = datosPedido("total")
        Else
            SQL = "Select camarero,hora,total  " &
                  " from cabecera_factura_anulaciones " &
                  " where numero = " & numVenta
            datosPedido = bd.ConsultaBD_DataTableReader(SQL)
            If datosPedido.Read Then
                nomCamarero = datosPedido("camarero")
                hora = datosPedido("hora")
                total = datosPedido("total")
                estado = "Eliminada"
            End If
        End If
        datosPedido.Close()
    End Sub

    ''' <summary>
    ''' Returns the month name in the current culture through the "MMMM" format, using an arbitrary
    ''' year and day. A mes outside 1–12 makes the DateTime constructor throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend Function ObtenerNombreMesXNumero(ByVal mes As Integer) As String
        Dim nombreMes As String = ""
        Dim dfecha As New DateTime(2000, mes, 1)
        nombreMes = Format(dfecha, "MMMM")
        Return nombreMes
    End Function

    ''' <summary>
    ''' Invoice discounts are detail lines with code -99. Their prices are summed and the absolute
    ''' value is returned. For example, lines -2.5 and -1.5 sum to -4, which is returned as 4. No
    ''' such lines gives 0.
    ''' </summary>
    Public Function obtenerDescuentoXNumero(ByVal bd As UtilidadesNet.ConexionNet, ByVal numventa As Long) As Double
        Dim descuento As Double = 0

        Dim sqlDesc As String = ""

        'calculamos el descuento
        sqlDesc = "Select sum(Detalle_Factura.Precio) as total  " &
                  " From Detalle_factura " &
                  " Where detalle_factura.num_factura = " & numventa &
                  "  And Detalle_factura.codigo = -99"


        Dim datosDesc As DataTableReader = bd.ConsultaBD_DataTableReader(sqlDesc)

        If datosDesc.Read Then
            descuento = IIf(IsDBNull(datosDesc("total")), 0, datosDesc("total"))
        End If
        datosDesc.Close()

        Return Math.Abs(descuento)

    End Function

    ''' <summary>
    ''' Returns True as soon as any detail line was served by an employee other than codEmp. The
    ''' other employees' names are collected once each, in line order. For example, with codEmp 1
    ''' and lines by 1, 2 (Ana), 3 (Luis) and 2, Nombre becomes "Venta Compartida entre " &amp;
    ''' nomEmp &amp; " / Ana / Luis". When the result is False, Nombre is left unchanged.
    ''' </summary>
    Public Function EsCuentaCompartida(ByVal bd As UtilidadesNet.ConexionNet, ByVal numventa As Long, codEmp As Long, nomEmp As String, ByRef Nombre As String) As Boolean
        Dim resultado As Boolean = False

        Dim sqlTrab As String = ""
        Dim nomEmpleados As String = ""

        sqlTrab = "Select Detalle_Factura.codCamarero,  Detalle_Factura.nombreCamarero  " &
                  " From Detalle_factura " &
                  " Where detalle_factura.num_factura = " & numventa

        Dim datosTrab As DataTableReader = bd.ConsultaBD_DataTableReader(sqlTrab)

        While datosTrab.Read
            If codEmp <> datosTrab("codcamarero") Then
                resultado = True
                ' The duplicate check is a substring test on the text collected so far, so a name
                ' that already appears inside it is not added again.
                If Not nomEmpleados.Contains(datosTrab("nombreCamarero")) Then
                    nomEmpleados += " / " & datosTrab("nombreCamarero")
                End If
            End If
        End While

        datosTrab.Close()
        If resultado Then
            Nombre = "Venta Compartida entre " & nomEmp & nomEmpleados
        End If
        Return resultado
    End Function


End Module
