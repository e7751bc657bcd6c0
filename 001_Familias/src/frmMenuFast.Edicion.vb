' Edits one menu family on the form: it validates the family's fields, adds products to it at one
' of three course levels, saves the per-level limits, picks its colour and image, and deletes it.
' A level button sets _nivelPlato. A later click on a product row inserts that product into
' ArticulosWeb at that level and reloads that level's list. The modify, cancel and exit buttons
' switch _modoEdicion and enable or disable the data fields, and exit also writes the level
' settings to Familias. SQL text is built by string concatenation and passed to the _conexion
' helpers.
Imports System.Data.SqlClient
Imports UtilidadesNet.cls_FuncionesUtiles
Imports System.IO
Imports System.Math
Imports UtilidadesNet.cls_Conexion
Imports UtilidadesNet.cls_TextBox_Extension
Imports UtilidadesNet.cls_DataGridView_Extension
Imports FacturacionElectronicaPV

Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when validation fails and False when the data can be saved, so callers must
    ''' treat True as an error. Each failing check shows a message and moves focus to the field at
    ''' fault.
    ''' </summary>
    Private Function Validar_Familia() As Boolean
        Dim validar = False

        ' The tax check runs only in base-menu mode, when a tax is typed, and when the business is
        ' defined and is a restaurant. A rejected tax returns at once, which skips the name and
        ' position checks below.
        If _baseMenuFlag Then
            If txt_impuesto.Text.Length > 0 Then
                If App.ConnectionChecks.EsNegocioDefinido(_conexion) AndAlso App.ConnectionChecks.EsRestaurante(_conexion) Then
                    Dim conex = New FacturacionElectronicaPV.ConexionNet(_conexion._conexion)
                    If FuncionesComunes.ComprobarImpuesto(conex, CDbl(txt_impuesto.Text), False) = False Then
                        Dim result = MsgBox(My.Resources.ImpuestoIncorrecto + txt_impuesto.Text + My.Resources.ImpuestoIncorrectoFactura, MsgBoxStyle.Information, My.Resources.Avis)
                        txt_impuesto.Focus()
                        Return True
                    End If
                End If
            End If
        End If


        ' The name is always required. The screen position and numeric description are checked
        ' only while _mostrarCaja is positive, and the position is checked first.
        If txt_nombre_menu.Text.Length > 0 Then
            ' When _mostrarCaja is zero or less, the position and numeric description are not
            ' required, and _mostrarCaja is set to 1.
            If _mostrarCaja > 0 Then
                If txt_posicionpantalla_menu.Text.Length > 0 Then
                    If txt_descripcionnumerica_menu.Text.Length > 0 Then
                    Else
                        MsgBox(My.Resources.Camposobl, MsgBoxStyle.Information, My.Resources.Avis)
                        txt_descripcionnumerica_menu.Focus()
                        validar = True
                    End If
                Else
                    MsgBox(My.Resources.Pospantinc, MsgBoxStyle.Information, My.Resources.Avis)
                    validar = True
                    txt_posicionpantalla_menu.Focus()
                End If
            Else
                _mostrarCaja = 1
            End If
        Else
            Dim result = MsgBox(My.Resources.CampoNulo, MsgBoxStyle.Information, My.Resources.Avis)
            validar = True
            txt_nombre_menu.Focus()
        End If

        Return validar
    End Function


    ''' <summary>
    ''' Looks for an ArticulosWeb row whose Descripcion equals the numeric description field, with
    ''' single quotes doubled so a value such as O'Neil stays inside the SQL literal. Returns True
    ''' if any row is read.
    ''' </summary>
    Private Function existeNombreProducto() As Boolean
        Dim existecod = False
        Dim sql = "SELECT Descripcion FROM ArticulosWeb WHERE descripcion='" & txt_descripcionnumerica_menu.Text.Replace("'", "''") & "'"
        Dim dr_datos As DataTableReader = _conexion.ConsultaBD_DataTableReader(sql)
        If dr_datos.Read() = True Then
            existecod = True
        End If
        dr_datos.Close()
        Return existecod
    End Function

    ''' <summary>
    ''' Reports whether the product already sits in the family at the given level, and warns the
    ''' user with a message box when it does. The grid click uses it to avoid inserting the same
    ''' product and level twice.
    ''' </summary>
    Public Function existeProducto(ByVal codFamilia As Long, ByVal codProducto As Long, ByVal nivel As Long) As Boolean
        Dim existe = False
        Dim sql = "SELECT nCodigo FROM ArticulosWeb WHERE nFamilia=" & codFamilia & " AND Codigo=" & codProducto & " AND Nivel=" & nivel
        Dim dr_datos As DataTableReader = _conexion.ConsultaBD_DataTableReader(sql)

        If dr_datos.Read() = True Then
            existe = True
            MsgBox("Ya existe el articulo en la familia. ")
        End If

        dr_datos.Read()

        Return existe
    End Function

    ''' <summary>
    ''' Adds the clicked product to the current family at the level chosen with the course buttons.
    ''' Column 0 holds the product code and column 1 its name, and the header row (index -1) is
    ''' ignored.
    ''' </summary>
    Private Sub grid_productos_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_productos.CellClick
        If e.RowIndex > -1 Then
            Dim row = e.RowIndex
            Dim codigo = grid_productos.Rows(row).Cells(0).Value.ToString
            Dim nombre = grid_productos.Rows(row).Cells(1).Value.ToString
            Dim nivelProducto As Integer
            Dim sql As String = ""

            ' The level comes from the first course, second course and dessert buttons. Any other
            ' value of _nivelPlato adds nothing, and each branch reloads only the list for its own level.
            If Not existeProducto(lblCodFamilia.Tag, codigo, _nivelPlato) Then
                If _nivelPlato = 1 Then
                    nivelProducto = 1

                    ' The field=value pairs are joined with commas, and a trailing comma follows
                    ' the last pair, before they are handed to Insert_BD_Local for the
                    ' ArticulosWeb table.
                    sql = "nFamilia=" & _codigoFamilia & ","
                    sql &= "Codigo=" & codigo & ","
                    sql &= "Nivel=" & nivelProducto & ","
                    sql &= "Descripcion='" & nombre.Replace("'", "''") & "',"
                    _conexion.Insert_BD_Local("ArticulosWeb", sql, "", False, "")
                    cargarproductosprimer(_codigoFamilia)
                ElseIf _nivelPlato = 2 Then
                    nivelProducto = 2

                    sql = "nFamilia=" & _codigoFamilia & ","
                    sql &= "Codigo=" & codigo & ","
                    sql &= "Nivel=" & nivelProducto & ","
                    sql &= "Descripcion='" & nombre.Replace("'", "''") & "',"
                    _conexion.Insert_BD_Local("ArticulosWeb", sql, "", False, "")
                    cargarproductossegundo(_codigoFamilia)
                ElseIf _nivelPlato = 3 Then
                    nivelProducto = 3

                    sql = "nFamilia=" & _codigoFamilia & ","
                    sql &= "Codigo=" & codigo & ","
                    sql &= "Nivel=" & nivelProducto & ","
                    sql &= "Descripcion='" & nombre.Replace("'", "''") & "',"
                    _conexion.Insert_BD_Local("ArticulosWeb", sql, "", False, "")
                    cargarproductospostre(_codigoFamilia)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches to modify mode ("m") and unlocks the data fields.
    ''' </summary>
    Private Sub cmdmodificar_Click(sender As Object, e As EventArgs) Handles cmdmodificar.Click

        _modoEdicion = "m"
        habilitardatos()
        ModoCambios()

    End Sub

    ''' <summary>
    ''' Leaves any edit without saving: the mode goes back to "n" and the fields lock again.
    ''' </summary>
    Private Sub bt_cancelar_Click(sender As Object, e As EventArgs) Handles bt_cancelar.Click

        _modoEdicion = "n"
        deshabilitardatos()
        ModoNavegacion()

    End Sub

    ''' <summary>
    ''' Saves the level settings before returning to navigation, then resets the course buttons'
    ''' highlight and locks the fields.
    ''' </summary>
    Private Sub bt_salir1_Click(sender As Object, e As EventArgs) Handles bt_salir1.Click
        GuardarNiveles()
        ModoNavegacion()
        ColorearBotones()
        deshabilitardatos()

    End Sub

    ''' <summary>
    ''' Writes the three product fields and the three result counts of the family whose code is in
    ''' lblCodFamilia.Tag, and sets DataExport to '1'. Blank or non-numeric product fields are
    ''' stored as NULL, while blank counts fall back to 3, 2 and 4 for levels 1 to 3.
    ''' </summary>
    Public Sub GuardarNiveles()
        Dim sql = "SET DataExport ='1',Nivel1=" & ValorNivel(txtNumProd1.Text, "NULL") & ","
        sql &= "Nivel2=" & ValorNivel(txtNumProd2.Text, "NULL") & ","
        sql &= "Nivel3=" & ValorNivel(txtNumProd3.Text, "NULL") & ","
        sql &= "NNumResultadosNivel1=" & ValorNivel(txtNivel1.Text, "3") & ","
        sql &= "NNumResultadosNivel2=" & ValorNivel(txtNivel2.Text, "2") & ","
        sql &= "NNumResultadosNivel3=" & ValorNivel(txtNivel3.Text, "4") & ","

        _conexion.Update_BD_Local("Familias", sql, "", False, "WHERE Familia =" & lblCodFamilia.Tag & "", False, "", "", "", -1L)


    End Sub

    ''' <summary>
    ''' Returns the text as an invariant-culture integer, or the given default when it does not
    ''' parse. For example, " 12 " gives "12", while "" or "1.5" gives the default, so only integers
    ''' or the default reach the SQL.
    ''' </summary>
    Private Shared Function ValorNivel(texto As String, porDefecto As String) As String
        Dim valor As Long
        If texto IsNot Nothing AndAlso Long.TryParse(texto.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, valor) Then
            Return valor.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return porDefecto
    End Function

    ''' <summary>
    ''' Each course button first clears the highlight on all three, then marks itself and sets
    ''' _nivelPlato (1 first course, 2 second course, 3 dessert) for the next grid click.
    ''' </summary>
    Private Sub bt_anadir_primero_Click(sender As Object, e As EventArgs) Handles bt_anadir_primero.Click
        ColorearBotones()
        _nivelPlato = 1
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub bt_anadir_segundo_Click(sender As Object, e As EventArgs) Handles bt_anadir_segundo.Click
        ColorearBotones()
        _nivelPlato = 2
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub
    Private Sub bt_anadir_postre_Click(sender As Object, e As EventArgs) Handles bt_anadir_postre.Click
        ColorearBotones()
        _nivelPlato = 3
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Public Sub ColorearBotones()
        bt_anadir_primero.BackColor = _colorizer.ObtenercolorFondoBoton
        bt_anadir_segundo.BackColor = _colorizer.ObtenercolorFondoBoton
        bt_anadir_postre.BackColor = _colorizer.ObtenercolorFondoBoton
    End Sub

    ''' <summary>
    ''' The chosen colour is kept as the string form of its ARGB integer; for example, opaque red is
    ''' stored as "-65536". The same colour is also shown on the preview button.
    ''' </summary>
    Private Sub bt_colorfamilia_menu_Click(sender As Object, e As EventArgs) Handles bt_colorfamilia_menu.Click

        Dim colorDialog As New ColorDialog
        If colorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim color As String = colorDialog.Color.ToArgb()
            If color.Length > 0 Then
                sender.Tag = color
                sender.BackColor = colorDialog.Color
                btnNuevaFamilia.BackColor = colorDialog.Color

                _familyColorTag = color
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen image into the picture box and stores its path in the Tag. A copy scaled to
    ''' the preview button's size becomes that button's image, and files over 50 KB are rejected
    ''' with a message.
    ''' </summary>
    Private Sub picimagenfamiliamenu_Click(sender As Object, e As EventArgs) Handles picimagenfamiliamenu.Click

        Dim Path As String
        Dim opFDialog As New OpenFileDialog

        opFDialog.Title = My.Resources.CargaImagen
        opFDialog.InitialDirectory = Application.StartupPath & "\Menu"
        opFDialog.Filter = "JPEG (*.jpeg;*.Jpg)|*.jpeg;*.Jpg|Bitmap (*.Bmp)|*.Bmp|XP Icons(*.ico)|*.ico|GIF (*.Gif)|*.gif |PNG (*.Png)|*.png"
        opFDialog.FilterIndex = 1
        opFDialog.RestoreDirectory = True
        If opFDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Path = opFDialog.FileName
            If Path.Length > 0 Then
                If Path.Length > 0 Then
                    If ValidarTamanoImagen(Path) Then
                        Dim image As Bitmap
                        picimagenfamiliamenu.Tag = Path
                        picimagenfamiliamenu.Load(Path)
                        image = New Bitmap(Path)
                        Dim image2 = New Bitmap(image, btnNuevaFamilia.Width, btnNuevaFamilia.Height)
                        btnNuevaFamilia.Image = image2
                    Else
                        Dim result = MsgBox(My.Resources.TamanoImagen, MsgBoxStyle.Information, My.Resources.Aviso)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts files of 50 KB or less. Because getTamFile returns 0 for a missing file, a path that
    ''' does not exist also passes.
    ''' </summary>
    Private Function ValidarTamanoImagen(path As String) As Boolean
        Dim valido = False
        If getTamFile(path) <= 50 Then
            valido = True
        End If

        Return valido
    End Function

    ''' <summary>
    ''' Gives the size in kilobytes, rounded to two decimals. For example, 51,200 bytes gives 50 and
    ''' is accepted, while 52,000 bytes gives 50.78 and is rejected.
    ''' </summary>
    Public Function getTamFile(path As String) As Double
        Dim objFile As New IO.FileInfo(path)
        If objFile.Exists = True Then
            Return Round(objFile.Length / 1024, 2)
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Records the focused text box in _activeTextBox, highlights it, and selects its text so that
    ''' typing replaces the old value.
    ''' </summary>
    Private Sub txt_varios_menu_GotFocus(sender As Object, e As EventArgs) Handles txt_posicionpantalla_menu.GotFocus, txt_pvp.GotFocus, txt_nombre_menu.GotFocus, txt_descripcionnumerica_menu.GotFocus, txt_impuesto.GotFocus, ct_buscar_n.GotFocus
        _activeTextBox = sender
        sender.BackColor = _colorizer.ObtenerColor_Foco
        sender.SelectAll()
    End Sub



    Private Sub txt_varios_menu_LostFocus(sender As Object, e As EventArgs) Handles txt_posicionpantalla_menu.LostFocus, txt_pvp.LostFocus, txt_nombre_menu.LostFocus, txt_descripcionnumerica_menu.LostFocus, txt_impuesto.LostFocus, ct_buscar_n.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub


    ''' <summary>
    ''' On the "Esencial" licence, deletion is blocked and a licence notice is shown instead.
    ''' </summary>
    Private Sub cmdeliminar_Click(sender As Object, e As EventArgs) Handles cmdeliminar.Click

        Dim sLicActiva As String = _utilidades.ObtenerTipoLic()
        If sLicActiva = "Esencial" Then
            Dim frmlic = New Avisos.frmModCaducado(_dbConnection, _disco, _procesador, _resizer, _idiomaTrad)
            frmlic.ShowDialog()
            Exit Sub
        End If

        Dim resp_borrar_famil As String
        Dim sql As String = ""
        cod_categoria = -1
        sql &= "UPDATE ArticulosWeb set Nivel=" & cod_categoria & ","

        ' The family with code 1 can never be deleted. For other families, once the user confirms,
        ' the Familias row and every ArticulosWeb row of that family are deleted, and the form
        ' returns to its start screen. The success message appears before the deletes run.
        If lblCodFamilia.Tag = 1 Then
            Dim result = MsgBox(My.Resources.Noborrarprima, MsgBoxStyle.OkOnly, Nothing)
        Else
            resp_borrar_famil = MsgBox(My.Resources.EstasSeguroDeBorrarFamilia + _familiaNombre + My.Resources.QuesteTieneProductos, MsgBoxStyle.OkCancel, Nothing)
            If resp_borrar_famil = MsgBoxResult.Ok Then
                Dim result = MsgBox(My.Resources.ElArticulo + _familiaNombre + My.Resources.Eliminadocorrec, MsgBoxStyle.OkOnly, Nothing)
                _conexion.Delete_BD_Local("Familias", "", False, "WHERE Familia ='" & lblCodFamilia.Tag & "'")
                _conexion.Delete_BD_Local("ArticulosWeb", "", False, "WHERE nFamilia ='" & lblCodFamilia.Tag & "'")
                PantallaInicial()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the name into the preview label and the header label as the user types.
    ''' </summary>
    Private Sub txt_nombre_menu_TextChanged(sender As Object, e As EventArgs) Handles txt_nombre_menu.TextChanged
        lblNuevaFamilia.Text = txt_nombre_menu.Text
        Label6.Text = cs_nom_familia & " " & txt_nombre_menu.Text
    End Sub

    Private Sub txt_DescripcionNumerica_menu_TextChanged(sender As Object, e As EventArgs) Handles txt_descripcionnumerica_menu.TextChanged
        btnNuevaFamilia.Text = txt_descripcionnumerica_menu.Text
    End Sub

    ''' <summary>
    ''' Each keystroke in the three product-count fields is passed through _checks.textoNumerico,
    ''' which may replace the character before the text box receives it.
    ''' </summary>
    Private Sub txtNumProd1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumProd1.KeyPress, txtNumProd2.KeyPress, txtNumProd3.KeyPress
        e.KeyChar = _checks.textoNumerico(e.KeyChar, sender, 0)
    End Sub

End Class
