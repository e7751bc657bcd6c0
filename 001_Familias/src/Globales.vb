' The program's globals: the family type that the chooser's buttons set.
Module Globales
    Public GLOBALTIPO_INSTALACION_FAMILIA As Integer
    Public Const GLOBALTIPO_INSTALACION_MENU As Integer = 1
    Public Const GLOBALTIPO_INSTALACION_FAMILIAGENERICA As Integer = 2
End Module
