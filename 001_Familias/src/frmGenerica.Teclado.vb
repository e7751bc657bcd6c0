' Runs the form's on-screen keyboard, its license check and a few small UI handlers. Every
' keyboard button's click goes through EscribirTeclado, which edits whichever TextBox is stored in
' _keyboardTarget, using the button's Tag as the key. When the form is first shown, the license is
' checked. If that check fails, an expiry dialog runs modally and the form closes. The other
' handlers keep a button caption in step with the description, filter the product grid as search
' text changes and clear the family image.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class frmGenerica
    Inherits System.Windows.Forms.Form

    '================================================================
    'Declaración de objetos conexión con la base de datos
    '================================================================
    '================================================================
    'Objeto de la clase Utilidades (Ver en el assembly: UtilidadesNet)
    '================================================================
    '================================================================
    'Variable que guardará el textbox que tiene el foco
    '================================================================
    Dim _keyboardTarget As TextBox

    ''' <summary>
    ''' Keeps the button caption equal to the description on every edit, including when the text is
    ''' emptied.
    ''' </summary>
    Private Sub CopyDescriptionToButton(sender As Object, e As EventArgs) Handles txt_descripcionnumerica.TextChanged
        btnNuevaFamilia.Text = txt_descripcionnumerica.Text
    End Sub

    Private Sub OnLoadCheckLicense(sender As Object, e As EventArgs) Handles Me.Shown
        If Not IsLicenseValid() Then
            ' The dialog is modal, so _currentInstance is cleared and the form closed only after
            ' the user dismisses it.
            Dim f As New Avisos.frmModCaducado(_dataConnection, _diskName, _processorName, _formResizer, _idiomaTrad)
            f.ShowDialog()
            _currentInstance = Nothing
            Me.Close()
        End If
    End Sub

    Private Function IsLicenseValid() As Boolean
        Dim tipoLicencia As String = CStr(_licenseUtilities.ObtenerTipoLic())
        Dim valida As Boolean = True
        ' License type 3 skips the date check and is always valid; any other type is converted
        ' back to an integer and passed to ComprobarFechas.
        If Not tipoLicencia = 3 Then valida = _licenseUtilities.ComprobarFechas(CInt(tipoLicencia))
        Return valida
    End Function

    Private Sub OnSearchTextChanged(sender As Object, e As EventArgs) Handles ct_buscar_n.TextChanged
        ' Reapplies the filter on every keystroke, so clearing the search box filters
        ' grid_productos with an empty string.
        Filtrar_DataGridView(ct_buscar_n.Text, App.LocalizedStrings.GetString(5566), grid_productos)
    End Sub

    Private Sub OnKeyboardButtonClick(sender As Object, e As EventArgs) Handles KeyDigit8.Click, Button24.Click, KeyDigit9.Click, Button25.Click, KeyDigit6.Click, Button26.Click, KeyDigit5.Click, Button27.Click, KeyDigit4.Click, Button28.Click, KeyDigit1.Click, KeyDigit2.Click, KeyDigit3.Click, KeyDigit7.Click, Button32.Click, KeyDigit0.Click, Button33.Click, ButtonClearEntry.Click, Button11.Click, Button13.Click, Button10.Click, Button14.Click, Button9.Click, Button15.Click, Button16.Click, Button17.Click, Button5.Click, Button2.Click, Button21.Click, Button22.Click, Button34.Click, Button35.Click, Button36.Click, Button23.Click, Button29.Click, Button30.Click, Button31.Click, Button12.Click, Button8.Click, Button7.Click, Button6.Click, Button18.Click, Button19.Click, Button20.Click
        EscribirTeclado(sender)
    End Sub

    Public Sub EscribirTeclado(ByVal tecla As Object) '_PARA_TECLADO
        Dim AccKey As Integer
        If _keyboardTarget IsNot Nothing Then
            ' When all the text is selected, the next key replaces it. Empty text also matches (0
            ' = 0), and clearing it changes nothing.
            If _keyboardTarget.SelectionLength = _keyboardTarget.Text.Length Then
                _keyboardTarget.Text = ""
            End If
            _keyboardTarget.SelectionStart = _keyboardTarget.Text.Length
            Dim Teclas As Button = tecla
            ' A Tag for which the localized property lookup gives more than 1 is a named key,
            ' matched against two localized strings for backspace (8) or space (32). If neither
            ' matches, AccKey stays 0.
            If (CallByName(Teclas.Tag, App.LocalizedStrings.GetString(10560), CallType.Get) > 1) Then
                If (Teclas.Tag = App.LocalizedStrings.GetString(4508)) Then
                    AccKey = 8
                ElseIf Teclas.Tag = App.LocalizedStrings.GetString(4438) Then
                    AccKey = 32
                End If
            Else
                ' A single-character Tag is converted directly to its character code.
                Dim Tec As Char = Teclas.Tag
                AccKey = Asc(Tec)
            End If
            ' Errors raised while editing the target are ignored until On Error GoTo 0.
            On Error Resume Next
            If _keyboardTarget.ReadOnly = False Then
                ' Backspace removes only the last character and does nothing on empty text; code
                ' 13 (Enter) never appends anything.
                If AccKey = 8 And Len(_keyboardTarget.Text) > 0 Then
                    _keyboardTarget.Text = _keyboardTarget.Text.Substring(0, Len(_keyboardTarget.Text) - 1)
                ElseIf AccKey <> 8 And AccKey <> 13 Then
                    _keyboardTarget.Text = _keyboardTarget.Text & Chr(AccKey)
                End If
            End If
            On Error GoTo 0
        End If
    End Sub

    Private Sub ClearImage(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click
        picimagenfamiliagen.Image = Nothing
        ' The Tag is reset together with the image, so both show that no image is set.
        picimagenfamiliagen.Tag = ""
    End Sub

End Class
