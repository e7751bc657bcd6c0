' Saves the menu family being edited on this form to the familias_productos_menu table, and adds
' products to that family's courses. guardarCambios reads _editMode, which the modify and cancel
' handlers set, and runs validateInputs. It then copies any chosen image into the imagenes folder
' under the startup path. Finally it either inserts a new row with an id from ObtenerCodigo or
' updates the row for _familyCode. Clicking a product grid row first asks existeProducto whether
' the product is already there; if not, it inserts a row linking the product code to _familyCode
' at the course level held in _courseNumber. Database reads and writes go through
' _connectionHelper.
Imports System.Globalization
Imports System.IO
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Course level (1, 2 or 3) that a grid click writes to Nivel and also uses to pick which
    ''' product list to reload; any other value means the click inserts nothing.
    ''' </summary>
    Private _courseNumber As Integer
    ''' <summary>
    ''' Set to True before saving, so the Mostrar_Numero_producto column receives the text "True".
    ''' </summary>
    Private _mostrarNumeroProducto As String


    ''' <summary>
    ''' Returns True only when a row was written. If _editMode is neither "Nuevo" nor "Modificar",
    ''' or validateInputs rejects the input, nothing is saved and it returns False. Each column is
    ''' sent as name='value', with single quotes in user text doubled so they stay inside the quoted
    ''' value.
    ''' </summary>
    Public Function guardarCambios() As Boolean
        Dim _insert As String = ""
        Dim _result As Boolean = False
        'variables locales para almacenar los valores de los controles
        Dim _Impuesto As String
        Dim _pvp As String
        Dim _cod_Tecla As String = 0
        Dim _tamano_letra As String = 0
        Dim _color_letra As String = 0
        Dim _mostrar_caja As Boolean = False
        Dim _nivel As Integer = 0
        Dim _mostrar_Img_Producto As String = ""
        Dim _Img_producto As String = ""
        Dim _img_producto_nombre As String = ""

        If _editMode = "Nuevo" Then
            If Not validateInputs() Then
                ' Checked maps to 0 and unchecked to -1 for Mostrar_Caja; this overwrites the 1
                ' that validateInputs may have set.
                If Check_mostrarencaja_si_menu.Checked = True Then
                    _boxVisibility = 0
                Else
                    _boxVisibility = -1
                End If
                ' An empty tax box is saved as 0.
                _Impuesto = IIf(txt_impuesto.Text.Length = 0, 0, txt_impuesto.Text)
                _pvp = txt_pvp.Text
                _mostrarNumeroProducto = True
                _rutaImagen = ""
                _nombreImagen = ""
                ' The Tag holds a path only when an image was chosen. Copy errors are ignored, so
                ' the row still saves with the file name even if the copy did not happen.
                If Me.picimagenfamiliamenu.Tag <> "" Then 'si hemos escogido alguna imagen
                    On Error Resume Next
                    _rutaImagen = Me.picimagenfamiliamenu.Tag
                    _nombreImagen = Path.GetFileName(_rutaImagen)
                    FileCopy(_rutaImagen, Application.StartupPath & "\imagenes\" & _nombreImagen)
                    On Error GoTo 0
                End If
                ' The new id is read before the insert and kept in _familyCode and the label Tag,
                ' so later product rows and updates point at this family.
                _familyCode = ObtenerCodigo()
                _insert = "id='" & _familyCode & "',"
                _insert = _insert & "Nombre='" & Replace(txt_nombre_menu.Text, "'", "''") & "',"
                _insert = _insert & "Img_producto='" & Replace(_nombreImagen, "'", "''") & "',"
                _insert = _insert & "Cod_Tecla='" & 0 & "',"
                _insert = _insert & "Nivel='" & Replace(txt_posicionpantalla_menu.Text, "'", "''") & "',"
                _insert = _insert & "pvp='" & Replace(_pvp, "'", "''") & "',"
                _insert = _insert & "Mostrar_Caja='" & _boxVisibility & "',"
                _insert = _insert & "Color_letra='" & _colorButtonTag & "',"
                ' An empty numeric description is saved as 0.
                _insert = _insert & "Denominacion_numerica='" & IIf(txt_descripcionnumerica_menu.Text.Length = 0, 0, Replace(txt_descripcionnumerica_menu.Text, "'", "''")) & "',"
                _insert = _insert & "Mostrar_Numero_producto='" & _mostrarNumeroProducto & "',"
                _insert = _insert & "Impuesto='" & Replace(_Impuesto, "'", "''") & "',"
                ' _nivel is never reassigned in this method, so Tamano_letra is always 0 for a new
                ' family.
                _insert = _insert & "Tamano_letra='" & _nivel & "',"
                _insert = _insert & "Posicion_X='" & 0 & "',"
                _insert = _insert & "Posicion_Y='" & 0 & "',"
                _insert = _insert & "alto='" & 0 & "',"
                _insert = _insert & "ancho='" & 0 & "',"
                _insert = _insert & "mostrar_img_producto='" & 0 & "',"

                _connectionHelper.Insert_BD_Local("familias_productos_menu", _insert, "", False, "")
                _result = True
                lblCodFamilia.Tag = _familyCode
            End If
        ElseIf _editMode = "Modificar" Then
            If Not validateInputs() Then
                If Check_mostrarencaja_si_menu.Checked = True Then
                    _boxVisibility = 0
                Else
                    _boxVisibility = -1
                End If
                _Impuesto = IIf(txt_impuesto.Text.Length = 0, 0, txt_impuesto.Text)
                _pvp = txt_pvp.Text
                _mostrarNumeroProducto = True
                ' Unlike the new-family path, _rutaImagen and _nombreImagen are not cleared first,
                ' so with no new image Img_producto gets whatever name those fields already hold.
                If Me.picimagenfamiliamenu.Tag <> "" Then
                    On Error Resume Next
                    _rutaImagen = Me.picimagenfamiliamenu.Tag
                    _nombreImagen = Path.GetFileName(_rutaImagen)
                    FileCopy(_rutaImagen, Application.StartupPath & "\imagenes\" & _nombreImagen)
                    On Error GoTo 0
                End If
                _insert = _insert & "Nombre='" & Replace(txt_nombre_menu.Text, "'", "''") & "',"
                _insert = _insert & "Img_producto='" & Replace(_nombreImagen, "'", "''") & "',"
                _insert = _insert & "Cod_Tecla='" & 0 & "',"
                _insert = _insert & "Nivel='" & Replace(txt_posicionpantalla_menu.Text, "'", "''") & "',"
                _insert = _insert & "pvp='" & Replace(_pvp, "'", "''") & "',"
                _insert = _insert & "Mostrar_Caja='" & _boxVisibility & "',"
                _insert = _insert & "Color_letra='" & _colorButtonTag & "',"
                _insert = _insert & "Denominacion_numerica='" & IIf(txt_descripcionnumerica_menu.Text.Length = 0, 0, Replace(txt_descripcionnumerica_menu.Text, "'", "''")) & "',"
                _insert = _insert & "Mostrar_Numero_producto='" & _mostrarNumeroProducto & "',"
                _insert = _insert & "Impuesto='" & Replace(_Impuesto, "'", "''") & "',"
                _insert = _insert & "Tamano_letra='" & 0 & "',"
                _insert = _insert & "Posicion_X='" & 0 & "',"
                _insert = _insert & "Posicion_Y='" & 0 & "',"
                _insert = _insert & "alto='" & 0 & "',"
                _insert = _insert & "ancho='" & 0 & "',"
                _insert = _insert & "mostrar_img_producto='" & 0 & "',"

                ' Uses the same column list as the insert, minus id, and applies it only to the
                ' row whose id is _familyCode.
                _connectionHelper.Update_BD_Local("familias_productos_menu", _insert, "", False, " WHERE id='" & _familyCode & "'", False, "", "", "", -1)
                _result = True
            End If
        End If
        Return _result
    End Function
    ''' <summary>
    ''' The next id is one above the current maximum: with ids up to 7 it returns 8. On an empty
    ''' table MAX gives NULL, which is treated as 0, so it returns 1.
    ''' </summary>
    Public Function ObtenerCodigo() As Long
        Dim _id As Long = 1
        Dim _reader As DataTableReader
        Dim _cSql As String = "SELECT MAX(id) as id FROM familias_productos_menu"
        _reader = _connectionHelper.ConsultaBD_DataTableReader(_cSql)
        If _reader.Read() Then
            _id = IIf(IsDBNull(_reader("id")) = True, 0, _reader("id")) + 1
        End If
        _reader.Close()
        Return _id
    End Function
    ''' <summary>
    ''' Returns True when input is rejected, after showing a message and focusing the field, so
    ''' callers save only on False. A non-empty tax is checked against the taxes table only when
    ''' that table exists and in-shop invoicing is installed.
    ''' </summary>
    Private Function validateInputs() As Boolean                'comprobar los datos que tienen que introducirse
        validateInputs = False
        If txt_impuesto.Text.Length > 0 Then
            If App.ConnectionChecks.ExisteTablaImpuestos(_connectionHelper) Then
                If App.ConnectionChecks.InstaladoFacturacionEnTienda(_connectionHelper) Then
                    If FacturacionElectronicaPV.FuncionesComunes.ComprobarImpuesto(New FacturacionElectronicaPV.ConexionNet(_connectionHelper._conexion), txt_impuesto.Text, False) = False Then
                        MsgBox("El TIPO IMPOSITIVO  " + txt_impuesto.Text + " no existe en la tabla impuestos debe de cambiar el IMPUESTO", MsgBoxStyle.Information, "Familias")
                        txt_impuesto.Focus()
                        Return True
                    End If
                End If
            End If
        End If
        If txt_nombre_menu.Text.Length > 0 Then
            ' The checks beyond the name run only when _boxVisibility is above zero on entry.
            ' Otherwise _boxVisibility is set to 1 and a name alone passes.
            If _boxVisibility > 0 Then
                If txt_posicionpantalla_menu.Text.Length > 0 Then
                    If txt_descripcionnumerica_menu.Text.Length > 0 Then
                        If txt_pvp.Text.Length > 0 Then
                            If txt_impuesto.Text.Length > 0 Then
                            Else
                                MsgBox("El impuesto esta vacio", MsgBoxStyle.Information, "Familias")
                                txt_impuesto.Focus()
                                Return True
                            End If
                        Else
                            MsgBox("El pvp esta vacio", MsgBoxStyle.Information, "Familias")
                            txt_pvp.Focus()
                            Return True
                        End If
                    Else
                        MsgBox("La descripcion numerica", MsgBoxStyle.Information, "Familias")
                        txt_descripcionnumerica_menu.Focus()
                        Return True
                    End If
                Else
                    MsgBox("La posicion en pantalla esta vacia.", MsgBoxStyle.Information, "Familias")
                    validateInputs = True
                    txt_posicionpantalla_menu.Focus()
                End If
            Else
                _boxVisibility = 1
            End If
        Else
            MsgBox("El nombre del producto esta vacio.", MsgBoxStyle.Information, "Familias")
            validateInputs = True
            txt_nombre_menu.Focus()
        End If
    End Function
    Private Function descriptionExists()
        Dim _regsexistentes As Boolean = False
        ' Val reads the leading number, so "12abc" becomes 12. Invariant formatting keeps a
        ' decimal point, as in 3.5, whatever the locale.
        Dim _sql As String = "SELECT * FROM familias_productos_menu WHERE familias_productos_menu.Denominacion_numerica=" & Val(txt_descripcionnumerica_menu.Text).ToString(CultureInfo.InvariantCulture)
        Dim _data_reader As DataTableReader
        _data_reader = _connectionHelper.ConsultaBD_DataTableReader(_sql)
        ' Any matching row means this numeric description is already used.
        If _data_reader.Read Then _regsexistentes = True
        _data_reader.Close()
        Return _regsexistentes
    End Function

    ''' <summary>
    ''' True if this family already has the product at this course level; in that case a message is
    ''' also shown.
    ''' </summary>
    Public Function existeProducto(codFamilia As Long, codProducto As Long, nivel As Long) As Boolean
        Dim existe As Boolean = False

        Dim sql As String = "select * from familias_productos_menu where id=" & codFamilia & " and cod_tecla = " & codProducto & " and nivel  =" & nivel
        Dim reader = _connectionHelper.ConsultaBD_DataTableReader(sql)
        If reader.Read Then
            existe = True
            MsgBox("El producto ya existe")
        End If
        reader.Read()

        Return existe
    End Function

    Private Sub OnGridProductsCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_productos.CellClick
        If e.RowIndex > -1 Then ' compruebo que no selecciona una columna falsa
            Dim fila As Integer = e.RowIndex
            ' Column 0 holds the product code and column 1 its name. The code text is converted to
            ' Long when passed to existeProducto.
            Dim Codigo = grid_productos.Rows(fila).Cells.Item(0).Value.ToString
            Dim NombreProducto = grid_productos.Rows(fila).Cells.Item(1).Value.ToString

            ' The duplicate check and the insert below both use _familyCode, the menu on screen.
            If existeProducto(_familyCode, Codigo, _courseNumber) = True Then

            Else

                ' Utilizo el campo Nivel para saber si inserta en la tabla del 1 er 2o o 3er menu 
                If _courseNumber = 1 Then
                    ' A product link row carries only id, Cod_Tecla and Nivel; reloading the
                    ' first-course grid shows it.
                    Dim nivel = 1
                    Dim INSERT As String = "id='" & _familyCode & "',"
                    INSERT = INSERT & "Cod_Tecla='" & Codigo & "',"
                    INSERT = INSERT & "Nivel='" & nivel & "',"
                    _connectionHelper.Insert_BD_Local("familias_productos_menu", INSERT, "", False, "")
                    'cargar datos en la tabla 
                    cargarproductosprimer(_familyCode)

                ElseIf _courseNumber = 2 Then

                    ' Same as level 1, but the row is shown by reloading the second-course grid.
                    Dim nivel = 2
                    Dim INSERT As String = "id='" & _familyCode & "',"
                    INSERT = INSERT & "Cod_Tecla='" & Codigo & "',"
                    INSERT = INSERT & "Nivel='" & nivel & "',"
                    _connectionHelper.Insert_BD_Local("familias_productos_menu", INSERT, "", False, "")
                    'cargar datos en la tabla 
                    cargarproductossegundo(_familyCode)

                ElseIf _courseNumber = 3 Then

                    ' Same as level 1, but the row is shown by reloading the dessert grid.
                    Dim nivel = 3
                    Dim INSERT As String = "id='" & _familyCode & "',"
                    INSERT = INSERT & "Cod_Tecla='" & Codigo & "',"
                    INSERT = INSERT & "Nivel='" & nivel & "',"
                    _connectionHelper.Insert_BD_Local("familias_productos_menu", INSERT, "", False, "")
                    'cargar datos en la tabla 
                    cargarproductospostre(_familyCode)
                End If

            End If

        End If
    End Sub
    'evento para modificar los datos de un registro existente

    Private Sub OnModifyFamilyClick(sender As System.Object, e As System.EventArgs) Handles cmdmodificar.Click
        ' guardarCambios reads this mode to choose the update path for _familyCode.
        _editMode = "Modificar"
        habilitardatos()
        Me.ModoCambios()
    End Sub
    'evento para cancelar los cambios hechos en los controles
    Private Sub OnCancelClick(sender As System.Object, e As System.EventArgs) Handles bt_cancelar.Click
        ' With the mode set to Normal, guardarCambios saves nothing until the new or modify mode
        ' is set again.
        _editMode = "Normal"
        deshabilitardatos()
        ModoNavegacion()
        PantallaInicial()
    End Sub


End Class
