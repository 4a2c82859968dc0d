Imports System.Reflection

''' <summary>
''' frmAbcAfeContableAlmacen abierta desde el menú de MdiPrincipal, con la empresa TAFE1 y la
''' división TAD (departamento TAP, familias TAF1 y TAF2, artículos TAA1..TAA3) propias.
''' </summary>
Public Class AfeContableTests
    Implements IDisposable

    Private Const Emp As String = "TAFE1"
    Private F As frmAbcAfeContableAlmacen

    ''' <summary>
    ''' Clears the rows of company TAFE1 and division TAD and then seeds them again, so each test
    ''' sees the same data. Deletes start with the affectation rows and end with the company, and
    ''' inserts start with the company.
    ''' </summary>
    Public Sub New()
        Limpiar()
        Sql("Delete From AfContable_Almacen Where Division = 'TAD'")
        Sql("Delete From Cli_TipoDoctos Where Id_Empresa = @p0", Emp)
        Sql("Delete From CuentasCtb Where Id_Empresa = @p0", Emp)
        Sql("Delete From alm.Articulos Where Division = 'TAD'")
        Sql("Delete From alm.Familias Where Division = 'TAD'")
        Sql("Delete From alm.Departamentos Where Division = 'TAD'")
        Sql("Delete From alm.Divisiones Where Division = 'TAD'")
        Sql("Delete From Empresas Where Id_Empresa = @p0", Emp)
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values (@p0, 'PRUEBAS AFECTACION ALMACEN', 'TAF010101AB3')", Emp)
        Sql("Insert Into alm.Divisiones (Division, Nombre) Values ('TAD', 'DIVISION PRUEBA')")
        Sql("Insert Into alm.Departamentos (Division, Depto, Nombre) Values ('TAD', 'TAP', 'DEPTO PRUEBA')")
        Sql("Insert Into alm.Familias (Division, Depto, Familia, Nombre) Values ('TAD', 'TAP', 'TAF1', 'FAMILIA UNO'), ('TAD', 'TAP', 'TAF2', 'FAMILIA DOS')")
        Sql("Insert Into alm.Articulos (Division, Depto, Familia, Articulo, Nombre) Values ('TAD', 'TAP', 'TAF1', 'TAA1', 'ARTICULO UNO'), " &
            "('TAD', 'TAP', 'TAF1', 'TAA2', 'ARTICULO DOS'), ('TAD', 'TAP', 'TAF2', 'TAA3', 'ARTICULO TRES')")
        'TAF1 va por artículo y TAA1 tiene la suya; la empresa TAFE2 tiene otras para TAA1 y TAF2.
        Sql("Insert Into AfContable_Almacen (Id_Empresa, Division, Depto, Familia, Articulo, ctactb_Almacen, PorArticulo, Fum, Id_Usuario) Values " &
            "(@p0, 'TAD', 'TAP', 'TAF1', '', '1101.01', 1, '2026-01-02', 'ADMIN'), (@p0, 'TAD', 'TAP', 'TAF1', 'TAA1', '1101.02', 0, '2026-01-02', 'ADMIN'), " &
            "('TAFE2', 'TAD', 'TAP', 'TAF1', 'TAA1', '9999', 0, '2026-01-02', 'ADMIN'), ('TAFE2', 'TAD', 'TAP', 'TAF2', '', '9999', 1, '2026-01-02', 'ADMIN')", Emp)
        ' 1101 is not postable, 1101.01 is postable and active, and 1101.02 is postable but
        ' dropped (Baja 'SI'). ValidaCuentaDiceSiLaCuentaExisteEsAfectableOEstaDeBaja relies on
        ' each of the three.
        Sql("Insert Into CuentasCtb (Id_Empresa, Id_CuentaCtb, Id_Cuenta, Nombre, Afectable, Baja) Values (@p0, '1101', 1, 'CAJA', 'NO', 'NO'), " &
            "(@p0, '1101.01', 2, 'CAJA GENERAL', 'SI', 'NO'), (@p0, '1101.02', 3, 'CAJA VIEJA', 'SI', 'SI')", Emp)
        ' A family without an affectation opens with these prefixes, 4101 for sales and 4102 for
        ' product returns, as ModificarInsertaSiNoHayAfectacionYActualizaSiLaHay expects.
        Sql("Insert Into Cli_TipoDoctos (Id_Empresa, Tipo, Subtipo, ctactb_AfContableAlm) Values (@p0, 'FACTURA', '', '4101'), (@p0, 'DEVOLUCION', 'PRODUCTO', '4102')", Emp)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the form only if it is still open; CancelarNoGuardaYSalirCierra has already
        ' disposed it through CmdSalir.
        If F IsNot Nothing AndAlso Not F.IsDisposed Then F.Close()
        Limpiar()
    End Sub

    ''' <summary>Abre la forma desde el menú y busca en la división TAD, por familia o por artículo.</summary>
    Private Sub Abrir(Optional PorArticulo As Boolean = False, Optional Refrescar As Boolean = True)
        Dim Mdi = Inicio(Emp)
        F = AbrirDesdeMenu(Of frmAbcAfeContableAlmacen)(Mdi.MnuAfeContableAlmacen)
        Inicio(Emp) 'AbrirDesdeMenu vuelve a elegir EMP01.
        F.CboDivisionConsulta.SelectedValue = "TAD"
        F.CboDeptoConsulta.SelectedValue = "TAP"
        F.chkPorArticulo.Checked = PorArticulo
        ' With Refrescar False the grid stays unfilled, which
        ' SinRenglonOConClaveQueNoExisteAvisaYNoCambiaNada uses to act with no row selected.
        If Refrescar Then Pulsar("CmdRefrescar")
    End Sub

    ''' <summary>Elige el renglón del grid de esa familia o artículo y pulsa el botón.</summary>
    Private Sub Elegir(Clave As String, Boton As String)
        Dim Col = If(F.chkPorArticulo.Checked, "ColArticulo", "ColFamilia")
        ' First throws if no row has that key, so a misspelled key fails the test at once, and an
        ' empty key picks the blank row at the end. Setting CurrentCell on the description column
        ' makes that row the one the form acts on.
        F.Grid.CurrentCell = F.Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(Col).Value) = Clave).Cells("ColDescripcion")
        Pulsar(Boton)
    End Sub

    ''' <summary>Pulsa un botón de la forma (los de acción son Private en el diseñador).</summary>
    Private Sub Pulsar(Boton As String)
        ' Find also searches nested containers, and Single fails unless exactly one control has
        ' that name. PerformClick then raises Click as a user click would.
        CType(F.Controls.Find(Boton, True).Single(), Button).PerformClick()
    End Sub

    Private Function Cuenta(Familia As String, Optional Articulo As String = "", Optional Columna As String = "ctactb_Almacen") As Object
        ' The column is joined into the text because a column name cannot be a parameter. The
        ' default empty Articulo picks the family-level row, seeded with Articulo ''. The result
        ' is Nothing when no row matches, which EliminarPideConfirmacion checks.
        Return Sql("Select " & Columna & " From AfContable_Almacen Where Id_Empresa = @p0 And Division = 'TAD' And Familia = @p1 And Articulo = @p2", Emp, Familia, Articulo)
    End Function

    Private Function Columna(Nombre As String) As List(Of String)
        ' Reads every grid row, including the blank one at the end, which is why each expected
        ' list ends with an empty string.
        Return F.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Nombre).Value)).ToList()
    End Function

    <Fact>
    Public Sub ListaPorFamiliaYPorArticuloConSusFiltros()
        Abrir()
        ' TAF2 shows no account because TAFE1 has no row for it; TAFE2's 9999 must not appear.
        Assert.Equal({"TAF1", "TAF2", ""}, Columna("ColFamilia"))
        Assert.Equal({"1101.01", "", ""}, Columna("ColCtaAlmacen"))
        ' Row 1 is TAF2, which has no affectation, so its date shows this fixed value.
        Assert.Equal("01/01/1990 00:00:00", F.Grid.Rows(1).Cells("ColFum").Value)
        Assert.Contains("( 2 )", F.Text)
        F.CboFamiliaConsulta.SelectedValue = "TAF2"
        Pulsar("CmdRefrescar")
        Assert.Equal({"TAF2", ""}, Columna("ColFamilia"))
        'Por artículo: solo los de familias que TAFE1 lleva por artículo, con las cuentas de TAFE1.
        F.CboFamiliaConsulta.SelectedValue = "0"
        F.chkPorArticulo.Checked = True
        Pulsar("CmdRefrescar")
        Assert.Equal({"TAA1", "TAA2", ""}, Columna("ColArticulo"))
        Assert.Equal({"1101.02", "", ""}, Columna("ColCtaAlmacen"))
        ' Of the three articles, only TAA2 matches A2.
        F.txtCodigoSDK.Text = "A2"
        Pulsar("CmdRefrescar")
        Assert.Equal({"TAA2", ""}, Columna("ColArticulo"))
    End Sub

    <Fact>
    Public Sub ModificarInsertaSiNoHayAfectacionYActualizaSiLaHay()
        Abrir()
        Elegir("TAF2", "CmdModificar")
        Assert.Same(F.TabCaptura, F.SSTab.SelectedTab)
        Assert.Equal("TAF2", F.txtFam.Text)
        Assert.Equal("4101", F.Txt_Ventas_Ini.Text)
        Assert.Equal("4102", F.txt_Devo_Ini.Text)
        F.Txt_Almacen_Ini.Text = "1101"
        F.txtCtaFin.Text = ".01"
        ' These expectations show btn_ joining each prefix with the suffix in txtCtaFin: 1101 with
        ' .01 gives 1101.01 for the warehouse, and 4101 with .01 gives 4101.01 for sales.
        F.btn_.PerformClick()
        Assert.Equal("1101.01", F.Txt_Almacen.Text)
        ' The answer is given before the click that shows the dialog; the message it answers is
        ' then read back from Mensajes.
        Responder(DialogResult.OK)
        Pulsar("CmdAceptar")
        Assert.Equal("El Registro Se Inserto Correctamente", Mensajes.Single())
        Assert.Equal("1101.01", Cuenta("TAF2"))
        Assert.Equal("4101.01", Cuenta("TAF2", , "ctactb_Ventas"))
        Assert.Equal(0, CInt(Cuenta("TAF2", , "PorArticulo")))
        ' The refreshed grid now shows the new TAF2 account next to TAF1's.
        Assert.Equal({"1101.01", "1101.01", ""}, Columna("ColCtaAlmacen"))
        'TAF1 ya tiene afectación y va por artículo: se actualiza y lo sigue siendo.
        Elegir("TAF1", "CmdModificar")
        Assert.True(F.chkPorArtiE.Checked And F.chkPorArtiE.Enabled)
        F.Txt_Almacen.Text = "1101.02"
        Responder(DialogResult.Yes)
        Pulsar("CmdAceptar")
        Assert.Equal("1101.02", Cuenta("TAF1"))
        Assert.Equal(1, CInt(Cuenta("TAF1", , "PorArticulo")))
        ' A count of one family-level row shows the existing row was updated and no second one was
        ' inserted.
        Assert.Equal(1, CInt(Sql("Select count(*) From AfContable_Almacen Where Id_Empresa = @p0 And Familia = 'TAF1' And Articulo = ''", Emp)))
    End Sub

    <Fact>
    Public Sub ModificarUnArticuloSinAfectacionLaInsertaConSuClave()
        Abrir(True)
        'Lo tecleado en TAA1 y cancelado no pasa al alta de TAA2.
        Elegir("TAA1", "CmdModificar")
        F.txt_AlmRemision_Ini.Text = "1101"
        F.txt_AlmRemision_Fin.Text = ".02"
        Responder(DialogResult.OK)
        ' OK answers the Accion Cancelada message that cancelling shows, as
        ' CancelarNoGuardaYSalirCierra asserts.
        Pulsar("CmdCancela")
        Elegir("TAA2", "CmdModificar")
        Assert.Equal("TAA2", F.txt_Articulo.Text)
        Assert.Equal("TAF1", F.txtFam.Text)
        ' The by-article box stays disabled while an article is edited.
        Assert.False(F.chkPorArtiE.Enabled)
        F.btn_.PerformClick()
        F.Txt_Almacen.Text = "1101.01"
        Responder(DialogResult.OK)
        Pulsar("CmdAceptar")
        Assert.Equal("1101.01", Cuenta("TAF1", "TAA2"))
        Assert.Equal("", Cuenta("TAF1", "TAA2", "ctactb_AlmRemision"))
        Assert.Equal("TAP", Cuenta("TAF1", "TAA2", "Depto"))
    End Sub

    <Fact>
    Public Sub ConsultarMuestraLaAfectacionSinCambiarla()
        Abrir()
        Elegir("TAF1", "CmdConsultar")
        Assert.Equal("1101.01", F.Txt_Almacen.Text)
        Assert.Equal("FAMILIA UNO", F.txtDescripcion.Text)
        Assert.False(F.Txt_Almacen.Enabled)
        Pulsar("CmdAceptar")
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        ' Fum keeps the seeded date, so Aceptar in consult mode did not touch the row's date.
        Assert.Equal(New Date(2026, 1, 2), CDate(Cuenta("TAF1", , "Fum")))
    End Sub

    <Fact>
    Public Sub EliminarPideConfirmacion()
        Abrir()
        Elegir("TAF1", "CmdEliminar")
        Responder(DialogResult.No)
        ' No leaves the row in place. Deleting the same selection again with Yes removes only the
        ' family-level row, and TAA1's own row stays.
        Pulsar("CmdAceptar")
        Assert.Equal("1101.01", Cuenta("TAF1"))
        Elegir("TAF1", "CmdEliminar")
        Responder(DialogResult.Yes)
        Pulsar("CmdAceptar")
        Assert.Null(Cuenta("TAF1"))
        Assert.Equal("1101.02", Cuenta("TAF1", "TAA1"))
        ' With the family row gone, none of the listed families shows an account.
        Assert.Equal({"", "", ""}, Columna("ColCtaAlmacen"))
    End Sub

    <Fact>
    Public Sub CancelarNoGuardaYSalirCierra()
        Abrir()
        Elegir("TAF1", "CmdModificar")
        F.Txt_Almacen.Text = "1101.02"
        Responder(DialogResult.OK)
        Pulsar("CmdCancela")
        Assert.Equal("Accion Cancelada", Mensajes.Single())
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        Assert.Equal("1101.01", Cuenta("TAF1"))
        Pulsar("CmdSalir")
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub SinRenglonOConClaveQueNoExisteAvisaYNoCambiaNada()
        Abrir(, False)
        ' Without a refresh the grid has no rows, so Modificar can only warn; the answer to that
        ' warning is given first.
        Responder(DialogResult.OK)
        Pulsar("CmdModificar")
        Pulsar("CmdRefrescar")
        'El renglón en blanco del final no es una familia.
        Responder(DialogResult.OK, DialogResult.OK)
        Elegir("", "CmdModificar")
        Elegir("", "CmdEliminar")
        Assert.Equal({"Selecciona Una Celda Valida e Intenta de Nuevo La Funcion",
                      "El Registro Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo",
                      "La Afectacion Seleccionada No Se Localizo, Refresca Los Datos e Intenta de Nuevo"}, Mensajes)
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        ' The four rows are the two seeded for TAFE1 and the two for TAFE2, so none of the refused
        ' actions changed the table.
        Assert.Equal(4, CInt(Sql("Select count(*) From AfContable_Almacen Where Division = 'TAD'")))
    End Sub

    <Fact>
    Public Sub PorArticuloNoSeQuitaMientrasHayaArticulosConAfectacion()
        ' TAA3 gets an affectation under TAFE2 only, and TAF2 becomes by-article for TAFE1.
        ' Together they show that another company's article rows do not block unticking.
        Sql("Insert Into AfContable_Almacen (Id_Empresa, Division, Depto, Familia, Articulo) Values ('TAFE2', 'TAD', 'TAP', 'TAF2', 'TAA3')")
        Sql("Insert Into AfContable_Almacen (Id_Empresa, Division, Depto, Familia, Articulo, PorArticulo) Values (@p0, 'TAD', 'TAP', 'TAF2', '', 1)", Emp)
        Abrir()
        Elegir("TAF1", "CmdModificar")
        Responder(DialogResult.OK)
        F.chkPorArtiE.Checked = False
        ' TAA1 has TAFE1's own affectation, so unticking TAF1's by-article box is refused and the
        ' box ticks itself again.
        Assert.StartsWith("No es posible quitar la afectacion por Articulo", Mensajes.Single())
        Assert.True(F.chkPorArtiE.Checked)
        Responder(DialogResult.OK)
        Pulsar("CmdCancela")
        'TAF2 no tiene artículos con afectación de TAFE1 (los de TAFE2 no cuentan).
        Limpiar()
        Elegir("TAF2", "CmdModificar")
        F.chkPorArtiE.Checked = False
        Responder(DialogResult.Yes)
        Pulsar("CmdAceptar")
        Assert.Equal(0, CInt(Cuenta("TAF2", , "PorArticulo")))
        'Un artículo sin "por artículo" se abre como está, aunque antes se abriera una familia que sí.
        Elegir("TAF1", "CmdModificar")
        Responder(DialogResult.OK)
        Pulsar("CmdCancela")
        F.chkPorArticulo.Checked = True
        Pulsar("CmdRefrescar")
        Limpiar()
        Elegir("TAA1", "CmdModificar")
        Assert.False(F.chkPorArtiE.Checked)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub ValidaCuentaDiceSiLaCuentaExisteEsAfectableOEstaDeBaja()
        Abrir()
        Elegir("TAF1", "CmdModificar")
        Assert.Equal("", F.ValidaCuenta("1101.01"))
        Assert.Equal("No Existe", F.ValidaCuenta("1101.99"))
        Assert.Equal("La cuenta digitada, no es un nivel afectable", F.ValidaCuenta("1101"))
        Assert.Equal("La cuenta digitada se encuentra dada de baja (logica)", F.ValidaCuenta("1101.02"))
        Assert.Null(F.ValidaCuenta("@ctafamilia"))
        'Al dejar un sufijo se valida el prefijo seguido del sufijo, y solo se avisa si no sirve.
        Dim Deja = Sub(C As Control) GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})
        F.Txt_Almacen_Ini.Text = "1101"
        F.Txt_Almacen_Fin.Text = ".01"
        ' 1101 followed by .01 gives 1101.01, which is postable and active, so no message is
        ' shown.
        Deja(F.Txt_Almacen_Fin)
        Assert.Empty(Mensajes)
        F.txt_Devo_Fin.Text = ".99"
        Responder(DialogResult.OK)
        ' No seeded account ends in .99, so the joined code does not exist, whatever prefix the
        ' returns box holds.
        Deja(F.txt_Devo_Fin)
        Assert.Equal("No Existe", Mensajes.Single())
    End Sub
End Class
