' Saves a family to familias_restaurante and shows its products on the family form. OnSaveClick
' rejects a bad or taken numeric code on create through DescriptionExists, then calls
' guardarCambios, which validates with FamilyFormHasErrors, copies the chosen image into the
' images folder, and either inserts a row with a code from ObtenerCodigo or updates the row whose
' code is in lblCodFamilia.Tag. The fields _editMode, _mostrarCaja and lblCodFamilia.Tag carry
' state between these steps. cargarproductos fills the touch panel with the current family's
' products. cargarlistaproductos fills the grid with every local article and highlights those that
' TieneFamilia reports.
Imports UtilidadesNet
Imports PanelTactil2017
Imports Avisos
Imports FacturacionElectronicaPV

Partial Public Class frmGenerica
    Inherits System.Windows.Forms.Form

    ' Edit modes: cmdnuevo sets "NUEVO", cmdmodificar sets "MODIFICAR".
    Private Const CREAR As String = "NUEVO"
    Private Const MODIFICAR As String = "MODIFICAR"
    Private Const CANCELAR As String = "CANCELAR"
    ' mostrarcaja on modify, as on create: 0 when the box is ticked, -1 when not.
    Private Const CHECKBOX_SI As Integer = 0
    Private Const CHECKBOX_NO As Integer = -1
    Private Const CODCLIENTE As String = "0"
    Private Const LABEL_CODTARIFAGENERICA_PORDEFECTO As String = "0"
    Private Const DIRECTORIO_IMG As String = "\images_resources\"
    ' The table the new family is inserted into and updated in.
    Private Const tabla_principal As String = "familias_restaurante"
    ''' <summary>
    ''' Written into codforma_venta on both insert and update; this file only reads it.
    ''' </summary>
    Private _codFormaVenta As Integer
    ''' <summary>
    ''' Reset to 0 whenever the product list is shown.
    ''' </summary>
    Private selectedFamilyIndex As Integer

    ''' <summary>
    ''' Función para cargar los productos de una familia
    ''' </summary>
    ''' <remarks></remarks>
    Sub cargarproductos()
        Dim Listaobjetos As New List(Of Object)
        Dim sql As String
        ' The family code from lblCodFamilia.Tag is concatenated without quotes, so the tag must
        ' hold a numeric code for the query to parse.
        sql = "SELECT * FROM articulos_familia INNER JOIN articulos_local ON codarticulo_folio = codigo WHERE articulos_familia.codfamilia= " & lblCodFamilia.Tag

        Dim dr As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(sql)
        Do While dr.Read
            ' One panel button per linked article; Valor carries the article's codigo for the
            ' click handler wired below.
            Dim objPanel As New ObjetoPanel
            objPanel.Valor = dr("codigo")
            objPanel.TextoLabel = IIf(IsDBNull(dr("descripcion")), "", dr("descripcion"))
            objPanel.AlineacionTextoLabel = ContentAlignment.TopCenter
            objPanel.FuenteLabel = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            objPanel.FuenteTextoBoton = New Font("Arial", 15, FontStyle.Bold)

            ' An image is used only when the column is non-null, non-empty and the file exists
            ' under the startup folder's images_resources directory; load errors are ignored and
            ' the loop goes on.
            If Not IsDBNull(dr("imagen")) Then
                If dr("imagen").ToString.Length > 0 Then
                    If IO.File.Exists(Application.StartupPath & DIRECTORIO_IMG & dr("imagen")) Then
                        On Error Resume Next
                        objPanel.ImagenPictureBox = Image.FromFile(Application.StartupPath & DIRECTORIO_IMG & dr("imagen"))
                        objPanel.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If
            End If

            Dim precio As String = IIf(IsDBNull(dr("precio")), "", dr("precio"))

            ' When a price exists, the button takes the row's color column with its alpha forced
            ' to 255, so a stored ARGB value with alpha 0 still paints opaque; otherwise it uses
            ' _selectedFamilyColor.
            If precio.Length > 0 Then
                objPanel.ColorBoton = Color.FromArgb(255, Color.FromArgb(dr("color")))
                objPanel.ColorLetraBoton = Color.Black
                objPanel.TextoBoton = IIf(IsDBNull(dr("precio")), "", dr("precio"))
            Else
                objPanel.ColorBoton = _selectedFamilyColor
                objPanel.TextoBoton = IIf(IsDBNull(dr("precio")), "", dr("precio"))
            End If

            ' The frame matches whichever fill color the branch above chose.
            objPanel.ColorMarcoBoton = objPanel.ColorBoton
            objPanel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage

            ' This runs after both branches, so the text color applied is always color_letra.
            objPanel.ColorLetraBoton = color_letra
            AddHandler objPanel.ClickBoton, AddressOf objPanel_productos_Click

            Listaobjetos.Add(objPanel)
        Loop
        ' The reader is closed before the panel is filled; the list already holds every button.
        dr.Close()

        PanelTactil_productos_1.MostrarLista(Listaobjetos)
        PanelTactil_productos_1.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        ' An empty list hides the panel and shows lb_sinproductos in its place.
        If Listaobjetos.Count > 0 Then
            lb_sinproductos.Visible = False
            PanelTactil_productos_1.Visible = True
        Else
            PanelTactil_productos_1.Visible = False
            lb_sinproductos.Visible = True
        End If
    End Sub

    Private Sub OnExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_salir.Click
        _currentInstance = Nothing
        Me.Close()
    End Sub

    Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancelar.Click
        ' Cancelling writes nothing to the database; it only sets the mode, disables the fields
        ' and returns to navigation and the initial screen.
        _editMode = CANCELAR
        deshabilitardatos()
        ModoNavegacion()
        PantallaInicial()
    End Sub

    ''' <summary>
    ''' Función que comprueba que los campos y sus valores son correctos
    ''' </summary>
    ''' <returns>Devuelve un booleano, true si hay error, false si no hay error</returns>
    Private Function FamilyFormHasErrors() As Boolean
        Dim boolError As Boolean = False

        ' The name is checked first, so a missing name is reported and focused before the position
        ' is looked at.
        If txt_nombrefamilia.Text.Length > 0 Then
            ' When _mostrarCaja is 0 or below, the position is not required, and this branch also
            ' ticks the show-on-till box and sets _mostrarCaja to 1 as a side effect.
            If _mostrarCaja > 0 Then
                If txt_posicionpantalla.Text.Length > 0 Then
                    '--> Todo Ok
                Else
                    MsgBox("ERROR: Debe especificar la posicion del panel del producto",
                             vbInformation, "Error")
                    boolError = True
                    txt_posicionpantalla.Focus()
                End If
            Else
                Check_mostrarcaja_si.Checked = True
                _mostrarCaja = 1
            End If
        Else
            MsgBox("ERROR: El nombre de la familia es necesario",
                    vbInformation, "Error")
            boolError = True
            txt_nombrefamilia.Focus()
        End If

        Return boolError
    End Function

    ' True when the last OnSaveClick saved the family; AñadirClick opens the product panel only then.
    Dim _familySaved As Boolean

    Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_aceptar.Click
        ' Reset first so that a save rejected by the code check or by validation leaves it False.
        _familySaved = False
        If _editMode = CREAR Then
            ' The duplicate check runs only on create and only when a numeric code was typed; an
            ' empty code is saved as NUMERICO 0.
            If txt_descripcionnumerica.Text.Length > 0 Then
                If DescriptionExists() Then
                    MsgBox("El codigo indicado no es correcto o ya existe", vbInformation, "Error")
                    Exit Sub
                End If
            End If
        End If
        ' guardarCambios stays False when validation fails or the mode is neither CREAR nor
        ' MODIFICAR, so the form then stays in edit mode.
        _familySaved = guardarCambios()
        If _familySaved Then
            ' On create, guardarCambios has already put the new code in lblCodFamilia.Tag, so the
            ' reloaded details show the new family.
            CargarFamilias(True)
            MostrarDatosFamilia(lblCodFamilia.Tag)
            ModoNavegacion()
            deshabilitardatos()
        End If
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object holding a Boolean, which OnSaveClick
    ''' tests in an If.
    ''' </summary>
    Private Function DescriptionExists()
        Dim existe As Boolean = False
        ' A non-numeric code is reported as existing, so the caller rejects it; only numeric
        ' codes are checked against generic families (GENERICA = -1).
        If Not IsNumeric(txt_descripcionnumerica.Text) Then Return True
        Dim sql As String = "select * from BUSQUEDAFAMILIAS where GENERICA=-1 and NUMERICO= " & txt_descripcionnumerica.Text
        Dim dr As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(sql)
        If dr.Read = True Then
            existe = True
        End If
        dr.Close()
        Return existe
    End Function

    ''' <summary>
    ''' Guarda los cambios realizados en BBDD sea inserta o modifica
    ''' </summary>
    ''' <returns></returns>
    Public Function guardarCambios() As Boolean
        Dim sql As String = ""
        Dim forma_venta As String
        Dim tarifa As String
        ' Fixed defaults written only by the insert branch.
        Dim cod_forma_venta As String = 0
        Dim iva As String = 0
        Dim cargo As String = 0
        Dim carga_siempre As Boolean = False
        Dim importe As Integer = 0
        Dim desccripcioncorta As String = ""
        Dim descripcion As String = ""
        Dim funcion As String = ""

        If _editMode = CREAR Then    '---> Crear

            '**Comprobamos los campos**
            If FamilyFormHasErrors() = True Then
                ' Exit Function leaves guardarCambios at its default False, so OnSaveClick keeps
                ' the form in edit mode.
                Exit Function
            End If


            'Una vez comprobado ello
            _rutaImagen = ""
            _nombreImagen = ""
            ' The Tag holds the full source path; the file is copied into the startup images
            ' folder under the same name, and the name is set before the copy, so it is stored
            ' even if the copy raises an error.
            If picimagenfamiliagen.Tag <> "" Then
                On Error Resume Next
                _rutaImagen = picimagenfamiliagen.Tag
                _nombreImagen = IO.Path.GetFileName(_rutaImagen)
                FileCopy(_rutaImagen, Application.StartupPath & DIRECTORIO_IMG & _nombreImagen)
                On Error GoTo 0
            End If

            If Check_mostrarcaja_si.Checked = True Then
                ' On create, as on modify, mostrarcaja is CHECKBOX_SI (0) when ticked and
                ' CHECKBOX_NO (-1) when not.
                _mostrarCaja = CHECKBOX_SI
            Else
                _mostrarCaja = CHECKBOX_NO
            End If
            ' FUNCION receives CODCLIENTE ("0") and tarifa receives the default tariff "0".
            forma_venta = CODCLIENTE
            tarifa = LABEL_CODTARIFAGENERICA_PORDEFECTO
            ' The new code is the current maximum plus one; see ObtenerCodigo.
            _codFamilia = ObtenerCodigo()

            ' Builds a "column = 'value', " list for Insert_BD_Local; every pair, including the
            ' last, ends with a comma and a space.
            sql = "codigo = '" & _codFamilia & "', "
            sql = sql & "descripcion = '" & txt_nombrefamilia.Text.Replace("'", "''") & "', "
            sql = sql & "imagen = '" & _nombreImagen.Replace("'", "''") & "', "
            ' Concatenating the Boolean False writes the text "False" into the column.
            sql = sql & "precio = '" & False & "', "
            sql = sql & "posicion = '" & txt_posicionpantalla.Text.Replace("'", "''") & "', "
            sql = sql & "tarifa = '" & tarifa & "', "
            sql = sql & "mostrarcaja = '" & _mostrarCaja & "', "
            sql = sql & "codforma_venta = '" & _codFormaVenta & "', "
            ' An empty numeric code is written as 0; otherwise the typed text is stored with
            ' quotes doubled.
            sql = sql & "NUMERICO = '" & IIf(txt_descripcionnumerica.Text.Length = 0, 0, txt_descripcionnumerica.Text.Replace("'", "''")) & "', "
            sql = sql & "TIPOVENTAFAVORITGENERICO = '" & False & "', "
            sql = sql & "FUNCION = '" & forma_venta & "', "
            sql = sql & "IMPORTE = '" & importe & "', "
            sql = sql & "DESCRIPCIONCORTA = '" & 0 & "', "
            sql = sql & "DESCRIPCION2 = '" & cod_forma_venta & "', "
            sql = sql & "IVA = '" & iva & "', "
            sql = sql & "CARGO = '" & cargo & "', "
            sql = sql & "CARGASIEMPRE = '" & carga_siempre & "', "
            _connectionHelper.Insert_BD_Local(tabla_principal, sql, "", False, "")
            guardarCambios = True
            'FORMIZAR EL LABEL
            lblCodFamilia.Tag = _codFamilia
        Else        '---> Modificar
            ' Any other mode, such as CANCELAR, writes nothing and returns False.
            If _editMode = MODIFICAR Then
                If FamilyFormHasErrors() = True Then
                    Exit Function
                End If

                If Check_mostrarcaja_si.Checked = True Then
                    _mostrarCaja = CHECKBOX_SI
                Else
                    _mostrarCaja = CHECKBOX_NO
                End If
                ' With no image chosen, imagen is written as an empty string, replacing whatever
                ' the row held.
                _rutaImagen = ""
                _nombreImagen = ""
                If picimagenfamiliagen.Tag <> "" Then
                    On Error Resume Next
                    _rutaImagen = picimagenfamiliagen.Tag
                    _nombreImagen = IO.Path.GetFileName(_rutaImagen)
                    FileCopy(_rutaImagen, Application.StartupPath & DIRECTORIO_IMG & _nombreImagen)
                    On Error GoTo 0
                End If


                ' The update leaves codigo, tarifa, FUNCION and IMPORTE untouched and writes 0
                ' literals for DESCRIPCION2, IVA, CARGO and CARGASIEMPRE, where the insert writes
                ' "False" for CARGASIEMPRE.
                sql = sql & "descripcion = '" & Me.txt_nombrefamilia.Text.Replace("'", "''") & "', "
                sql = sql & "imagen = '" & _nombreImagen.Replace("'", "''") & "', "
                sql = sql & "precio = '" & False & "', "
                sql = sql & "posicion = '" & txt_posicionpantalla.Text.Replace("'", "''") & "', "
                sql = sql & "mostrarcaja = '" & _mostrarCaja & "', "
                sql = sql & "codforma_venta = '" & _codFormaVenta & "', "
                sql = sql & "NUMERICO = '" & IIf(txt_descripcionnumerica.Text.Length = 0, 0, txt_descripcionnumerica.Text.Replace("'", "''")) & "', "
                sql = sql & "TIPOVENTAFAVORITGENERICO = '" & False & "', "
                sql = sql & "DESCRIPCIONCORTA = '" & 0 & "', "
                sql = sql & "DESCRIPCION2 = '" & 0 & "', "
                sql = sql & "IVA = '" & 0 & "', "
                sql = sql & "CARGO = '" & 0 & "', "
                sql = sql & "CARGASIEMPRE = '" & 0 & "', "
                ' The row to change is chosen by the quoted code in lblCodFamilia.Tag, set when
                ' the family was shown or created.
                _connectionHelper.Update_BD_Local(tabla_principal, sql, "", False, "codigo = '" & lblCodFamilia.Tag & "'", False, "", "", "", -1)
                guardarCambios = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Función que obtiene el codigo de las familias del dispositivo
    ''' </summary>
    ''' <returns>Devuelve un Long, con el valor del codigo de la familia</returns>
    Function ObtenerCodigo() As Long
        ' Starts at 1 for the case where no row is read; an empty table gives MAX NULL, read as 0,
        ' so 0 + 1 = 1, and a maximum of 7 gives 8.
        Dim codMayor As Long = 1
        Dim sql As String = "SELECT MAX(codigo) as codMAyor FROM " & tabla_principal

        Dim dr As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(sql)
        If dr.Read = True Then
            codMayor = IIf(IsDBNull(dr("codMayor")), 0, dr("codMayor")) + 1
        End If
        dr.Close()


        Return codMayor
    End Function


    ''' <summary>
    ''' No Handles clause, so this runs only where it is wired up at run time; it swaps the family
    ''' panel for the product list and hides the new, modify, delete and exit buttons.
    ''' </summary>
    Private Sub OnShowProductListClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel_datos_generica.Visible = False
        Panel_lista_producto.Visible = True
        grid_productos.Visible = True

        cargarlistaproductos()
        selectedFamilyIndex = 0
        cmdnuevo.Visible = False
        cmdmodificar.Visible = False
        cmdeliminar.Visible = False 'ELIMINAR
        bt_salir.Visible = False
    End Sub
    Sub cargarlistaproductos()
        grid_productos.Visible = True

        Dim sql As String
        ' Lists every local article with no family filter; the aliases give the column order 0
        ' CODIGO_ARTICULO, 1 ARTICULO, 2 PRECIO_VENTA, 3 codigo_articulo_folio, which the
        ' index-based setup below relies on.
        sql = "SELECT codigo as CODIGO_ARTICULO,descripcion as ARTICULO,precio as PRECIO_VENTA,codarticulo as codigo_articulo_folio FROM articulos_local  "
        Dim dtProductos As DataTable = _connectionHelper.ConsultaBD_DataTable(sql)

        grid_productos.DataSource = dtProductos
        ' The hidden code column takes no width; for an 800-pixel grid the article column gets 400
        ' and price and folio code get 200 each.
        grid_productos.Columns(0).Visible = False
        grid_productos.Columns(2).Width = (grid_productos.Width * 25) / 100
        grid_productos.Columns(1).Width = (grid_productos.Width * 50) / 100
        grid_productos.Columns(3).Width = (grid_productos.Width * 25) / 100
        grid_productos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        grid_productos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        For Each row As DataGridViewRow In grid_productos.Rows
            ' Rows whose codarticulo TieneFamilia reports as linked are painted yellow; this needs
            ' the grid already bound above.
            If TieneFamilia(row.Cells("codigo_articulo_folio").Value) = True Then
                row.DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next
        ' The binding source gets the same table the grid shows.
        _bindingSource.DataSource = dtProductos
    End Sub

End Class
