Imports System.Reflection

''' <summary>
''' frmCtbPoliza y frmCtbPolizaDet desde el menú de MdiPrincipal, sobre la empresa TPOL1.
''' </summary>
Public Class PolizaTests

    ''' <summary>
    ''' Clears every TPOL-prefixed company's rows, detail tables first. It then seeds TPOL1 with
    ''' branch 01, series D, and two level-2 accounts.
    ''' </summary>
    Private Shared Sub Datos()
        For Each Tabla In {"PolizasCapturaDet", "PolizasCaptura", "Series", "CuentasCtb", "Sucursales", "Empresas"}
            ' The table name is concatenated. Like 'TPOL%' also clears rows of other ids with that
            ' prefix, such as TPOLX.
            Sql("Delete From " & Tabla & " Where Id_Empresa Like 'TPOL%'")
        Next
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TPOL1', 'POLIZAS SA', 'TPO010101AB3')")
        Sql("Insert Into Sucursales (Id_Empresa, Id_Sucursal, Nombre, Tipo) Values ('TPOL1', '01', 'MATRIZ', 'CONTABILIDAD')")
        ' Folio 41 is the counter value, so a new D policy takes 000042 and the counter becomes
        ' 42.
        Sql("Insert Into Series (id_empresa, Serie, Folio) Values ('TPOL1', 'D', 41)")
        Sql("Insert Into CuentasCtb (id_empresa, id_cuentactb, id_cuenta, nombre, nivel) Values ('TPOL1', '1101.01', 1, 'CAJA GENERAL', 2)")
        Sql("Insert Into CuentasCtb (id_empresa, id_cuentactb, id_cuenta, nombre, nivel) Values ('TPOL1', '2101.01', 2, 'PROVEEDORES', 2)")
        Limpiar()
    End Sub

    Private Shared Function Boton(F As Form, Nombre As String) As Button
        Return DirectCast(F.Controls.Find(Nombre, True)(0), Button)
    End Function

    ' Cuando se abra frmCtbPolizaDet: escribe los datos dados (Nothing = no se toca), lo deja
    ' ver y le da Aceptar.
    Private Shared Sub Renglon(Cuenta As String, Debe As String, Haber As String, Optional Ver As Action(Of frmCtbPolizaDet) = Nothing)
        ' A Nothing argument leaves that box as the form loaded it. This is how editing only Haber
        ' keeps the account and Debe.
        AlAbrir(Of frmCtbPolizaDet)(Sub(D)
                                        If Cuenta IsNot Nothing Then D.TxtCuenta.Text = Cuenta
                                        If Debe IsNot Nothing Then D.TxtDebe.Text = Debe
                                        If Haber IsNot Nothing Then D.TxtHaber.Text = Haber
                                        ' Ver runs before Aceptar, so it sees the values the
                                        ' detail form loaded.
                                        If Ver IsNot Nothing Then Ver(D)
                                        ' BeginInvoke posts the click to the UI message queue, so
                                        ' Aceptar runs after this callback returns, not inside it.
                                        D.BeginInvoke(New Action(Sub() D.CmdAceptar.PerformClick()))
                                    End Sub)
    End Sub

    ' Contesta el InputBox de la clave de la póliza.
    Private Shared Sub ClaveAlPedir(Clave As String)
        ' A 50 ms timer polls the open forms for the key prompt. It must be started before the
        ' menu click, because the modal prompt blocks that call.
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               Dim F = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Póliza en Captura")
                               If F Is Nothing Then Exit Sub
                               ' The timer stops before answering, so a later tick cannot answer a
                               ' second prompt.
                               T.Stop()
                               F.Controls.OfType(Of TextBox).First().Text = Clave
                               F.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                           End Sub
        T.Start()
    End Sub

    <Fact>
    Public Sub CapturaUnaPolizaYSusRenglones()
        Datos()
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Inicio("TPOL1").MnuPolizaNueva)
        F.CmbSerie.Text = "D"
        ' Raising LostFocus through reflection makes the combo fill the folio: counter 41 plus one
        ' gives 42, padded to six digits as "000042".
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.CmbSerie, {EventArgs.Empty})
        Assert.Equal("000042", F.TxtFolioPoliza.Text)
        F.TxtConcepto.Text = "PAGO A PROVEEDOR"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        ' The key is the company id, "--", today as yyyyMMdd, the series, and the six-digit folio.
        Dim Clave = "TPOL1--" & Format(Date.Today, "yyyyMMdd") & "-D-000042"
        Assert.Equal(Clave, F.TxtPoliza.Text)
        ' Saving advances the series counter to 42 and stores the header with status AGREGAR.
        Assert.Equal(42, CInt(Sql("Select Folio From Series Where id_empresa = 'TPOL1'")))
        Assert.Equal("AGREGAR", Sql("Select Estatus From PolizasCaptura Where Poliza = @p0", Clave))

        ' The handler is registered before CmdNuevo because the detail form opens during that
        ' click.
        Renglon("1101.01", "100", Nothing)
        Boton(F, "CmdNuevo").PerformClick()
        Renglon("2101.01", Nothing, "60")
        Boton(F, "CmdNuevo").PerformClick()
        ' Two rows with Debe 100 and Haber 60 leave 100 - 60 = 40, shown with the row count as
        ' "(2) 40.00" on pink.
        Assert.Equal("(2) 40.00", F.TxtDescuadre.Text)
        Assert.Equal(System.Drawing.Color.LightPink, F.TxtDescuadre.BackColor)
        ' The row takes its name from the account and its concept from the header.
        Assert.Equal("CAJA GENERAL", F.Grid.Rows(0).Cells("ColNombre").Value)
        Assert.Equal("PAGO A PROVEEDOR", F.Grid.Rows(1).Cells("ColConcepto").Value)

        F.Grid.CurrentCell = F.Grid.Rows(1).Cells(1)
        Renglon(Nothing, Nothing, "100")
        ' Changing row 1's Haber to 100 gives 100 - 100 = 0, so the box turns white.
        Boton(F, "CmdModificar").PerformClick()
        Assert.Equal("(2) 0.00", F.TxtDescuadre.Text)
        Assert.Equal(System.Drawing.Color.White, F.TxtDescuadre.BackColor)

        Dim Visto As String = ""
        Renglon(Nothing, Nothing, Nothing, Sub(D) Visto = D.TxtCuenta.Text & " " & D.TxtHaber.Text & " " & D.TxtCuenta.Enabled)
        ' A content click on column 0 of row 1 opens that row. The account box comes back
        ' disabled.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Grid, {New DataGridViewCellEventArgs(0, 1)})
        Assert.Equal("2101.01 100.00 False", Visto)

        F.Grid.CurrentCell = F.Grid.Rows(0).Cells(1)
        Renglon(Nothing, Nothing, Nothing)
        Responder(DialogResult.Yes)
        ' Removing row 0 (Debe 100) leaves one row with 0 - 100 = -100, and the stored header now
        ' has Debe 0.00 and Haber 100.00.
        Boton(F, "CmdEliminar").PerformClick()
        Assert.Equal(1, F.Grid.Rows.Count)
        Assert.Equal("(1) -100.00", F.TxtDescuadre.Text)
        Assert.Equal("1 0.00 100.00", Sql("Select Renglones || ' ' || Debe || ' ' || Haber From PolizasCaptura Where Poliza = @p0", Clave))

        Boton(F, "CmdSalir").PerformClick()
        Assert.True(F.IsDisposed)
    End Sub
    <Fact>
    Public Sub ModificaYEliminaUnaPolizaEnCaptura()
        Datos()
        ' A fixed past date with series D and folio 7, so the key can be built by hand.
        Dim Clave = "TPOL1--20240131-D-000007"
        Sql("Insert Into PolizasCaptura (Id_Empresa, Fecha, Serie, Numero, Poliza, Periodo, Renglones, Concepto, Debe, Estatus) " &
            "Values ('TPOL1', '2024-01-31', 'D', 7, @p0, '202401', 1, 'VIEJO', 50, 'AGREGAR')", Clave)
        Sql("Insert Into PolizasCapturaDet (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Renglon, Periodo, id_cuentactb, NomCuenta, Debe) " &
            "Values ('TPOL1', '01', '2024-01-31', 'D', 7, @p0, 1, '202401', '1101.01', 'CAJA GENERAL', 50)", Clave)
        Dim Mdi = Inicio("TPOL1")

        ' Sin cambiar fecha, serie ni folio: el encabezado se modifica en su lugar.
        ClaveAlPedir(Clave)
        ' ClaveAlPedir must run before this call so its timer answers the key prompt.
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaModificar)
        Assert.Equal("VIEJO", F.TxtConcepto.Text)
        Assert.Equal("000007", F.TxtFolioPoliza.Text)
        ' TxtDebe shows the row count, then the Debe total.
        Assert.Equal("(1) 50.00", F.TxtDebe.Text)
        F.TxtConcepto.Text = "NUEVO"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        Assert.Equal("NUEVO", Sql("Select Concepto From PolizasCaptura Where Poliza = @p0", Clave))
        Boton(F, "CmdSalir").PerformClick()

        ' Otro folio: la póliza y sus renglones pasan a la clave nueva.
        ClaveAlPedir(Clave)
        F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaModificar)
        ' With only the folio changed, the header and its details move to the new key, and
        ' Series.Folio still reads 41.
        F.TxtFolioPoliza.Text = "000008"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        Dim Nueva = "TPOL1--20240131-D-000008"
        Assert.Equal(Nueva, F.TxtPoliza.Text)
        Assert.Contains("se ha reemplazado por la poliza 'D-000008 del 31/01/2024'", Mensajes.Last())
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCaptura Where Poliza = @p0", Clave)))
        Assert.Equal("NUEVO", Sql("Select Concepto From PolizasCaptura Where Poliza = @p0", Nueva))
        Assert.Equal(8, CInt(Sql("Select Numero From PolizasCapturaDet Where Poliza = @p0", Nueva)))
        Assert.Equal(41, CInt(Sql("Select Folio From Series Where id_empresa = 'TPOL1'")))
        Boton(F, "CmdSalir").PerformClick()

        ClaveAlPedir(Nueva)
        F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaEliminar)
        ' The delete menu opens the policy read-only. Yes confirms, the form closes, and both
        ' tables end empty for TPOL1.
        Assert.False(F.TxtConcepto.Enabled)
        Responder(DialogResult.Yes)
        Boton(F, "CmdAceptar").PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCapturaDet Where Id_Empresa = 'TPOL1'")))
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCaptura Where Id_Empresa = 'TPOL1'")))
    End Sub

    <Fact>
    Public Sub PolizaCambiadaDeSerieApartaSuFolioParaLaSiguiente()
        Datos()
        Dim Hoy = Format(Date.Today, "yyyyMMdd")
        Dim Clave = "TPOL1--" & Hoy & "-I-000003"
        Sql("Insert Into PolizasCaptura (Id_Empresa, Fecha, Serie, Numero, Poliza, Periodo, Renglones, Concepto, Estatus) " &
            "Values ('TPOL1', @p1, 'I', 3, @p0, @p2, 0, 'INGRESO', 'AGREGAR')", Clave, Format(Date.Today, "yyyy-MM-dd"), Format(Date.Today, "yyyyMM"))
        Dim Mdi = Inicio("TPOL1")
        ' Raises LostFocus on a control through reflection, as at the folio check above.
        Dim PierdeFoco = Sub(C As Control) GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})

        ClaveAlPedir(Clave)
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaModificar)
        F.CmbSerie.Text = "D"
        PierdeFoco(F.CmbSerie)
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        ' Switching to series D takes D's next folio, 42, and advances D's counter to 42. The next
        ' new D policy therefore gets 43.
        Assert.Equal("TPOL1--" & Hoy & "-D-000042", F.TxtPoliza.Text)
        Assert.Equal(42, CInt(Sql("Select Folio From Series Where id_empresa = 'TPOL1' And Serie = 'D'")))
        Boton(F, "CmdSalir").PerformClick()

        F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaNueva)
        F.CmbSerie.Text = "D"
        PierdeFoco(F.CmbSerie)
        F.TxtConcepto.Text = "SIGUIENTE"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        Assert.Equal("TPOL1--" & Hoy & "-D-000043", F.TxtPoliza.Text)
        Boton(F, "CmdSalir").PerformClick()
    End Sub

    <Fact>
    Public Sub LasRevisionesNoGrabanYCancelarCierra()
        Datos()
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Inicio("TPOL1").MnuPolizaNueva)
        ' Al salir del combo de la empresa equivocada, su LostFocus vuelve a avisar.
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        ' Each wrong value is fixed before the next Aceptar, so the checks fail in turn on
        ' company, series, then concept.
        F.CmbEmpresa.Text = "TPOLX"
        Boton(F, "CmdAceptar").PerformClick()
        F.CmbEmpresa.Text = "TPOL1"
        F.CmbSerie.Text = "X"
        Boton(F, "CmdAceptar").PerformClick()
        F.CmbSerie.Text = "D"
        Boton(F, "CmdAceptar").PerformClick()
        Boton(F, "CmdCancela").PerformClick()
        ' Only the company message has a fixed position. The others are looked for anywhere in the
        ' list.
        Assert.StartsWith("La empresa especificada no se localizo", Mensajes(0))
        Assert.Contains(Mensajes, Function(m) m.StartsWith("La serie de polizas especificada no se localizo"))
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Debe escribir algún concepto"))
        Assert.Equal("Accion Cancelada", Mensajes.Last())
        Assert.True(F.IsDisposed)
        ' Nothing is stored, and the counter stays at 41, so failed checks and Cancel take no
        ' folio.
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCaptura Where Id_Empresa Like 'TPOL%'")))
        Assert.Equal(41, CInt(Sql("Select Folio From Series Where id_empresa = 'TPOL1'")))
    End Sub
    ' Tres pólizas en captura de TPOL1: D-1 (sucursal 01, ADMIN, cuadrada, dos renglones),
    ' E-5 (sucursal 02, usuario TPOLU, estatus DESCUADRE) y *-9 (serie automática).
    Private Shared Function Pendientes() As frmRepPolPend
        Datos()
        ' The user is deleted first so that repeated runs can insert TPOLU again.
        Sql("Delete From Usuarios Where Id_Usuario = 'TPOLU'")
        Sql("Insert Into Usuarios (Id_Usuario, Nombre) Values ('TPOLU', 'OTRO')")
        Sql("Insert Into Sucursales (Id_Empresa, Id_Sucursal, Nombre, Tipo) Values ('TPOL1', '02', 'NORTE', 'CONTABILIDAD')")
        Sql("Insert Into Series (id_empresa, Serie, Folio) Values ('TPOL1', 'E', 5)")
        ' Yesterday falls inside the default start date of 30 days back.
        Dim Ayer = Format(Date.Today.AddDays(-1), "yyyy/MM/dd")
        Dim Orden = 0
        For Each P In {"01|ADMIN|D|1|AGREGAR|100|100", "02|TPOLU|E|5|DESCUADRE|50|0", "01|ADMIN|*|9|AGREGAR|10|10"}
            ' Fields are branch, user, series, number, status, Debe and Haber. The key is "TPOL1-"
            ' plus series plus number, for example "TPOL1-D1".
            Dim C = P.Split("|"c)
            Orden += 1
            ' Adding Orden minutes gives the three policies distinct, rising capture times.
            Sql("Insert Into PolizasCaptura (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Usuario, Estatus, Debe, Haber, Concepto, FechaCap) " &
                "Values ('TPOL1', @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                C(0), Ayer, C(2), CInt(C(3)), "TPOL1-" & C(2) & C(3), C(1), C(4), CDec(C(5)), CDec(C(6)), "POLIZA " & C(2), Date.Today.AddMinutes(Orden))
        Next
        ' Only D1 gets detail rows: 100 Debe on CAJA GENERAL and 100 Haber on PROVEEDORES.
        For R = 1 To 2
            Sql("Insert Into PolizasCapturaDet (Id_Empresa, Fecha, Serie, Numero, Poliza, Renglon, id_cuentactb, NomCuenta, Concepto, Debe, Haber) " &
                "Values ('TPOL1', @p0, 'D', 1, 'TPOL1-D1', @p1, @p2, @p3, @p4, @p5, @p6)",
                Ayer, R, If(R = 1, "1101.01", "2101.01"), If(R = 1, "CAJA GENERAL", "PROVEEDORES"), "RENGLON " & R, If(R = 1, 100D, 0D), If(R = 1, 0D, 100D))
        Next
        Dim F = AbrirDesdeMenu(Of frmRepPolPend)(Inicio("TPOL1").MnuRepPolPend)
        ' Reselects TPOL1 after the menu call, as Abrir does in FlujoTests.
        Inicio("TPOL1")
        Return F
    End Function

    ' Refresca y devuelve las pólizas listadas (sin el renglón de totales).
    Private Shared Function Listadas(F As frmRepPolPend) As String
        Boton(F, "cmdRefrescar").PerformClick()
        ' The title ends with "(n)", where n is the grid rows minus the totals row.
        Assert.EndsWith("(" & (F.Grid.Rows.Count - 1) & ")", F.Text)
        ' Rows with an empty ColPoliza, such as the totals row, are dropped before joining.
        Return String.Join(",", F.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ColPoliza").Value)).Where(Function(x) x <> ""))
    End Function

    <Fact>
    Public Sub ListaLasPolizasPendientesConSusFiltros()
        Dim F = Pendientes()
        Assert.Equal(Date.Today.AddDays(-30), F.dpFechaIni.Value.Date)
        Assert.Equal("TPOL1-D1", Listadas(F))
        F.CboUsuarioConsulta.Text = "TODOS"
        Assert.Equal("TPOL1-D1,TPOL1-E5", Listadas(F))
        ' The DESCUADRE row's cell 6 is pink.
        Assert.Equal(System.Drawing.Color.LightPink, F.Grid.Rows(1).Cells(6).Style.BackColor)
        Dim Totales = F.Grid.Rows(2)
        ' Totals: Debe 100 + 50 = 150, Haber 100 + 0 = 100, and 150 - 100 = 50 out of balance.
        Assert.Equal({"150.00", "100.00", "50.00"}, {"ColDebe", "ColHaber", "ColDescuadre"}.Select(Function(c) CStr(Totales.Cells(c).Value)))
        F.ChkAutomaticas.Checked = True
        Assert.Equal("TPOL1-D1,TPOL1-E5,TPOL1-*9", Listadas(F))
        F.CboSucursalConsulta.Text = "02"
        Assert.Equal("TPOL1-E5", Listadas(F))
        ' SelectedValue "0" goes back to all branches, after which series D leaves only D1.
        F.CboSucursalConsulta.SelectedValue = "0"
        F.CboSerie.Text = "D"
        Assert.Equal("TPOL1-D1", Listadas(F))
        F.CboSerie.Text = "TODAS"
        ' The number range 2 to 8 keeps 5 and drops 1 and 9.
        F.TxtNumeroInicial.Text = "2" : F.TxtNumeroFinal.Text = "8"
        Assert.Equal("TPOL1-E5", Listadas(F))
        ' Every policy is dated yesterday, so a start of today lists none.
        F.dpFechaIni.Value = Date.Today
        Assert.Equal("", Listadas(F))
        Boton(F, "CmdSalir").PerformClick()
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub ImprimeUnaPolizaYExportaLaLista()
        Dim F = Pendientes()
        Listadas(F)
        ' Un doble clic con el ratón lanza CellDoubleClick bajo Mono (nunca CellContentDoubleClick); en otra columna no abre nada.
        Dim DobleClic = Sub(Columna As Integer, Renglon As Integer) GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Grid, {New DataGridViewCellEventArgs(Columna, Renglon)})
        ' The count of open report forms before the clicks, to show that the first double-click
        ' adds none.
        Dim Reportes = Application.OpenForms.OfType(Of FrmReporte).Count()
        F.Grid.CurrentCell = F.Grid.Rows(0).Cells("ColPoliza")
        DobleClic(F.Grid.Columns("ColPoliza").Index, 0)
        Assert.Equal(Reportes, Application.OpenForms.OfType(Of FrmReporte).Count())
        F.Grid.CurrentCell = F.Grid.Rows(0).Cells("ColImprimir")
        ' A double-click on ColImprimir opens rptPolizaContable.rpt over D1's two detail rows.
        DobleClic(F.Grid.Columns("ColImprimir").Index, 0)
        Dim R = Application.OpenForms.OfType(Of FrmReporte).Last()
        Assert.Equal("rptPolizaContable.rpt", R.Visor.ReportName)
        Assert.Contains("EstatusPoliza: La Poliza se encuentra en estatus de CAPTURA", R.Visor.FormulaList.Items.Cast(Of String))
        Dim T = R.Visor.ShownTable
        Assert.Equal(2, T.Rows.Count)
        ' The second row carries the header concept, its own concept, the account name and Haber
        ' 100.00.
        Assert.Equal({"POLIZA D", "RENGLON 2", "PROVEEDORES", "100.00"}, {"ConceptoPoliza", "ConceptoDet", "Nombre", "Haber"}.Select(Function(c) CStr(T.Rows(1)(c))))
        R.Close()

        Responder(DialogResult.Yes, DialogResult.OK)
        Boton(F, "BtnExporta_a_Excel").PerformClick()
        ' The path is whatever follows ": " in the second message. The file must exist and is then
        ' deleted.
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Assert.True(IO.File.Exists(Archivo))
        IO.File.Delete(Archivo)
        Boton(F, "CmdSalir").PerformClick()
    End Sub
End Class
