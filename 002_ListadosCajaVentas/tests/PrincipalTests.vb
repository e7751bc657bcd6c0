Imports System.IO
Imports System.Windows.Forms
Imports Listados_Caja_Ventas

Public Class PrincipalTests
    ''' <summary>
    ''' Rows come back ordered by identificador, so a caption registered with the next identifier is
    ''' always at the last index and the tests can read it by position.
    ''' </summary>
    Private Shared Function Traducciones(bd As BaseDatos) As DataRowCollection
        Return bd.Ventas.ConsultaBD_DataTable("Select identificador, caption, traduccion from traducciones order by identificador").Rows
    End Function

    <Fact>
    Public Sub TraducirTexto_da_la_traduccion_hallada()
        Dim bd As New BaseDatos()
        bd.Datos("Insert into traducciones (identificador, caption, traduccion) values (1, 'Fecha', 'Date')")

        ' When the stored traduccion is not empty, traducirTexto returns it in place of the
        ' caption.
        Assert.Equal("Date", Principal.traducirTexto(bd.Ventas, "Fecha"))
    End Sub

    <Fact>
    Public Sub TraducirTexto_con_traduccion_vacia_deja_el_origen_sin_registrarlo_de_nuevo()
        Dim bd As New BaseDatos()
        ' The caption already exists but its translation is empty.
        bd.Datos("Insert into traducciones (identificador, caption, traduccion) values (1, 'Fecha', '')")

        ' With an empty translation, the original text comes back unchanged. Assert.Single then
        ' checks that the existing row is enough and no second row for 'Fecha' is inserted.
        Assert.Equal("Fecha", Principal.traducirTexto(bd.Ventas, "Fecha"))
        Assert.Single(Traducciones(bd).Cast(Of DataRow))
    End Sub

    <Fact>
    Public Sub TraducirTexto_registra_el_caption_ausente_con_el_siguiente_identificador()
        Dim bd As New BaseDatos()
        ' Starting the table at identificador 4 separates the two possible rules. The new caption
        ' must get 5, which is the highest identifier plus one. The row count plus one would give
        ' 2.
        bd.Datos("Insert into traducciones (identificador, caption, traduccion) values (4, 'Fecha', 'Date')")

        Assert.Equal("Hora del dia", Principal.traducirTexto(bd.Ventas, "Hora del dia"))
        Dim filas = Traducciones(bd)
        ' Because the query orders by identificador, the new row sits at index 1, after the
        ' existing row 4. Its identifier is read back as a Long.
        Assert.Equal({5L, "Hora del dia"}, {filas(1)("identificador"), filas(1)("caption")})
        ' The caption is stored with a null translation, which is why the call returns the Spanish
        ' text unchanged.
        Assert.True(IsDBNull(filas(1)("traduccion")))
    End Sub

    <Fact>
    Public Sub ObtenerIniciales_primera_palabra_e_iniciales_de_las_dos_siguientes()
        ' Trace: the outer spaces are trimmed and 'Ana' is kept whole. 'Belen' becomes 'B.' and
        ' 'Cruz' becomes 'C.'. The fourth word 'Diaz' is dropped.
        Assert.Equal("Ana B. C.", Principal.ObtenerIniciales(" Ana Belen Cruz Diaz "))
        ' The double space produces an empty word in second place. It adds no initial but keeps
        ' its separating space, which gives the two spaces before 'C.'.
        Assert.Equal("Ana  C.", Principal.ObtenerIniciales("Ana  Cruz"))
        ' A single word comes back trimmed, with no trailing space or initials.
        Assert.Equal("Ana", Principal.ObtenerIniciales(" Ana "))
    End Sub

    <Fact>
    Public Sub ObtenerNomFormaPagoXCodigo_nombre_o_vacio()
        Dim bd As New BaseDatos()
        ' Code 3 exists but has a null nombre.
        bd.Datos("Insert into formapago (codigo, nombre) values (2, 'Tarjeta')",
                 "Insert into formapago (codigo) values (3)")

        ' A null name (code 3) and a missing code (9) both yield an empty string, not Nothing or
        ' an exception.
        Assert.Equal({"Tarjeta", "", ""}, {Principal.obtenerNomFormaPagoXCodigo(bd.Ventas, 2), Principal.obtenerNomFormaPagoXCodigo(bd.Ventas, 3), Principal.obtenerNomFormaPagoXCodigo(bd.Ventas, 9)})
    End Sub

    <Fact>
    Public Sub LocalizarCliente_y_ObtenerTlfCli_sin_telefono_dan_vacio()
        Dim bd As New BaseDatos()
        ' Client 5 has no telefono or movil. Invoice 1 points to that client, so ObtenerTlfCli can
        ' reach the client through cabecera_factura.
        bd.Datos("Insert into clientes (codigo, nombre) values (5, 'Eva')",
                 "Insert into cabecera_factura (numero, cliente) values (1, 5)")
        ' Starting from '-1' proves that LocalizarCliente overwrites the ByRef phone argument and
        ' does not just leave it untouched.
        Dim telefono As String = "-1"

        Principal.LocalizarCliente(bd.Ventas, 5, telefono)

        ' ObtenerTlfCli receives the invoice number as text ('1') rather than a client code.
        Assert.Equal({"", ""}, {telefono, Principal.ObtenerTlfCli(bd.Ventas, "1")})
    End Sub

    <Fact>
    Public Sub ObtenerCodigoEmpleadosVentaCompartida_codigos_y_nombres_en_orden_o_menos_uno()
        Dim bd As New BaseDatos()
        ' Employee 7 is inserted before employee 3. The 'S' row belongs to another sale type and
        ' to employee 9, who has no empleados row.
        bd.Datos("Insert into empleados (codigo, nombre, apellidos) values (3, 'Luis', 'Gil')",
                 "Insert into empleados (codigo, nombre, apellidos) values (7, 'Ana', 'Ruiz')",
                 "Insert into ventas_compartidas (num_factura, cod_detalle, tipo_venta, cod_empleado) values (1, 2, 'P', 7)",
                 "Insert into ventas_compartidas (num_factura, cod_detalle, tipo_venta, cod_empleado) values (1, 2, 'P', 3)",
                 "Insert into ventas_compartidas (num_factura, cod_detalle, tipo_venta, cod_empleado) values (1, 2, 'S', 9)")
        ' The non-empty starting value shows that the names argument is replaced, not appended to.
        Dim nombres As String = "previo"

        ' Codes are joined with commas in ascending order (3,7), whatever the insertion order. The
        ' 'S' row is left out.
        Assert.Equal("3,7", Principal.ObtenerCodigoEmpleadosVentaCompartida(bd.Ventas, 1, 2, "P", nombres))
        ' Names follow the same order as the codes, each formed as nombre plus apellidos.
        Assert.Equal("Luis Gil,Ana Ruiz", nombres)
        ' A detail with no shared-sale rows returns the text '-1' and clears the ByRef names to an
        ' empty string.
        Assert.Equal("-1", Principal.ObtenerCodigoEmpleadosVentaCompartida(bd.Ventas, 1, 3, "P", nombres))
        Assert.Equal("", nombres)
    End Sub

    <Fact>
    Public Sub EsChilePeru_solo_con_Chile_o_Peru_en_la_configuracion_regional()
        Dim bd As New BaseDatos()
        ' A lowercase 'peru' name is enough for EsChilePeru to return True.
        bd.Datos("Insert into ConfiguracionRegional (bandera, nombre) values ('pe', 'peru')")
        Assert.True(bd.Listado(#1/13/2026#, #1/13/2026#).EsChilePeru())

        ' Only the name changes here, while bandera stays 'pe'. The result turns False, so the
        ' flag alone does not decide.
        bd.Datos("Update ConfiguracionRegional set nombre = 'Espana'")
        Assert.False(bd.Listado(#1/13/2026#, #1/13/2026#).EsChilePeru())

        ' With the table gone entirely, EsChilePeru returns False instead of raising an error.
        bd.Datos("Drop table ConfiguracionRegional")
        Assert.False(bd.Listado(#1/13/2026#, #1/13/2026#).EsChilePeru())
    End Sub

    <Fact>
    Public Sub Constructor_sin_fichero_de_ventas_no_continua()
        Dim bd As New BaseDatos()
        ' This deletes the file named 123copas.mdb in the 'fotos' folder under the application's
        ' startup path.
        File.Delete(Path.Combine(Application.StartupPath, "fotos", "123copas.mdb"))

        For Each tipo As String In {"OTRO", "TPVCOPAS"}
            ' With that file missing, the constructor leaves continuar False for both program
            ' types tried.
            Assert.False(New Ventas(bd.Ventas, bd.Informes, #1/13/2026#, #1/13/2026#, "Bar Uno", "Calle Mayor 1", "CASTELLANO", tipo).continuar)
        Next
    End Sub
End Class
