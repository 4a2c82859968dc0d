Imports System.IO
Imports System.Reflection

''' <summary>
''' Balanza de comprobación mensual y por rango de fechas sobre la empresa de prueba TBAL1, con sus
''' sucursales 01 y 02, su catálogo y sus pólizas en PolizasDet.
''' </summary>
Public Class BalanzaTests

    'Catálogo: 1101 (deudora), 2101 y 4101 (acreedoras), mayores no afectables con subcuentas afectables.
    'Pólizas: 2024 apertura 1101.01 / 2101.01 1,000 (suc 01); 2025-03-05 1101.01 / 4101.01 500 (01);
    '2025-03-20 1101.02 / 4101.01 200 (02); 2025-04-10 2101.01 / 1101.01 300 (01); cierre 2025-12-31
    '4101.01 / 2101.01 700 (01, Cierre = 1).
    Private Shared Sub DatosPrueba()
        ' Every Balanza test calls this first, so each starts from the same catalog and pólizas;
        ' BtnCancelar is reset to False so a value left by another test does not carry over.
        Limpiar()
        BtnCancelar = False
        Sql("Delete From PolizasDet Where id_empresa = 'TBAL1'")
        Sql("Delete From CtbSaldos Where id_empresa = 'TBAL1'")
        Sql("Delete From CuentasCtb Where id_empresa = 'TBAL1'")
        Sql("Delete From Sucursales Where Id_Empresa = 'TBAL1'")
        Sql("Delete From Empresas Where Id_Empresa = 'TBAL1'")
        ' CuentasCtbSAT rows have no company column; the ones from this data are found by the
        ' "TBAL " prefix given to their names below.
        Sql("Delete From CuentasCtbSAT Where Nombre Like 'TBAL %'")
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TBAL1', 'PRUEBAS BALANZA', 'TBA010101AB1')")
        For Each S In {"01", "02"}
            Sql("Insert Into Sucursales (Id_Empresa, Id_Sucursal, Nombre, Tipo) Values ('TBAL1', @p0, 'SUCURSAL', 'CONTABILIDAD')", S)
        Next
        Dim N As Integer = 0
        ' Each entry is cuenta|nivel|naturaleza|afectable|código SAT|nombre.
        For Each C In {({"1101", "1", "DEUDORA", "NO", "101", "CAJA"}), ({"1101.01", "2", "DEUDORA", "SI", "101.01", "CAJA GENERAL"}),
                       ({"1101.02", "2", "DEUDORA", "SI", "101.01", "CAJA CHICA"}), ({"2101", "1", "ACREEDORA", "NO", "201", "PROVEEDORES"}),
                       ({"2101.01", "2", "ACREEDORA", "SI", "201.01", "PROVEEDORES NACIONALES"}), ({"4101", "1", "ACREEDORA", "NO", "401", "VENTAS"}),
                       ({"4101.01", "2", "ACREEDORA", "SI", "401.01", "VENTAS NACIONALES"})}
            N += 1
            ' N gives id_cuenta 1 to 7 in list order, and id_mayor is the first four characters,
            ' e.g. "1101.02" gives "1101".
            Sql("Insert Into CuentasCtb (id_empresa, id_cuenta, id_cuentactb, id_mayor, nivel, naturaleza, afectable, CodigoSAT, nombre) " &
                "Values ('TBAL1', @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", N, C(0), Left(C(0), 4), C(1), C(2), C(3), C(4), C(5))
            ' 1101.02 is skipped because it shares code 101.01 with 1101.01, so each SAT code is
            ' inserted once.
            If C(1) = "1" Or C(0) <> "1101.02" Then Sql("Insert Into CuentasCtbSAT (Nivel, Cuenta, Nombre) Values (@p0, @p1, @p2)", C(1), C(4), "TBAL " & C(5))
        Next
        N = 0
        ' Each entry is fecha|sucursal|cuenta cargo|cuenta abono|importe|cierre; N numbers them 1
        ' to 5, so the pólizas are "TBAL1-1" to "TBAL1-5" in this order.
        For Each P In {({"2024-06-10", "01", "1101.01", "2101.01", "1000", "0"}), ({"2025-03-05", "01", "1101.01", "4101.01", "500", "0"}),
                       ({"2025-03-20", "02", "1101.02", "4101.01", "200", "0"}), ({"2025-04-10", "01", "2101.01", "1101.01", "300", "0"}),
                       ({"2025-12-31", "01", "4101.01", "2101.01", "700", "1"})}
            N += 1
            For R As Integer = 1 To 2
                ' P(1 + R) picks the debit account for renglón 1 and the credit account for
                ' renglón 2; the amount goes to Debe on renglón 1 and to Haber on renglón 2.
                Sql("Insert Into PolizasDet (id_empresa, id_sucursal, Fecha, Serie, Numero, Poliza, Renglon, id_cuentactb, Debe, Haber, Cierre, Concepto) " &
                    "Values ('TBAL1', @p0, @p1, 'D', @p2, @p3, @p4, @p5, @p6, @p7, @p8, 'PRUEBA')",
                    P(1), CDate(P(0)), N, "TBAL1-" & N, R, P(1 + R), IIf(R = 1, CDec(P(4)), 0D), IIf(R = 2, CDec(P(4)), 0D), CInt(P(5)))
            Next
        Next
    End Sub

    Private Shared Sub Clic(F As Form, Boton As String)
        ' The button is reached through the form's non-public property of that name, so Boton must
        ' be the member name; no DoEvents follows, which is why some calls are followed by an
        ' explicit one.
        DirectCast(F.GetType().GetProperty(Boton, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F), Button).PerformClick()
    End Sub

    Private Shared Sub PierdeFoco(C As Control)
        ' OnLostFocus is protected; invoking it raises LostFocus as leaving the box would, which
        ' fills the account name.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})
    End Sub

    Private Shared Function Filas(Grid As DataGridView, ParamArray Columnas() As String) As String()
        ' One string per row; value & "" turns Nothing into "" and Trim removes padding, so a
        ' blank cell compares as "".
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", Columnas.Select(Function(c) Trim(r.Cells(c).Value & "")))).ToArray()
    End Function

    ''' <summary>
    ''' Account, sucursal and the six amounts, in the order the expected row strings use.
    ''' </summary>
    Private Shared ReadOnly Importes() As String = {"ColCuentaCtb", "ColSucursal", "ColSaldoAnterior", "ColDebeDelMes", "ColHaberDelMes", "ColMovimientoNeto", "ColSaldoDeudor", "ColSaldoAcreedor"}

    '--- frmBalanzaCom ---

    'AbrirDesdeMenu deja elegida la empresa EMP01: se vuelve a elegir TBAL1.
    Private Shared Function AbrirMensual() As frmBalanzaCom
        ' The menu item comes from the MdiPrincipal that Inicio returns, with TBAL1 already
        ' selected.
        Dim F = AbrirDesdeMenu(Of frmBalanzaCom)(Inicio("TBAL1").MnuBalanzaCom)
        Inicio("TBAL1")
        Return F
    End Function

    ''' <summary>
    ''' Ejercicio is always 2025. Up to three message boxes during the refresh are answered OK;
    ''' Limpiar then drops unused answers and collected texts, so a leftover cannot answer a later
    ''' box and Mensajes starts empty.
    ''' </summary>
    Private Shared Sub Consultar(F As frmBalanzaCom, Mes As String, Nivel As String, Optional Sucursal As String = "TODAS")
        F.CboEjercicioConsulta.Text = "2025"
        F.CboMesConsulta.Text = Mes
        F.CboNivelConsulta.Text = Nivel
        F.CboSucursal.Text = Sucursal
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Clic(F, "cmdRefrescar")
        Limpiar()
    End Sub

    <Fact>
    Public Sub Mensual_ReconstruyeLosSaldosYMuestraElMesPorNaturalezaConTotales()
        DatosPrueba()
        Dim F = AbrirMensual()
        Assert.Equal("TBA010101AB1", F.txtRfc.Text)
        Consultar(F, "03", "2")
        ' March, level 2, all sucursales: 1101.01 opens at 1,000 from the 2024 apertura and adds
        ' 500 to reach 1,500; 1101.02 gets 200, so 1101 sums to 1,700. 4101.01 takes 500 + 200 =
        ' 700 of credit, and the total row balances at 1,700 each side.
        Assert.Equal({"1101||1,000.00|700.00|0.00|700.00|1,700.00|0.00", "1101.01||1,000.00|500.00|0.00|500.00|1,500.00|0.00",
                      "1101.02||0.00|200.00|0.00|200.00|200.00|0.00", "2101||1,000.00|0.00|0.00|0.00|0.00|1,000.00",
                      "2101.01||1,000.00|0.00|0.00|0.00|0.00|1,000.00", "4101||0.00|0.00|700.00|700.00|0.00|700.00",
                      "4101.01||0.00|0.00|700.00|700.00|0.00|700.00", "||0.00|700.00|700.00|0.00|1,700.00|1,700.00"}, Filas(F.Grid, Importes))
        ' Row 0 is 1101, not afectable, so only the afectable rows 1 and 2 offer the movements
        ' link.
        Assert.Equal({"Sald|", "Sald|Movi", "Sald|Movi"}, Filas(F.Grid, "ColDetalleSaldos", "ColDetalleCuentas").Take(3))
        ' The title carries the count of the seven accounts shown.
        Assert.Contains("(7)", F.Text)
        'Saldos guardados por sucursal, con las cuentas padre sumadas y el cierre aparte.
        Assert.Equal(1000D, CDec(Sql("Select saldo_ant From CtbSaldos Where id_empresa = 'TBAL1' And ejercicio = 2025 And id_sucursal = '01' And id_cuentactb = '1101'")))
        ' 1101 in sucursal 01 ends December at 1,000 + 500 - 300 = 1,200: the closing póliza does
        ' not touch caja, and 1101.02's 200 belongs to sucursal 02.
        Assert.Equal(1200D, CDec(Sql("Select saldo_dic From CtbSaldos Where id_empresa = 'TBAL1' And ejercicio = 2025 And id_sucursal = '01' And id_cuentactb = '1101'")))
        ' The closing póliza credits 2101.01 with 700, which shows up in the cierre column of its
        ' parent 2101.
        Assert.Equal(700D, CDec(Sql("Select haber_cie From CtbSaldos Where id_empresa = 'TBAL1' And ejercicio = 2025 And id_sucursal = '01' And id_cuentactb = '2101'")))
        F.Close()
    End Sub

    <Fact>
    Public Sub Mensual_NivelSucursalRangoSaldosEnCeroDetalleYCierre()
        DatosPrueba()
        Dim F = AbrirMensual()
        ' Level 1 shows only the mayores, then the total row with a blank account.
        Consultar(F, "03", "1")
        Assert.Equal({"1101", "2101", "4101", ""}, Filas(F.Grid, "ColCuentaCtb"))
        ' Sucursal 02 has only the 20 March póliza: 200 debit on 1101.02 and a credit on 4101.01,
        ' which shows 0 in the debit column.
        Consultar(F, "03", "2", "02")
        Assert.Equal({"1101|200.00", "1101.02|200.00", "4101|0.00", "4101.01|0.00", "|200.00"}, Filas(F.Grid, "ColCuentaCtb", "ColSaldoDeudor"))
        ' A range from 2101 to 2101 still brings in its subaccount 2101.01.
        F.TxtCuentaInicial.Text = "2101"
        F.TxtCuentaFinal.Text = "2101"
        Consultar(F, "03", "2")
        Assert.Equal({"2101", "2101.01", ""}, Filas(F.Grid, "ColCuentaCtb"))
        F.TxtCuentaInicial.Text = ""
        ' "41%" as the final account, with no initial account, leaves only 4101 and its
        ' subaccount.
        F.TxtCuentaFinal.Text = "41%"
        Consultar(F, "03", "2")
        Assert.Equal({"4101", "4101.01", ""}, Filas(F.Grid, "ColCuentaCtb"))
        F.TxtCuentaFinal.Text = ""
        ' January 2025 has no movements; the rows shown carry a balance from the 2024 apertura,
        ' while 1101.02 and 4101, at zero, are left out.
        Consultar(F, "01", "2")
        Assert.Equal({"1101", "1101.01", "2101", "2101.01", ""}, Filas(F.Grid, "ColCuentaCtb"))
        F.Chk_SaldoCero.Checked = True
        Consultar(F, "01", "2")
        Assert.Contains("1101.02", Filas(F.Grid, "ColCuentaCtb"))
        F.Chk_SaldoCero.Checked = False
        'Con detalle por sucursal los totales son los mismos que sin él.
        F.ChkIncluirSucursal.Checked = True
        Consultar(F, "03", "1")
        ' Rows are sorted ordinally before comparing and Take(8) leaves out the total; 2101
        ' appears only under 01, where the apertura was booked.
        Assert.Equal({"1101|", "1101|01", "1101|02", "2101|", "2101|01", "4101|", "4101|01", "4101|02"}, Filas(F.Grid, "ColCuentaCtb", "ColSucursal").Take(8).OrderBy(Function(x) x, StringComparer.Ordinal))
        ' Row 1 is a sucursal detail row, painted LightGray.
        Assert.Equal(Drawing.Color.LightGray, F.Grid.Rows(1).DefaultCellStyle.BackColor)
        ' The last row matches the total without sucursal detail, so detail rows are not counted
        ' twice.
        Assert.Equal("|0.00|700.00|700.00|0.00|1,700.00|1,700.00", Filas(F.Grid, Importes).Last.Substring(1))
        F.ChkIncluirSucursal.Checked = False
        'Diciembre: el cierre solo cuenta con la casilla.
        Consultar(F, "12", "1")
        ' Without the box, December shows 4101 with the 700 from March as opening and no movement.
        Assert.Equal("4101||700.00|0.00|0.00|0.00|0.00|700.00", Filas(F.Grid, Importes)(2))
        F.chkPolizaCierre.Checked = True
        Consultar(F, "12", "1")
        ' With the box the closing póliza debits 700, the net is -700 and the balance drops to 0.
        Assert.Equal("4101||700.00|700.00|0.00|-700.00|0.00|0.00", Filas(F.Grid, Importes)(2))
        F.Close()
    End Sub

    <Fact>
    Public Sub Mensual_EligeCuentasAlEscribirlasYConElSelector()
        DatosPrueba()
        Dim F = AbrirMensual()
        F.TxtCuentaInicial.Text = "2101.01"
        PierdeFoco(F.TxtCuentaInicial)
        Assert.Equal("PROVEEDORES NACIONALES", F.TxtNombreCuentaInicial.Text)
        ' Ayuda's timer handles the selector once it is visible: it filters to 4101.01 and
        ' accepts.
        AlAbrir(Of FrmSelCuentaContable)(Sub(D)
                                             D.txtFiltro.Text = "4101.01"
                                             D.CmdAceptar.PerformClick()
                                         End Sub)
        Clic(F, "BtnBuscaCuenta2")
        Assert.Equal("4101.01", F.TxtCuentaFinal.Text)
        Assert.Equal("VENTAS NACIONALES", Trim(F.TxtNombreCuentaFinal.Text))
        F.Close()
    End Sub

    <Fact>
    Public Sub Mensual_AnalizaMovimientosYSaldosDeLaCuenta()
        DatosPrueba()
        Dim F = AbrirMensual()
        Consultar(F, "03", "2")
        ' Row 0 is 1101, not afectable; its movement detail is refused with a message mentioning
        ' "Afectable", answered by the queued OK.
        F.Grid.CurrentCell = F.Grid.Rows(0).Cells("ColCuentaCtb")
        Responder(DialogResult.OK)
        Clic(F, "CmdDetCuentas")
        Assert.Contains("Afectable", Mensajes(0))
        ' Row 1 is 1101.01, which in March moved only in TBAL1-2 (5 March), the single póliza the
        ' analysis lists.
        F.Grid.CurrentCell = F.Grid.Rows(1).Cells("ColCuentaCtb")
        Clic(F, "CmdDetCuentas")
        Application.DoEvents()
        Dim A = elraVia.My.MyProject.Forms.FrmAnalisisAuxiliar
        ' The analysis form opens as a child of the same MdiPrincipal.
        Assert.Same(Inicio("TBAL1"), A.MdiParent)
        Assert.Equal({"TBAL1-2"}, A.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Poliza").Value)))
        A.Close()
        Clic(F, "Cmd_DetSaldos")
        Application.DoEvents()
        Dim S = elraVia.My.MyProject.Forms.frmAnalisisCta
        Assert.Equal("CAJA GENERAL", S.TxtNombreCuentaInicial.Text)
        ' Row 2 is the current row and carries 1,000 opening, 500 debit, 0 credit and 1,000 + 500
        ' - 0 = 1,500 final.
        Assert.Equal(2, S.Grid.CurrentCell.RowIndex)
        Assert.Equal({1000D, 500D, 0D, 1500D}, {1, 2, 3, 4}.Select(Function(c As Integer) CDec(S.Grid.Rows(2).Cells(c).Value)))
        S.Close()
        F.Close()
    End Sub

    <Fact>
    Public Sub Mensual_ReporteYExportacion()
        DatosPrueba()
        Dim F = AbrirMensual()
        ' Level 1, so the report table holds the three mayores.
        Consultar(F, "03", "1")
        Clic(F, "BtnReporte")
        Dim Rep = Application.OpenForms.OfType(Of FrmReporte).Last
        Assert.EndsWith("rptBalanzaComprobacion.rpt", F.Reporte.ReportPath)
        Assert.Equal({"1101|1,000.00|1,700.00", "2101|1,000.00|0.00", "4101|0.00|0.00"},
                     Rep.Visor.ShownTable.Rows.Cast(Of DataRow).Select(Function(r) r("id_cuentaCtb") & "|" & r("SaldoAnterior") & "|" & r("SaldoDeudor")))
        ' Formula fields hold quoted text; SaldoAcreedor carries the credit total of 1,700.
        Assert.Equal("'1,700.00'", F.Reporte.DataDefinition.FormulaFields("SaldoAcreedor").Text)
        Assert.Equal("'Balanza de Comprobacion Mensual de MARZO del : 2025'", F.Reporte.DataDefinition.FormulaFields("Periodo").Text)
        Rep.Close()
        ' Cleared before queuing so Mensajes(1) is the export's second message; the path is the
        ' text two characters after its first colon.
        Limpiar()
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Assert.True(File.Exists(Mensajes(1).Substring(Mensajes(1).IndexOf(":") + 2)))
        F.Close()
    End Sub

    <Fact>
    Public Sub Mensual_XmlDelSatYSusValidaciones()
        DatosPrueba()
        ' A fixed folder under the temp path, recreated empty so the last check can assert that no
        ' file was written.
        Dim Carpeta = Path.Combine(Path.GetTempPath(), "TBAL1-balanza")
        If Directory.Exists(Carpeta) Then Directory.Delete(Carpeta, True)
        Directory.CreateDirectory(Carpeta)
        Dim F = AbrirMensual()
        F.TxtRutaDestino.Text = Carpeta
        ' Level 1 is refused with a message asking for level 2.
        Consultar(F, "03", "1")
        Limpiar()
        Responder(DialogResult.OK)
        Clic(F, "BtnBalanzaAlSat")
        Assert.Contains("nivel 2", Mensajes(0))
        Consultar(F, "03", "2")
        Limpiar()
        Responder(DialogResult.OK)
        Clic(F, "BtnBalanzaAlSat")
        Assert.Contains("guardada correctamente", Mensajes(0))
        ' The file name joins the RFC, 2025, 03 and "BN"; TipoEnvio "N" is checked below.
        Dim Xml = XDocument.Load(Path.Combine(Carpeta, "TBA010101AB1202503BN.xml"))
        Dim BCE As XNamespace = "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion"
        Assert.Equal({"1.3", "TBA010101AB1", "03", "2025", "N"}, {"Version", "RFC", "Mes", "Anio", "TipoEnvio"}.Select(Function(a) Xml.Root.Attribute(a).Value))
        Assert.Equal(BCE + "Balanza", Xml.Root.Name)
        ' Amounts carry no thousands separator, and credit accounts show positive balances, e.g.
        ' 2101 at 1000.00.
        Assert.Equal({"1101|1000.00|700.00|0.00|1700.00", "1101.01|1000.00|500.00|0.00|1500.00", "1101.02|0.00|200.00|0.00|200.00",
                      "2101|1000.00|0.00|0.00|1000.00", "2101.01|1000.00|0.00|0.00|1000.00", "4101|0.00|0.00|700.00|700.00", "4101.01|0.00|0.00|700.00|700.00"},
                     Xml.Root.Elements(BCE + "Ctas").Select(Function(c) String.Join("|", {"NumCta", "SaldoIni", "Debe", "Haber", "SaldoFin"}.Select(Function(a) c.Attribute(a).Value))))
        ' Removed so the empty-folder check at the end only concerns the failing attempts.
        File.Delete(Path.Combine(Carpeta, "TBA010101AB1202503BN.xml"))
        'Carpeta inexistente, RFC de la empresa inválido, código agrupador desconocido: aviso y ningún archivo.
        F.TxtRutaDestino.Text = Path.Combine(Carpeta, "no")
        Limpiar()
        Responder(DialogResult.OK)
        Clic(F, "BtnBalanzaAlSat")
        Assert.Contains("no existe", Mensajes(0))
        F.TxtRutaDestino.Text = Carpeta
        ' An RFC that starts with a digit.
        Sql("Update Empresas Set Rfc = '1TBA010101AB' Where Id_Empresa = 'TBAL1'")
        ' Selecting another company and then TBAL1 again reloads the company, so the changed RFC
        ' is read.
        Inicio("EMP01") : Inicio("TBAL1")
        Limpiar()
        Responder(DialogResult.OK)
        Clic(F, "BtnBalanzaAlSat")
        Assert.Contains("no es Valido", Mensajes(0))
        ' An unknown code for 1101.02; after the refresh its SAT name cell on row 2 turns pink.
        Sql("Update CuentasCtb Set CodigoSAT = 'X99' Where id_empresa = 'TBAL1' And id_cuentactb = '1101.02'")
        Consultar(F, "03", "2")
        Assert.Equal(Drawing.Color.LightPink, F.Grid.Rows(2).Cells("ColNombreSAT").Style.BackColor)
        Limpiar()
        Responder(DialogResult.OK)
        Clic(F, "BtnBalanzaAlSat")
        Assert.Contains("codigo agrupador", Mensajes(0))
        ' None of the three failing attempts wrote a file.
        Assert.Empty(Directory.GetFiles(Carpeta))
        F.Close()
    End Sub

    '--- frmBalanzaComFechas ---

    Private Shared Function AbrirFechas() As frmBalanzaComFechas
        Dim F = AbrirDesdeMenu(Of frmBalanzaComFechas)(Inicio("TBAL1").MnuBalanzaComFechas)
        Inicio("TBAL1")
        F.CboSucursal.Text = "TODAS"
        Return F
    End Function

    'Del 10 de marzo (con hora) al 30 de abril de 2025.
    Private Shared Sub Consultar(F As frmBalanzaComFechas, Nivel As String, Optional Respuestas As Integer = 3)
        ' Both ends carry a time, yet the range counts whole days: 20 March and 10 April fall
        ' inside and 5 March before it.
        F.dpFechaIni.Value = New Date(2025, 3, 10, 15, 30, 0)
        F.dpFechaFin.Value = New Date(2025, 4, 30, 9, 0, 0)
        F.CboNivelConsulta.Text = Nivel
        Limpiar()
        ' Respuestas OK answers are queued, three by default, and earlier messages are dropped
        ' first.
        Responder(Enumerable.Repeat(DialogResult.OK, Respuestas).ToArray())
        Clic(F, "cmdRefrescar")
    End Sub

    <Fact>
    Public Sub Fechas_MuestraLaBalanzaEntreFechasSumarizadaYDetallada()
        DatosPrueba()
        Dim F = AbrirFechas()
        Consultar(F, "1")
        ' The opening is everything before 10 March: 1101 has 1,000 + 500 = 1,500 and 4101 has
        ' 500. In range, 1101 takes 200 debit and 300 credit to end at 1,400; 2101 is debited 300,
        ' leaving 700 credit; 4101 gets 200 more, reaching 700.
        Assert.Equal({"1101||1,500.00|200.00|300.00|-100.00|1,400.00|0.00", "2101||1,000.00|300.00|0.00|-300.00|0.00|700.00",
                      "4101||500.00|0.00|200.00|200.00|0.00|700.00", "||0.00|500.00|500.00|0.00|1,400.00|1,400.00"}, Filas(F.Grid, Importes))
        ' The title counts the three accounts shown.
        Assert.Contains("Sumarizada Por Rango de Fechas (3)", F.Text)
        F.OptDetallada.Checked = True
        Consultar(F, "2")
        ' Only accounts with a dot, the level-2 subaccounts, are compared.
        Assert.Equal({"1101.01||1,500.00|0.00|300.00|-300.00|1,200.00|0.00", "1101.02||0.00|200.00|0.00|200.00|200.00|0.00",
                      "2101.01||1,000.00|300.00|0.00|-300.00|0.00|700.00", "4101.01||500.00|0.00|200.00|200.00|0.00|700.00"},
                     Filas(F.Grid, Importes).Where(Function(r) r.Split("|"c)(0).Contains(".")))
        F.Close()
    End Sub

    <Fact>
    Public Sub Fechas_SucursalRangoSaldosEnCeroDetalleYFechasAlReves()
        DatosPrueba()
        Dim F = AbrirFechas()
        F.CboSucursal.Text = "02"
        Consultar(F, "1")
        ' Sucursal 02 holds only the 20 March póliza, 200 on each side.
        Assert.Equal({"1101|200.00|0.00", "4101|0.00|200.00", "|200.00|200.00"}, Filas(F.Grid, "ColCuentaCtb", "ColSaldoDeudor", "ColSaldoAcreedor"))
        F.CboSucursal.Text = "TODAS"
        F.OptDetallada.Checked = True
        F.TxtCuentaFinal.Text = "41%"
        Consultar(F, "2")
        Assert.Equal({"4101", "4101.01", ""}, Filas(F.Grid, "ColCuentaCtb"))
        F.TxtCuentaFinal.Text = ""
        'Enero de 2024 no tiene movimientos ni saldo: solo con la casilla de saldos en cero hay renglones.
        F.Chk_SaldoCero.Checked = True
        F.dpFechaIni.Value = New Date(2024, 1, 1)
        F.dpFechaFin.Value = New Date(2024, 1, 31)
        Limpiar()
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Clic(F, "cmdRefrescar")
        Assert.Equal({"1101", "1101.01", "2101", "2101.01", ""}, Filas(F.Grid, "ColCuentaCtb"))
        F.Chk_SaldoCero.Checked = False
        ' With sucursal detail and no zero balances, January 2024 leaves only the blank total row
        ' and a count of 0.
        F.ChkIncluirSucursal.Checked = True
        Limpiar()
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Clic(F, "cmdRefrescar")
        Assert.Equal({""}, Filas(F.Grid, "ColCuentaCtb"))
        Assert.Contains("(0)", F.Text)
        'Sumarizada con detalle por sucursal: solo mayores, y los totales son los del consolidado.
        F.OptSumarizada.Checked = True
        F.ChkIncluirSucursal.Checked = True
        ' Sumarizada with sucursal detail shows only mayores, even at level 2.
        Consultar(F, "2")
        Assert.Equal({"1101|", "1101|01", "1101|02", "2101|", "2101|01", "4101|", "4101|01", "4101|02"}, Filas(F.Grid, "ColCuentaCtb", "ColSucursal").Take(8).OrderBy(Function(x) x, StringComparer.Ordinal))
        Assert.Equal("|0.00|500.00|500.00|0.00|1,400.00|1,400.00", Filas(F.Grid, Importes).Last.Substring(1))
        'Un solo día: la hora de cada selector no cuenta.
        F.dpFechaIni.Value = New Date(2025, 3, 20, 15, 30, 0)
        F.dpFechaFin.Value = New Date(2025, 3, 20, 9, 0, 0)
        Limpiar()
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Clic(F, "cmdRefrescar")
        ' Three messages, as in a normal refresh, so an end hour earlier than the start hour on
        ' the same day raises no error.
        Assert.Equal(3, Mensajes.Count)
        ' For 20 March alone the opening is 1,500 on 1101 and 1,000 + 500 on the credit side; the
        ' day adds 200 to each, giving 1,700 and 1,700.
        Assert.Equal("|0.00|200.00|200.00|0.00|1,700.00|1,700.00", Filas(F.Grid, Importes).Last.Substring(1))
        F.dpFechaIni.Value = New Date(2025, 5, 1)
        F.dpFechaFin.Value = New Date(2025, 4, 1)
        Limpiar()
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Clic(F, "cmdRefrescar")
        ' The start date after the end date brings a fourth message, index 3, that reports it.
        Assert.Contains("mayor a la fecha final", Mensajes(3))
        F.Close()
    End Sub

    <Fact>
    Public Sub Fechas_EligeCuentasAlEscribirlasYConElSelector()
        DatosPrueba()
        Dim F = AbrirFechas()
        F.TxtCuentaFinal.Text = "4101"
        PierdeFoco(F.TxtCuentaFinal)
        Assert.Equal("VENTAS", F.TxtNombreCuentaFinal.Text)
        AlAbrir(Of FrmSelCuentaContable)(Sub(D)
                                             D.txtFiltro.Text = "1101.02"
                                             D.CmdAceptar.PerformClick()
                                         End Sub)
        ' BtnBuscaCuenta1 fills the initial account and its name.
        Clic(F, "BtnBuscaCuenta1")
        Assert.Equal("1101.02", F.TxtCuentaInicial.Text)
        Assert.Equal("CAJA CHICA", Trim(F.TxtNombreCuentaInicial.Text))
        F.Close()
    End Sub

    <Fact>
    Public Sub Fechas_AnalizaMovimientosEntreFechasReporteYExportacion()
        DatosPrueba()
        Dim F = AbrirFechas()
        F.OptDetallada.Checked = True
        Consultar(F, "2")
        ' Row 1 is 1101.01; in range it moved only in TBAL1-4 (10 April), since TBAL1-2 on 5 March
        ' is earlier.
        F.Grid.CurrentCell = F.Grid.Rows(1).Cells("ColCuentaCtb")
        Clic(F, "CmdDetCuentas")
        Application.DoEvents()
        Dim A = elraVia.My.MyProject.Forms.frmAnalisisAuxiliarFechas
        Assert.Equal("1101.01", A.TxtCuentaInicial.Text)
        Assert.Equal({"TBAL1-4"}, A.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Poliza").Value)))
        A.Close()
        Clic(F, "BtnReporte")
        Dim Rep = Application.OpenForms.OfType(Of FrmReporte).Last
        Assert.EndsWith("rptBalanzaComprobacionFechas.rpt", F.Reporte.ReportPath)
        ' Report row 0 is 1101, with the same figures as the grid.
        Assert.Equal("1101|1,500.00|200.00|300.00|1,400.00", String.Join("|", {"id_cuentaCtb", "SaldoAnterior", "DebeDelMes", "HaberDelMes", "SaldoDeudor"}.Select(Function(c) Rep.Visor.ShownTable.Rows(0)(c))))
        ' Totals as formula text: 0.00 opening, 500 debe, 0 net and 1,400 credit.
        Assert.Equal({"'0.00'", "'500.00'", "'0.00'", "'1,400.00'"}, {"SaldoAnterior", "DebeDelMes", "MovimientoNeto", "SaldoAcreedor"}.Select(Function(c) F.Reporte.DataDefinition.FormulaFields(c).Text))
        Rep.Close()
        Limpiar()
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Assert.True(File.Exists(Mensajes(1).Substring(Mensajes(1).IndexOf(":") + 2)))
        F.Close()
    End Sub
End Class
