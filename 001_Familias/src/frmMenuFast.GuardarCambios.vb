Imports App

Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the active state as text. The Boolean True assigned in both branches becomes its
    ''' string form before it is appended to the field list.
    ''' </summary>
    Dim _estadoActivo As String

    ''' <summary>
    ''' Builds one field list from the form's controls and passes it to Insert_BD_Local or
    ''' Update_BD_Local, chosen by comparing _modoEdicion with two localized strings. It returns
    ''' True only when one of those writes was issued. When comprobarSiExiste reports True, or the
    ''' mode matches neither string, nothing is written and False is returned without a message
    ''' here. It reads and sets the shared fields _codigoFamilia, _mostrarCaja, _familyColorTag,
    ''' _rutaImagen and _nombreImagen.
    ''' </summary>
    Function guardarCambios() As Boolean
        Dim consultaWEbService As String = ""
        Dim cambiosGuardados As Boolean = False

        Dim Val_impuestomenufast As String
        Dim Val_preciomenufast As String

        If _modoEdicion = LocalizedStrings.GetString(407) Then 'insert
            If (comprobarSiExiste() = False) Then
                ' A ticked box stores 0 and an unticked one -1. In Validar_Familia, either value
                ' counts as zero or less, so the position and numeric description checks are
                ' skipped there.
                If Check_mostrarencaja_si_menu.Checked Then
                    _mostrarCaja = 0 ' "" y se deja reflejado en la vista 
                Else
                    _mostrarCaja = -1
                End If

                ' An empty tax or price box falls back to the localized default string. Any other
                ' text is used with its single quotes doubled.
                Val_impuestomenufast = IIf(txt_impuesto.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txt_impuesto.Text, "'", "''"))
                Val_preciomenufast = IIf(txt_pvp.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txt_pvp.Text, "'", "''"))
                _estadoActivo = True
                ' Both image fields are cleared first, so a menu saved without a picked image
                ' stores an empty image name.
                _rutaImagen = ""
                _nombreImagen = ""

                ' picimagenfamiliamenu_Click puts the chosen file's full path in the Tag. The file
                ' is copied into the application's image folder under its own name, and only that
                ' name is stored. With On Error Resume Next, a failed copy is passed over and the
                ' save goes on.
                If Me.picimagenfamiliamenu.Tag <> "" Then
                    On Error Resume Next

                    _rutaImagen = Me.picimagenfamiliamenu.Tag
                    _nombreImagen = System.IO.Path.GetFileName(_rutaImagen)

                    FileCopy(_rutaImagen, Application.StartupPath & LocalizedStrings.GetString(5607) & _nombreImagen)

                    On Error GoTo 0
                End If


                ' The new code is fetched before the field list is built, because the list begins
                ' with it. On a table of codes up to 12, it gives 13.
                _codigoFamilia = ObtenerCodigo()

                ' Quotes in the typed text are doubled so each value stays inside its quotes.
                consultaWEbService = LocalizedStrings.GetString(7582) & _codigoFamilia & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7600) & Replace(txt_nombre_menu.Text, "'", "''") & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7615) & Replace(_nombreImagen, "'", "''") & LocalizedStrings.GetString(7597)
                ' This field is always written as 0, and the field at the literal 1 further down
                ' is always written as 1, whatever the form shows.
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7630) & 0 & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7645) & Replace(txt_posicionpantalla_menu.Text, "'", "''") & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(16187) & Val_preciomenufast & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7673) & _mostrarCaja & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7702) & _familyColorTag & LocalizedStrings.GetString(7597)
                ' An empty numeric description writes 0, not empty text.
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7715) & IIf(txt_descripcionnumerica_menu.Text.Length = 0, 0, Replace(txt_descripcionnumerica_menu.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7742) & _estadoActivo & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7753) & Val_impuestomenufast & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7772) & IIf(txtCoste.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtCoste.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7785) & 1 & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7804) & IIf(txtNumProd1.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtNumProd1.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7835) & IIf(txtNumProd2.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtNumProd2.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7866) & IIf(txtNumProd3.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtNumProd3.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                ' The checkbox is stored inverted: ticked writes False and unticked writes True.
                ' CargarFamilias filters with Not _baseMenuFlag for the same reason.
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7891) & IIf(chbasexmenu.Checked, False, True) & LocalizedStrings.GetString(7597)
                ' Empty result counts for the three levels each fall back to their own localized
                ' default, not the shared default used for the other empty boxes.
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20198) & IIf(txtNivel1.Text.Length < 1, LocalizedStrings.GetString(20050), Replace(txtNivel1.Text, "'", "''")) & LocalizedStrings.GetString(7597)

                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20225) & IIf(txtNivel2.Text.Length < 1, LocalizedStrings.GetString(20100), Replace(txtNivel2.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20252) & IIf(txtNivel3.Text.Length < 1, LocalizedStrings.GetString(20152), Replace(txtNivel3.Text, "'", "''")) & LocalizedStrings.GetString(7597)

                'zona: INSERT en el caso de la nueva. Pero en la modificacion utiliza UPDATE
                If List_zonas.SelectedValue > 0 Then
                    ' The zone is appended only when the selected value is above 0. Otherwise the
                    ' zone field is not written at all.
                    consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20279) & List_zonas.SelectedValue & LocalizedStrings.GetString(7597)
                End If


                ' After the insert, lblCodFamilia.Tag takes the new code. GuardarNiveles and
                ' cmdeliminar_Click build their WHERE clauses from that Tag, so they then act on
                ' the menu just created.
                Me._conexion.Insert_BD_Local(LocalizedStrings.GetString(7912), consultaWEbService, "", False, "")
                cambiosGuardados = True
                Me.lblCodFamilia.Tag = _codigoFamilia
            End If


        ElseIf _modoEdicion = LocalizedStrings.GetString(365) Then
            ' Update branch. Its field list has no code field and starts with the name. Only
            ' _nombreImagen is cleared, so with no image picked an empty image name is written.
            If (comprobarSiExiste() = False) Then


                Val_impuestomenufast = IIf(txt_impuesto.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txt_impuesto.Text, "'", "''"))
                Val_preciomenufast = IIf(txt_pvp.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txt_pvp.Text, "'", "''"))
                _estadoActivo = True
                _nombreImagen = ""


                If Me.picimagenfamiliamenu.Tag <> "" Then
                    On Error Resume Next

                    _rutaImagen = Me.picimagenfamiliamenu.Tag
                    _nombreImagen = System.IO.Path.GetFileName(_rutaImagen)

                    FileCopy(_rutaImagen, Application.StartupPath & LocalizedStrings.GetString(5607) & _nombreImagen)

                    On Error GoTo 0
                End If


                ' The cash-register flag is set here after the image copy, with the same 0 and -1
                ' values as in the insert branch.
                If Check_mostrarencaja_si_menu.Checked Then
                    _mostrarCaja = 0 ' "" y se deja reflejado en la vista 
                Else
                    _mostrarCaja = -1
                End If

                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7600) & Replace(txt_nombre_menu.Text, "'", "''") & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7615) & Replace(_nombreImagen, "'", "''") & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7630) & 0 & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7645) & Replace(txt_posicionpantalla_menu.Text, "'", "''") & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(16187) & Val_preciomenufast & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7673) & _mostrarCaja & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7702) & _familyColorTag & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7715) & IIf(txt_descripcionnumerica_menu.Text.Length = 0, 0, Replace(txt_descripcionnumerica_menu.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7742) & _estadoActivo & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7753) & Val_impuestomenufast & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7772) & IIf(txtCoste.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtCoste.Text, "'", "''")) & LocalizedStrings.GetString(7597)

                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7785) & 1 & LocalizedStrings.GetString(7597)

                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7804) & IIf(txtNumProd1.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtNumProd1.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7835) & IIf(txtNumProd2.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtNumProd2.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7866) & IIf(txtNumProd3.Text.Length < 1, LocalizedStrings.GetString(4364), Replace(txtNumProd3.Text, "'", "''")) & LocalizedStrings.GetString(7597)

                ' Written inverted here too: ticked gives False.
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(7891) & IIf(chbasexmenu.Checked, False, True) & LocalizedStrings.GetString(7597)

                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20198) & IIf(txtNivel1.Text.Length < 1, LocalizedStrings.GetString(20050), Replace(txtNivel1.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20225) & IIf(txtNivel2.Text.Length < 1, LocalizedStrings.GetString(20100), Replace(txtNivel2.Text, "'", "''")) & LocalizedStrings.GetString(7597)
                consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20252) & IIf(txtNivel3.Text.Length < 1, LocalizedStrings.GetString(20152), Replace(txtNivel3.Text, "'", "''")) & LocalizedStrings.GetString(7597)


                'zona
                If List_zonas.SelectedValue > 0 Then
                    consultaWEbService = consultaWEbService & LocalizedStrings.GetString(20279) & List_zonas.SelectedValue & LocalizedStrings.GetString(7597)
                End If
                ' The row changed is chosen by _codigoFamilia, not lblCodFamilia.Tag.
                ' _codigoFamilia must already hold the edited menu's code before this call.
                Me._conexion.Update_BD_Local(LocalizedStrings.GetString(7932), consultaWEbService, "", False, LocalizedStrings.GetString(7947) & Me._codigoFamilia & LocalizedStrings.GetString(7966), False, "", "", "", -1)

                cambiosGuardados = True
            End If
        End If

        Return cambiosGuardados
    End Function

    ''' <summary>
    ''' Returns the next free menu code. It takes the single value read by the localized query and
    ''' adds 1. A NULL value becomes 0, so the result is 1. When no row is read, the starting value
    ''' of 1 is returned.
    ''' </summary>
    Function ObtenerCodigo() As Long
        Dim Codigo As Long = 1

        Dim consulta As String = LocalizedStrings.GetString(7969)
        Dim resultado As DataTableReader = Me._conexion.ConsultaBD_DataTableReader(consulta)
        If (resultado.Read()) Then
            ' For example, a value of 7 gives 8, and a NULL gives 0 + 1 = 1.
            Codigo = IIf(IsDBNull(resultado(LocalizedStrings.GetString(8066))), 0, resultado(LocalizedStrings.GetString(8066))) + 1
        End If
        ' The reader is closed before returning, so each call opens and releases its own reader.
        resultado.Close()
        Return Codigo

    End Function
End Class
