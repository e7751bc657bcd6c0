' Gives the family menu form its touch behaviour: focus colours on the product-number and level
' boxes, numeric key filtering on the price fields, panel switching, a validity check when the
' form is first shown, and an on-screen keyboard. Every keyboard button goes through
' EscribirTeclado, which edits whichever text box _activeTextBox holds at that moment. Focus
' handlers select all text, and the keyboard then treats a fully selected box as one to overwrite.
Imports System.Data.OleDb
Imports UtilidadesNet
Imports LineaHorizontal
Imports PanelTactil2017
Imports Avisos
Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    ''' <summary>
    ''' Target of the on-screen keyboard; while it is Nothing, key presses change nothing.
    ''' </summary>
    Dim _activeTextBox As TextBox

#End Region
#Region "Propiedades de la cajita"
    ''' <summary>
    ''' Selecting all on focus means the first on-screen key press replaces the whole value, since
    ''' EscribirTeclado clears a fully selected box.
    ''' </summary>
    Private Sub ApplyFocusColor(sender As Object, e As EventArgs) Handles txtNumProd1.GotFocus, txtNumProd3.GotFocus, txtNumProd2.GotFocus
        sender.BackColor = _colorizer.ObtenerColor_Foco
        sender.SelectAll()

    End Sub
    Private Sub RestoreColorOnLeave(sender As Object, e As EventArgs) Handles txtNumProd1.LostFocus, txtNumProd3.LostFocus, txtNumProd2.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox


    End Sub
    Private Sub HighlightOnFocus(sender As Object, e As EventArgs) Handles txtNivel1.GotFocus, txtNivel3.GotFocus, txtNivel2.GotFocus
        sender.BackColor = _colorizer.ObtenerColor_Foco
        sender.SelectAll()

    End Sub
    Private Sub TextBoxLeaveColor(sender As Object, e As EventArgs) Handles txtNivel1.LostFocus, txtNivel3.LostFocus, txtNivel2.LostFocus
        sender.BackColor = _colorizer.ObtenercolorTextBox

    End Sub
#End Region
#Region "Aspecto Fast"

    ''' <summary>
    ''' Ties the price frame's visibility to the checkbox, so unchecking hides the price fields.
    ''' </summary>
    Private Sub TogglePriceVisibility(sender As Object, e As EventArgs) Handles chbasexmenu.CheckedChanged
        frPrecio.Visible = chbasexmenu.Checked

    End Sub
    Private Sub FilterNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_impuesto.KeyPress, txt_pvp.KeyPress, txtCoste.KeyPress
        ' The typed character is replaced by whatever textoNumericoDosDecimales returns for it and
        ' the current box.
        e.KeyChar = _checks.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub
#End Region


    ''' <summary>
    ''' Info and menu-data panels are swapped, so only one shows after either button.
    ''' </summary>
    Private Sub ShowInfoPanel(sender As Object, e As EventArgs) Handles Button2.Click
        frInfo.Visible = True
        Panel_datos_menu.Visible = False
    End Sub

    Private Sub ShowMenuPanel(sender As Object, e As EventArgs) Handles Button3.Click
        frInfo.Visible = False
        Panel_datos_menu.Visible = True
    End Sub
#Region "mod_caducado"
    ''' <summary>
    ''' The dialog is modal, so it must close before the cached _instance is cleared and this form
    ''' closes.
    ''' </summary>
    Private Sub ShowExpiredNotice(sender As Object, e As EventArgs) Handles MyBase.Shown
        If ((IsLicenseValid())) = False Then
            Dim frmCaducadoOpciones As New frmModCaducado(_dbConnection, _disco, _procesador, _resizer, _idiomaTrad)
            frmCaducadoOpciones.ShowDialog()
            _instance = Nothing
            Me.Close()
        End If
    End Sub
    Private Function IsLicenseValid() As Boolean
        Dim resultado As Boolean

        Dim va As String = _utilidades.ObtenerTipoLic() 'osea si tiene x modificiaciones, o si se trata de el modo personalizado
        'si vale 3 no hay modificaciones
        resultado = True
        ' A string is compared with a number here, so VB converts one side before comparing; any
        ' other value defers to ComprobarFechas.
        If (va <> 3) Then
            resultado = _utilidades.ComprobarFechas(va)
        End If
        IsLicenseValid = resultado
    End Function

#End Region

    Private Sub HandleNoAction(sender As Object, e As EventArgs) Handles lblCoste1.Click

    End Sub

    Private Sub FilterProductGrid(sender As Object, e As EventArgs) Handles ct_buscar_n.TextChanged
        ' Runs on every keystroke in the search box, refiltering grid_productos with an empty
        ' second filter.
        Filtrar_DataGridView(ct_buscar_n.Text, "", grid_productos)
    End Sub

    Private Sub HandleKeyboardButton(sender As Object, e As EventArgs) Handles bt_8.Click, Button24.Click, bt_9.Click, Button25.Click, bt_6.Click, Button26.Click, bt_5.Click, Button27.Click, bt_4.Click, Button28.Click, bt_1.Click, bt_2.Click, bt_3.Click, bt_7.Click, Button32.Click, bt_0.Click, Button33.Click, bt_ce.Click, Button11.Click, Button13.Click, Button10.Click, Button14.Click, Button9.Click, Button15.Click, Button16.Click, Button17.Click, Button5.Click, Button4.Click, Button21.Click, Button22.Click, Button34.Click, Button35.Click, Button36.Click, Button23.Click, Button29.Click, Button30.Click, Button31.Click, Button12.Click, Button8.Click, Button7.Click, Button6.Click, Button18.Click, Button19.Click, Button20.Click
        EscribirTeclado(sender)
    End Sub

    Public Sub EscribirTeclado(tecla)
        Dim obj As Object
        Dim tecl As Integer

        If (Me._activeTextBox Is Nothing = False) Then
            ' An empty box also matches, since both lengths are zero, which is harmless; typing
            ' always appends at the end because the caret is moved there next.
            If (_activeTextBox.SelectionLength = _activeTextBox.Text.Length) Then
                _activeTextBox.Text = ""
            End If
            _activeTextBox.SelectionStart = _activeTextBox.Text.Length

            Dim b As Button = tecla
            ' A one-character tag is the character typed; the named keys BORRAR and BARRA_ESPA are backspace and space.
            If (b.Tag.Length > 1) Then
                If (b.Tag = "BORRAR") Then
                    tecl = 8
                Else
                    If (b.Tag = "BARRA_ESPA") Then tecl = 32
                End If
            Else
                obj = b.Tag

                Select Case _activeTextBox.Name
                    Case "ct_buscar", "ct_buscar_n" 'cajas de buscar clientesreservas
                        ' In the search boxes the key is passed through textoNumerico with the
                        ' form's decimal setting before it becomes a character code.
                        obj = _checks.textoNumerico(b.Tag, _activeTextBox, _decimales)
                    Case "cel1", "cel2"
                        obj = _checks.textoSoloNumeros(b.Tag)
                    Case Else
                End Select

                tecl = Asc(obj)

            End If


            ' Errors while editing the text are ignored, and read-only boxes are left unchanged.
            On Error Resume Next
            If _activeTextBox.ReadOnly = False Then
                ' Backspace on an empty box falls to the else branch and adds nothing, because
                ' code 8 is excluded there; code 13 (Enter) is also never appended.
                If (tecl = 8 And Len(_activeTextBox.Text) > 0) Then
                    _activeTextBox.Text = _activeTextBox.Text.Substring(0, Len(_activeTextBox.Text) - 1)
                Else
                    If (tecl <> 8 And tecl <> 13) Then _activeTextBox.Text = _activeTextBox.Text + Chr(tecl)
                End If
            End If
            On Error GoTo 0
        End If
    End Sub

    Private Sub ClearMenuImage(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click
        ' Clears both the shown picture and the value kept in its Tag.
        picimagenfamiliamenu.Image = Nothing
        picimagenfamiliamenu.Tag = ""
    End Sub
End Class
