Imports PanelTactil2017
Imports App

Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

    ''' <summary>The course a product picked in the list goes to: 1, 2 or 3, set by the three ANADIR buttons.</summary>
    Dim _nivelPlato As Integer
    Dim cod_categoria As Long
    ''' <summary>The heading that Label6 shows before the family name, as CargarFamilias writes it.</summary>
    Dim cs_nom_familia As String = LocalizedStrings.Traducir(5647)

    ''' <summary>
    ''' NUEVO: empty boxes, open for typing; guardarCambios then takes the insert branch. Once the
    ''' licence's item limit for Familias is reached, only the limit notice shows.
    ''' </summary>
    Private Sub cmdnuevo_Click(sender As Object, e As EventArgs) Handles cmdnuevo.Click
        If _utilidades.ComprobarLimiteItems("Familias") Then
            Dim aviso As New Avisos.frmAvisoLimite(_dbConnection, _disco, _procesador, _resizer, Application.StartupPath, "Familias")
            aviso.ShowDialog()
            Exit Sub
        End If
        _modoEdicion = LocalizedStrings.GetString(407)
        limpiarcajas()
        habilitardatos()
        ModoCambios()
    End Sub

    ''' <summary>
    ''' GUARDAR: nothing is saved while Validar_Familia finds a fault; after a save the families are
    ''' listed again, the saved one is shown and the boxes are locked.
    ''' </summary>
    Private Sub bt_aceptar_Click(sender As Object, e As EventArgs) Handles bt_aceptar.Click
        If Validar_Familia() Then Exit Sub
        If guardarCambios() Then
            CargarFamilias(True)
            MostrarDatosFamilia(lblCodFamilia.Tag)
            ModoNavegacion()
            deshabilitardatos()
        End If
    End Sub

    ''' <summary>
    ''' AÑADIR: saves the family as GUARDAR does, then opens the product list on the first course.
    ''' </summary>
    Private Sub btnAñadir_Click(sender As Object, e As EventArgs) Handles btnAñadir.Click
        If Validar_Familia() Then Exit Sub
        If Not guardarCambios() Then Exit Sub
        CargarFamilias(True)
        ModoNavegacion()
        AñadirProductos()
        bt_anadir_primero_Click(bt_anadir_primero, e)
    End Sub

    Private Sub bt_salir_Click(sender As Object, e As EventArgs) Handles bt_salir.Click
        _instance = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' The third-course buttons of the current family: its ArticulosWeb rows at level 3, in the
    ''' family colour.
    ''' </summary>
    Sub cargarproductospostre(ByVal codFamilia As Long)
        Dim listaMenu As New List(Of Object)
        Dim tabla As New DataTable
        Dim adaptador As New OleDb.OleDbDataAdapter(ComandoConValores("SELECT Codigo, Descripcion FROM ArticulosWeb WHERE nFamilia = ? AND Nivel = ?", codFamilia, 3))
        adaptador.Fill(tabla)

        For Each fila As DataRow In tabla.Rows
            Dim datos As New ObjetoPanel
            datos.Valor = fila("Codigo")
            datos.TextoLabel = IIf(IsDBNull(fila("Descripcion")), "", fila("Descripcion"))
            datos.AlineacionTextoLabel = ContentAlignment.TopCenter
            datos.FuenteLabel = New Font(LocalizedStrings.cLit(5579), 8, FontStyle.Bold)
            datos.FuenteTextoBoton = New Font(LocalizedStrings.cLit(5579), 15, FontStyle.Bold)
            datos.ColorBoton = _colorFamilia
            datos.ColorMarcoBoton = datos.ColorBoton
            datos.ColorLetraBoton = color_letra
            AddHandler datos.ClickBoton, AddressOf objPanel_productostercer_Click
            listaMenu.Add(datos)
        Next

        PanelTactilTercerPlato.MostrarLista(listaMenu)
    End Sub

    ''' <summary>
    ''' Links the tapped dish to the current family as a third course after confirmation, then
    ''' redraws that list.
    ''' </summary>
    Sub objPanel_productostercer_Click(ByVal sender As Object, ByVal contenedor As ObjetoPanel) Handles objPanel_productostercer.ClickBoton
        If MsgBox(LocalizedStrings.cLit(6031), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Dim t_fam As Integer = 3
            _conexion.GrabacionBD(LocalizedStrings.cLit(6132) & contenedor.Valor & LocalizedStrings.cLit(6223) & t_fam & LocalizedStrings.cLit(6252) & _codigoFamilia & LocalizedStrings.cLit(5964))
            cargarproductospostre(_codigoFamilia)
        End If
    End Sub

    ''' <summary>A command on this form's connection; each value fills the next ? of sql, in order.</summary>
    Private Function ComandoConValores(sql As String, ParamArray valores() As Object) As OleDb.OleDbCommand
        Dim comando As New OleDb.OleDbCommand(sql, _conexion._conexion)
        For Each valor As Object In valores
            comando.Parameters.AddWithValue("?", valor)
        Next
        Return comando
    End Function

    Sub deshabilitardatos()
        CambiarDatos(False)
    End Sub

    Sub habilitardatos()
        CambiarDatos(True)
    End Sub

    ''' <summary>The boxes and buttons that guardarCambios and GuardarNiveles save from, opened or locked together.</summary>
    Private Sub CambiarDatos(activos As Boolean)
        For Each control As Control In New Control() {bt_anadir_primero, bt_anadir_segundo, bt_anadir_postre, txt_nombre_menu, txt_descripcionnumerica_menu,
                txt_posicionpantalla_menu, txt_pvp, txt_impuesto, txtCoste, List_zonas, bt_colorfamilia_menu, picimagenfamiliamenu, cmdQuitarImagen,
                Check_mostrarencaja_si_menu, btnAñadir, txtNumProd1, txtNumProd2, txtNumProd3, txtNivel1, txtNivel2, txtNivel3}
            control.Enabled = activos
        Next
    End Sub

    ''' <summary>
    ''' Empties the boxes for a new family: no picture, the default button colour and no stored colour.
    ''' </summary>
    Sub limpiarcajas()
        txt_nombre_menu.Text = ""
        txt_descripcionnumerica_menu.Text = ""
        txt_posicionpantalla_menu.Text = ""
        txt_pvp.Text = ""
        txt_impuesto.Text = ""
        txtCoste.Text = ""
        txtNumProd1.Text = ""
        txtNumProd2.Text = ""
        txtNumProd3.Text = ""
        txtNivel1.Text = ""
        txtNivel2.Text = ""
        txtNivel3.Text = ""
        Check_mostrarencaja_si_menu.Checked = True
        picimagenfamiliamenu.Image = Nothing
        picimagenfamiliamenu.Tag = ""
        bt_colorfamilia_menu.BackColor = _colorizer.ObtenercolorFondoBoton
        bt_colorfamilia_menu.Tag = ""
        _familyColorTag = ""
    End Sub

    ''' <summary>
    ''' Edit layout: GUARDAR takes SALIR's place and CANCELAR takes BORRAR's; the family buttons and
    ''' product panels give way to the new-family preview.
    ''' </summary>
    Sub ModoCambios()
        bt_aceptar.Location = bt_salir.Location
        bt_aceptar.Visible = True
        bt_cancelar.Location = cmdeliminar.Location
        bt_cancelar.Visible = True
        cmdeliminar.Visible = False
        cmdmodificar.Visible = False
        cmdnuevo.Visible = False
        bt_salir.Visible = False
        Panelproductosmenu.Visible = False
        Panel_lista_producto.Visible = False
        frFamiliaNueva.Visible = True
        PanelTactil_familias.Visible = False
    End Sub

    Sub ModoNavegacion()
        cmdeliminar.Visible = True
        cmdmodificar.Visible = True
        cmdnuevo.Visible = True
        bt_salir.Visible = True
        bt_aceptar.Visible = False
        bt_cancelar.Visible = False
        Panel_lista_producto.Visible = False
        Panel_datos_menu.Visible = True
        Panelproductosmenu.Visible = True
        frFamiliaNueva.Visible = False
        PanelTactil_familias.Visible = True
    End Sub

    ''' <summary>
    ''' Product layout: the list to pick from beside the three courses; only IR A MESAS (bt_salir1)
    ''' leads back.
    ''' </summary>
    Sub AñadirProductos()
        bt_salir.Visible = False
        cmdeliminar.Visible = False
        cmdmodificar.Visible = False
        cmdnuevo.Visible = False
        bt_cancelar.Visible = False
        Panel_datos_menu.Visible = False
        Panel_lista_producto.Visible = True
        Panelproductosmenu.Visible = True
        habilitardatos()
        cargarlistaproductos()
        MostrarDatosFamilia(lblCodFamilia.Tag)
    End Sub

    ''' <summary>
    ''' The products to pick from: code (hidden, read by grid_productos_CellClick) and name.
    ''' </summary>
    Sub cargarlistaproductos()
        _bindingSource.DataSource = _conexion.ConsultaBD_DataTable("SELECT DISTINCT Codigo, Descripcion FROM ArticulosWeb WHERE Descripcion IS NOT NULL")
        grid_productos.Visible = True
        grid_productos.DataSource = _bindingSource
        grid_productos.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Shows the rows of the product list whose campo holds texto; an empty campo means the name, the
    ''' grid's second column. Returns the number of rows shown.
    ''' </summary>
    Public Function Filtrar_DataGridView(ByVal texto As String, ByVal campo As String, ByVal DataGridView As DataGridView) As Integer
        If _bindingSource.DataSource Is Nothing Then Return 0
        If campo.Length = 0 Then campo = DataGridView.Columns(1).DataPropertyName
        Try
            _bindingSource.Filter = IIf(texto.Length = 0, "", String.Format("[{0}] LIKE '%{1}%'", campo, texto.Replace("'", "''")))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
        DataGridView.DataSource = _bindingSource
        Return _bindingSource.Count
    End Function

    ''' <summary>
    ''' True when an article already has this numeric description; the user is told, and guardarCambios
    ''' then saves nothing.
    ''' </summary>
    Function comprobarSiExiste() As Boolean
        If txt_descripcionnumerica_menu.Text.Length > 0 AndAlso existeNombreProducto() Then
            MsgBox("Ya existe un artículo con la descripción numérica " & txt_descripcionnumerica_menu.Text, MsgBoxStyle.Information, My.Resources.Avis)
            Return True
        End If
        Return False
    End Function
End Class
