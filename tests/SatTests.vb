''' <summary>
''' Reorganización de afectabilidad y de niveles del catálogo de cuentas, y códigos agrupadores
''' del SAT, sobre la empresa de prueba TSAT1.
''' </summary>
Public Class SatTests

    'Catálogo de TSAT1: 5101 (mayor, guardada afectable), 5101.01, 5101.01.001 (nivel 2 guardado,
    'no afectable), 6101 (mayor sin subcuentas, no afectable).
    Private Shared Sub CatalogoPrueba()
        Limpiar()
        Sql("Delete From CuentasCtb Where id_empresa = 'TSAT1'")
        Sql("Delete From Empresas Where Id_Empresa = 'TSAT1'")
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TSAT1', 'PRUEBAS SAT', 'TSA010101AB1')")
        For Each C In {({"1", "5101", "1", "SI", "101"}), ({"2", "5101.01", "2", "SI", "101.01"}), ({"3", "5101.01.001", "2", "NO", ""}), ({"4", "6101", "1", "NO", "201"})}
            Sql("Insert Into CuentasCtb (id_empresa, id_cuenta, id_cuentactb, id_mayor, nombre, nivel, afectable, CodigoSAT) " &
                "Values ('TSAT1', @p0, @p1, @p2, @p3, @p4, @p5, @p6)", C(0), C(1), Left(C(1), 4), "CUENTA " & C(1), C(2), C(3), C(4))
        Next
    End Sub

    'Los botones de estas formas son privados en su diseñador: se pulsan por su nombre.
    Private Shared Sub Clic(F As Form, Boton As String)
        DirectCast(F.GetType().GetProperty(Boton, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F), Button).PerformClick()
    End Sub

    Private Shared Function Filas(Grid As DataGridView, ParamArray Columnas() As String) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", Columnas.Select(Function(c) Trim(r.Cells(c).Value & "")))).ToArray()
    End Function

    Private Shared Function Campo(Columna As String, Cuenta As String) As String
        Return Trim(Sql("Select " & Columna & " From CuentasCtb Where id_empresa = 'TSAT1' And id_cuentactb = @p0", Cuenta) & "")
    End Function

    <Fact>
    Public Sub ReorgAfect_ListaLaAfectabilidadGuardadaYLaDeducidaConSusFiltros()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorgAfect)(Inicio("TSAT1").MnuCtbReorgAfect)
        Clic(F, "cmdRefrescar")
        Assert.Equal({"5101|SI|NO|DIFIERE", "5101.01|SI|NO|DIFIERE", "5101.01.001|NO|SI|DIFIERE", "6101|NO|SI|DIFIERE"},
                     Filas(F.Grid, "ColCuentaCtb", "ColAfectable", "ColActual", "ColResultado"))
        Assert.Equal("  CUENTA 5101.01.001", F.Grid.Rows(2).Cells("ColNombreCuentaCtb").Value)
        Sql("Update CuentasCtb Set afectable = 'NO' Where id_empresa = 'TSAT1' And id_cuentactb = '5101.01'")
        F.TxtMayor.Text = "5101"
        F.ChkDifiere.Checked = True
        Clic(F, "cmdRefrescar")
        Assert.Equal({"5101", "5101.01.001"}, Filas(F.Grid, "ColCuentaCtb"))
        Assert.Contains("De 3 Cuentas, 2 difieren", F.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgAfect_ReescribeSoloLasQueDifierenEnElGrid()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorgAfect)(Inicio("TSAT1").MnuCtbReorgAfect)
        F.TxtMayor.Text = "5101"
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnReorganizarCuentas")
        Assert.Contains("Se actualizaron : 3 Cuentas", Mensajes(1))
        Assert.Equal({"NO", "NO", "SI", "NO"}, {"5101", "5101.01", "5101.01.001", "6101"}.Select(Function(c) Campo("afectable", c)))
        Assert.Equal({"OK", "OK", "OK"}, Filas(F.Grid, "ColResultado"))
        Assert.Equal("NO", F.Grid.Rows(0).Cells("ColAfectable").Value)
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgAfect_ExportaElGridYSale()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorgAfect)(Inicio("TSAT1").MnuCtbReorgAfect)
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Using Libro As New ClosedXML.Excel.XLWorkbook(Archivo)
            Assert.Equal("5101.01.001", Libro.Worksheet(1).Cell(4, 2).GetString())
        End Using
        Clic(F, "CmdSalir")
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub ReorgNiveles_ListaElNivelGuardadoYElDelCodigoConSusFiltros()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorganizarNiveles)(Inicio("TSAT1").MnuCtbReorganizarNiveles)
        Clic(F, "cmdRefrescar")
        Assert.Equal({"5101|1|1|OK", "5101.01|2|2|OK", "5101.01.001|2|3|DIFIERE", "6101|1|1|OK"},
                     Filas(F.Grid, "ColCuentaCtb", "ColNivel", "ColNivelNew", "ColResultado"))
        F.TxtMayor.Text = "6101"
        Clic(F, "cmdRefrescar")
        Assert.Equal({"6101"}, Filas(F.Grid, "ColCuentaCtb"))
        F.TxtMayor.Text = ""
        F.ChkDifiere.Checked = True
        Clic(F, "cmdRefrescar")
        Assert.Equal({"5101.01.001"}, Filas(F.Grid, "ColCuentaCtb"))
        Assert.Contains("De 4 Cuentas, 1 difieren", F.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgNiveles_ReescribeLasQueDifierenYLasDemasQuedan()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorganizarNiveles)(Inicio("TSAT1").MnuCtbReorganizarNiveles)
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnReorganizarCuentas")
        Assert.Contains("Se actualizaron : 1 Cuentas", Mensajes(1))
        Assert.Equal({"1", "2", "3", "1"}, {"5101", "5101.01", "5101.01.001", "6101"}.Select(Function(c) Campo("nivel", c)))
        Assert.Equal({"5101.01.001|3|3|OK"}, Filas(F.Grid, "ColCuentaCtb", "ColNivel", "ColNivelNew", "ColResultado").Skip(2).Take(1))
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgNiveles_ExportaElGridYSale()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorganizarNiveles)(Inicio("TSAT1").MnuCtbReorganizarNiveles)
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Using Libro As New ClosedXML.Excel.XLWorkbook(Archivo)
            Assert.Equal("DIFIERE", Libro.Worksheet(1).Cell(4, 6).GetString())
        End Using
        Clic(F, "CmdSalir")
        Assert.True(F.IsDisposed)
    End Sub
End Class
