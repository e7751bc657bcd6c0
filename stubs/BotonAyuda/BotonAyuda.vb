' Stand-in for the BotonAyuda control library, which can't be had here: a help button that opens WebAyuda when it has one.
Imports System.Windows.Forms

Namespace Global.BotonAyuda

    Public Class BotonAyuda
        Inherits Button

        Public Property WebAyuda As String

        Public Sub New()
            Text = "?"
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If Not String.IsNullOrEmpty(WebAyuda) Then Process.Start(WebAyuda)
        End Sub
    End Class
End Namespace
