' Stand-in for UtilidadesNet.ComprobacionesNet, the outside keystroke filters, which can't be had here.
' Each filter gives back the key when its name allows it, ChrW(0) to drop it; control keys such as Backspace pass.
Imports System.Windows.Forms

Namespace Global.UtilidadesNet

    Public Class ComprobacionesNet
        Public Function textoSoloNumeros(tecla As Char) As Char
            If Char.IsDigit(tecla) OrElse Char.IsControl(tecla) Then Return tecla
            Return ChrW(0)
        End Function

        ''' <summary>Digits, one decimal separator and at most "decimales" digits after it.</summary>
        Public Function textoNumerico(tecla As Char, caja As TextBox, decimales As Integer) As Char
            If Char.IsControl(tecla) Then Return tecla
            Dim texto As String = caja.Text.Remove(caja.SelectionStart, caja.SelectionLength)
            Dim separador As Integer = texto.IndexOfAny({"."c, ","c})
            If tecla = "."c OrElse tecla = ","c Then
                If separador >= 0 OrElse decimales = 0 Then Return ChrW(0)
                Return tecla
            End If
            If Not Char.IsDigit(tecla) Then Return ChrW(0)
            If separador >= 0 AndAlso caja.SelectionStart > separador AndAlso texto.Length - separador - 1 >= decimales Then Return ChrW(0)
            Return tecla
        End Function

        Public Function textoNumericoDosDecimales(tecla As Char, caja As TextBox) As Char
            Return textoNumerico(tecla, caja, 2)
        End Function
    End Class
End Namespace
