Imports System.IO
Imports System.Windows.Forms
Imports Familias
Imports Xunit

''' <summary>
''' Tests frmSelTipoFamilia against databases rebuilt in the startup folder from schema scripts
''' before each test. CrearBD opens a connection of the OleDbConnection type found in the form's
''' assembly and runs the schema through ConexionNet. Mostrar builds the form on such a file. The
''' layout tests differ only in the file name they pass, so the expected layout follows from which
''' database is open.
''' </summary>
Public Class FrmSelTipoFamiliaTests

    ''' <summary>A SQLite file in the startup folder made from a shipped schema, through the project's own OleDb stand-in.</summary>
    Private Shared Function CrearBD(fichero As String, esquema As String) As Object
        Dim ruta As String = Path.Combine(Application.StartupPath, fichero)
        ' Deleting first makes every run start from a new file. File.Delete does nothing when the
        ' file is absent.
        File.Delete(ruta)
        ' The connection type is looked up by name in the form's assembly, so the form and the
        ' test share the same connection class.
        Dim tipo As Type = GetType(frmSelTipoFamilia).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim conexion As Object = Activator.CreateInstance(tipo, "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ruta)
        Call New UtilidadesNet.ConexionNet(conexion).GrabacionBD(File.ReadAllText(Path.Combine(Application.StartupPath, "schema", esquema)))
        Return conexion
    End Function

    Private Shared Function Mostrar(fichero As String) As frmSelTipoFamilia
        Return New frmSelTipoFamilia(CrearBD(fichero, "principal.sql"), "D1", "P1", "ES")
    End Function

    <Fact>
    Public Sub New_ReadsTerminalFromGestfactAndOpensConfiguredDatabase()
        ' The terminal row holds disco D1 and procesador P1, which the assert below expects joined
        ' as D1P1.
        Call New UtilidadesNet.ConexionNet(CrearBD("gestfact.accdb", "gestfact.sql")).Insert_BD_Local("datosTPV", "disco='D1',procesador='P1',", "", False, "")
        Call New UtilidadesNet.ConexionNet(CrearBD("principal.accdb", "principal.sql")).Insert_BD_Local("traducciones", "caption='Menus',traduccion='Menu list',", "", False, "")
        ' The parameterless constructor opens both files by itself, so they must be seeded before
        ' it runs.
        Using form As New frmSelTipoFamilia()
            Assert.Equal("D1P1", GetType(frmSelTipoFamilia).GetField("identificadorTPV", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
            Assert.Equal("PRINCIPAL", form.obtenerNombreBD())
            Assert.Equal("Menu list", form.cmdMenu.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Tienda1_HidesMenuAndMovesComboButtonsUp()
        Using form As frmSelTipoFamilia = Mostrar("tienda1.accdb")
            ' Positions are taken before Show. The asserts then show that the combo button moved
            ' into the menu button's place and the price button moved into the combo button's
            ' place.
            Dim menu As Drawing.Point = form.cmdMenu.Location, combo As Drawing.Point = form.cmdMenuCombo.Location
            form.Show()
            Assert.False(form.cmdMenu.Visible)
            Assert.Equal(menu, form.cmdMenuCombo.Location)
            Assert.Equal(combo, form.cmdMenuComboPrecio.Location)
        End Using
    End Sub

    <Fact>
    Public Sub Sat_RenamesComboButtons()
        Using form As frmSelTipoFamilia = Mostrar("SAT.accdb")
            Dim combo As Drawing.Point = form.cmdMenuCombo.Location
            form.Show()
            Assert.True(form.cmdMenu.Visible)
            Assert.Equal(combo, form.cmdMenuCombo.Location)
            ' Under SAT the buttons keep their places and only their captions change.
            Assert.Equal("Serie de origen", form.cmdMenuCombo.Text)
            Assert.Equal("Serie de destino", form.cmdMenuComboPrecio.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OtherDatabase_KeepsDesignerLayout()
        Using form As frmSelTipoFamilia = Mostrar("bar.accdb")
            Dim combo As Drawing.Point = form.cmdMenuCombo.Location, precio As Drawing.Point = form.cmdMenuComboPrecio.Location
            form.Show()
            Assert.True(form.cmdMenu.Visible)
            Assert.Equal(combo, form.cmdMenuCombo.Location)
            Assert.Equal(precio, form.cmdMenuComboPrecio.Location)
            Assert.Equal("Productos combo", form.cmdMenuCombo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Salir_ClosesTheChooserSoInstanceBuildsAFreshOne()
        Dim conexion As Object = CrearBD("salir.accdb", "principal.sql")
        Dim form As frmSelTipoFamilia = frmSelTipoFamilia.Instance(conexion, "D1", "P1", "ES")
        form.Show()
        ' Clicking salir must dispose the form, so the next Instance call builds a new one instead
        ' of returning the disposed form.
        form.cmd_salir.PerformClick()
        Assert.True(form.IsDisposed)
        Using otro As frmSelTipoFamilia = frmSelTipoFamilia.Instance(conexion, "D1", "P1", "ES")
            Assert.NotSame(form, otro)
        End Using
    End Sub
End Class
