Option Strict On
Option Explicit On

Imports Familias
Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New frmSelTipoFamilia()
        End Sub
    End Class
End Namespace
