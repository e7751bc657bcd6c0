Option Strict On
Option Explicit On

Imports Familias
Namespace Global.App
    Partial Friend Class MyApplication

    End Class
End Namespace
