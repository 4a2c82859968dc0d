Imports System.Reflection

''' <summary>
''' Auxiliar de cuentas, auxiliar de mayor y facturas: empresa TAUX1 con sus sucursales T1 y T2,
''' cuentas, pólizas actualizadas del mes actual (días 2, 5, 10 y 20) y saldos del mes anterior.
''' </summary>
Public Class AuxiliaresTests
    ''' <summary>
    ''' Read once for the class, so every date, month column and day offset below comes from the
    ''' same day.
    ''' </summary>
    Private Shared ReadOnly Hoy As Date = Date.Today
    ''' <summary>
    ''' Lowercased short month name, used only as a suffix to build CtbSaldos column names such as
    ''' "debe_" &amp; Mes, so the rows land in the current month's columns.
    ''' </summary>
    Private Shared ReadOnly Mes As String = LCase(pubMesCorto(Month(Hoy)))
    ''' <summary>
    ''' In January there is no earlier month in the same ejercicio, so the opening balance goes into
    ''' the "saldo_ant" column instead of the previous month's column.
    ''' </summary>
    Private Shared ReadOnly MesAnt As String = If(Month(Hoy) = 1, "ant", LCase(pubMesCorto(Month(Hoy) - 1)))

    ''' <summary>
    ''' Day D of the current month; D must exist in every month, which holds for the days 2, 3, 5,
    ''' 10 and 20 used here.
    ''' </summary>
    Private Shared Function Dia(D As Integer) As Date
        Return DateSerial(Year(Hoy), Month(Hoy), D)
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test, so TAUX1 is rebuilt before every test: queued
    ''' answers are forgotten, the company's rows are deleted, then the company, two sucursales,
    ''' four accounts, balances and pólizas are inserted and TAUX1 is selected.
    ''' </summary>
    Public Sub New()
        Limpiar()
        ' Detail tables are emptied first and Empresas last, so no TAUX1 rows from an earlier test
        ' remain.
        For Each T In {"PolizasDet", "PolizasCaptura", "PolizasCapturaDet", "CtbSaldos", "CuentasCtb", "Sucursales", "Empresas"}
            Sql("Delete From " & T & " Where Id_Empresa = 'TAUX1'")
        Next
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TAUX1', 'AUXILIARES SA', 'TAU010101AA1')")
        Sql("Insert Into Sucursales (Id_Empresa, Id_Sucursal, Tipo) Values ('TAUX1', 'T1', 'CONTABILIDAD')")
        Sql("Insert Into Sucursales (Id_Empresa, Id_Sucursal, Tipo) Values ('TAUX1', 'T2', 'CONTABILIDAD')")
        ' Each entry is cuenta|nombre|naturaleza|afectable; only 1101 is not afectable, which the
        ' mayor total relies on when it leaves that account out.
        Dim Cuentas = {"1101|CAJA|DEUDORA|NO", "1101.01|CAJA GENERAL|DEUDORA|SI", "1101.02|CAJA CHICA|DEUDORA|SI", "2101.01|PROVEEDORES|ACREEDORA|SI"}
        For I = 0 To 3
            Dim C = Cuentas(I).Split("|"c)
            ' id_cuenta takes I + 1, so the four accounts are numbered 1 to 4 in list order.
            Sql("Insert Into CuentasCtb (id_empresa, id_cuentactb, id_mayor, id_cuenta, nombre, naturaleza, afectable) Values ('TAUX1', @p0, '1101', @p1, @p2, @p3, @p4)",
                C(0), I + 1, C(1), C(2), C(3))
        Next
        ' Saldos del mes anterior y movimientos del mes (sucursal T1).
        For Each S In {"1101|1000|600|200|1400", "1101.01|1000|600|200|1400", "1101.02|0|0|0|0", "2101.01|-300|200|500|-600"}
            ' Each entry is cuenta|saldo anterior|debe|haber|saldo del mes, with credit balances
            ' stored negative: for 2101.01, -300 + 200 - 500 = -600; for 1101.01, 1000 + 600 - 200
            ' = 1400.
            Dim V = S.Split("|"c)
            ' Only the column names are concatenated, because the month is part of them; every
            ' value goes through a parameter.
            Sql("Insert Into CtbSaldos (id_empresa, id_sucursal, id_cuentactb, ejercicio, saldo_" & MesAnt & ", debe_" & Mes & ", haber_" & Mes & ", saldo_" & Mes & ") " &
                "Values ('TAUX1', 'T1', @p0, @p1, @p2, @p3, @p4, @p5)", V(0), Year(Hoy), CDec(V(1)), CDec(V(2)), CDec(V(3)), CDec(V(4)))
        Next
        ' Pólizas: número, día, sucursal, importe (cargo a caja y abono a proveedores, o al revés si es negativo).
        For Each P In {"3|2|T1|100", "1|5|T1|500", "4|10|T2|50", "2|20|T1|-200"}
            ' Póliza numbers do not follow the days (póliza 3 is on day 2, póliza 1 on day 5), so
            ' an order by date can be told apart from an order by number.
            Dim V = P.Split("|"c)
            Dim Imp As Decimal = CDec(V(3))
            For R = 1 To 2
                ' Renglón 1 (1101.01) takes the debit when the amount is positive, renglón 2
                ' (2101.01) when it is negative: for -200, R = 1 gives (True = False), so Cargo 0
                ' and Haber 200; R = 2 gives (False = False), so Cargo 200.
                Dim Cargo As Decimal = If((R = 1) = (Imp > 0), Math.Abs(Imp), 0)
                ' V(1 + 1) is the sucursal; the póliza key is "TAUX1-D-" plus the number, the form
                ' the revert test queries later, and Haber gets the part of the amount that is not
                ' Cargo.
                Sql("Insert Into PolizasDet (id_empresa, id_sucursal, Fecha, Serie, Numero, Poliza, Renglon, id_cuentactb, Concepto, Referencia, Debe, Haber) " &
                    "Values ('TAUX1', @p0, @p1, 'D', @p2, @p3, @p4, @p5, @p6, 'REF', @p7, @p8)",
                    V(1 + 1), Dia(CInt(V(1))), CInt(V(0)), "TAUX1-D-" & V(0), R, If(R = 1, "1101.01", "2101.01"), "POLIZA " & V(0), Cargo, Math.Abs(Imp) - Cargo)
            Next
        Next
        ' Inicio rereads the company list, so TAUX1, inserted just above, can be selected.
        Inicio("TAUX1")
    End Sub

    ''' <summary>
    ''' AbrirDesdeMenu vuelve a elegir EMP01 (Inicio() sin empresa): se elige otra vez TAUX1.
    ''' </summary>
    Private Shared Function Abrir(Of T As Form)(Opcion As Func(Of MdiPrincipal, ToolStripMenuItem)) As T
        ' The menu item is taken from the MdiPrincipal that Inicio returns, so it is clicked with
        ' TAUX1 already selected.
        Dim F = AbrirDesdeMenu(Of T)(Opcion(Inicio("TAUX1")))
        Inicio("TAUX1")
        Return F
    End Function

    Private Shared Sub Clic(F As Form, Boton As String)
        ' Controls.Find searches nested containers; indexing (0) throws if no control has that
        ' name, and DoEvents lets the click's queued UI work finish before the form is read.
        DirectCast(F.Controls.Find(Boton, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Fila(G As DataGridView, R As Integer, ParamArray Columnas() As String) As String
        ' CStr turns an empty cell into "", so two blank columns give "|", as the Ver/Revertir
        ' check on the opening row expects.
        Return String.Join("|", Columnas.Select(Function(C) CStr(G.Rows(R).Cells(C).Value)))
    End Function

    Private Shared Sub DobleClic(G As DataGridView, R As Integer, Columna As String)
        ' CurrentCell is set first so code reading the current row sees the clicked one;
        ' OnCellDoubleClick is protected, so reflection raises CellDoubleClick as a real
        ' double-click would.
        G.CurrentCell = G.Rows(R).Cells(Columna)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(G, {New DataGridViewCellEventArgs(G.Columns(Columna).Index, R)})
        Application.DoEvents()
    End Sub

    Private Function AbrirAuxiliar(Optional Sucursal As String = "TODAS") As frmAuxCuentasCTB
        ' Accounts 1101.01 to 2101.01, from day 3 to month end, for the given sucursal; day 2
        ' falls before the range, so póliza 3 ends up in the opening balance.
        Dim F = Abrir(Of frmAuxCuentasCTB)(Function(M) M.MnuAuxCuentasCTB)
        F.TxtCuentaInicial.Text = "1101.01"
        F.TxtCuentaFinal.Text = "2101.01"
        F.dpFechaIni.Value = Dia(3)
        ' Day 0 of the next month is the last day of this one; in December Month + 1 is 13, which
        ' DateSerial rolls into January of the next year, so the result is still 31 December.
        F.dpFechaFin.Value = DateSerial(Year(Hoy), Month(Hoy) + 1, 0)
        F.cboSucursal.Text = Sucursal
        Clic(F, "cmdRefrescar")
        Return F
    End Function

    <Fact>
    Public Sub AuxiliarDeCuentasConSaldoInicialMovimientosYTotalesPorSucursal()
        Dim F = AbrirAuxiliar()
        Dim Cols = {"ColOrden", "ColCuentaCtb", "ColSucursal", "ColNumeroDet", "ColDebe", "ColHaber", "ColSaldoActual"}
        ' Rows run by date, not by póliza number: 1 (day 5), 4 (day 10), 2 (day 20). For 1101.01
        ' the balance goes 1,000 + 100 = 1,100, then +500, +50 and -200 to 1,450; for 2101.01 the
        ' -300 shows as 300, the day-2 credit of 100 makes 400, then 900, 950 and 750.
        Dim Filas = Enumerable.Range(0, F.Grid.Rows.Count).Select(Function(R) Fila(F.Grid, R, Cols)).ToList()
        ' Ver/Revertir solo en las filas con póliza; el saldo inicial va teñido y el movimiento no.
        Assert.Equal({"|", "Ver|Revertir"}, {Fila(F.Grid, 0, "ColVerPoliza", "ColRevertirPoliza"), Fila(F.Grid, 1, "ColVerPoliza", "ColRevertirPoliza")})
        Assert.Equal({Drawing.Color.LightCyan, Drawing.Color.Empty}, {F.Grid.Rows(0).DefaultCellStyle.BackColor, F.Grid.Rows(1).DefaultCellStyle.BackColor})
        ' Saldo inicial = saldo del mes anterior + la póliza del día 2; las acreedoras en positivo; la del T2 entra con TODAS.
        Assert.Equal({"0|1101.01|||0.00|0.00|1,100.00", "1|1101.01|T1|1|500.00|0.00|1,600.00", "1|1101.01|T2|4|50.00|0.00|1,650.00",
                      "1|1101.01|T1|2|0.00|200.00|1,450.00", "2|1101.01|||550.00|200.00|1,450.00",
                      "0|2101.01|||0.00|0.00|400.00", "1|2101.01|T1|1|0.00|500.00|900.00", "1|2101.01|T2|4|0.00|50.00|950.00",
                      "1|2101.01|T1|2|200.00|0.00|750.00", "2|2101.01|||200.00|550.00|750.00"}, Filas)
        F.Close()

        ' With T1 only, póliza 4 of T2 drops out: 1,100 + 500 - 200 leaves 1,400 on row 3, which
        ' is now the 1101.01 total row.
        F = AbrirAuxiliar("T1")
        Assert.Equal("1,400.00", CStr(F.Grid.Rows(3).Cells("ColSaldoActual").Value))
        ' Rows 1 and 2 are pólizas 1 and 2, both from T1.
        Assert.Equal("T1|T1", Fila(F.Grid, 1, "ColSucursal") & "|" & Fila(F.Grid, 2, "ColSucursal"))
        F.Close()
    End Sub

    <Fact>
    Public Sub AuxiliarDeCuentasAlAbrirConCuentaYaEscritaConservaLaConsulta()
        ' The account is typed into the form's default instance before the menu opens it; the grid
        ' is expected filled without a refresh click, with row 4 at 1,450, the 1101.01 closing
        ' balance.
        elraVia.My.MyProject.Forms.frmAuxCuentasCTB.TxtCuentaInicial.Text = "1101.01"
        Dim F = Abrir(Of frmAuxCuentasCTB)(Function(M) M.MnuAuxCuentasCTB)
        Assert.Equal("1,450.00", CStr(F.Grid.Rows(4).Cells("ColSaldoActual").Value))
        F.Close()
    End Sub

    <Fact>
    Public Sub AuxiliarDeCuentasEligeCuentasEscribiendoYConElCatalogo()
        Dim F = Abrir(Of frmAuxCuentasCTB)(Function(M) M.MnuAuxCuentasCTB)
        F.TxtCuentaInicial.Text = "1101.01"
        ' OnLostFocus is protected, so reflection raises LostFocus as leaving the box would; that
        ' is when the account name is looked up.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.TxtCuentaInicial, {EventArgs.Empty})
        Assert.Equal("CAJA GENERAL", F.TxtNombreCuentaInicial.Text)
        ' The action is queued before the click so Ayuda's timer can fill the selector once it is
        ' visible; it filters by name and accepts the first row.
        AlAbrir(Of FrmSelCuentaContable)(Sub(S)
                                             S.txtFiltro.Text = "PROVEEDORES"
                                             S.Grid.CurrentCell = S.Grid.Rows(0).Cells(0)
                                             S.CmdAceptar.PerformClick()
                                         End Sub)
        ' BtnBuscaCuenta2 fills the final account and its name from the selector.
        Clic(F, "BtnBuscaCuenta2")
        Assert.Equal("2101.01|PROVEEDORES", F.TxtCuentaFinal.Text & "|" & F.TxtNombreCuentaFinal.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub AuxiliarDeCuentasAbrePolizaYLaRegresaACaptura()
        Dim F = AbrirAuxiliar()
        ' Row 1 is póliza 1 (day 5); the viewer shows both of its renglones, and renglón 1 was
        ' written to 1101.01, hence CAJA GENERAL on row 0.
        DobleClic(F.Grid, 1, "ColVerPoliza")
        Dim V = elraVia.My.MyProject.Forms.frmVerPoliza
        Assert.Equal("TAUX1-D-1|D|1|2", V.Txt_Poliza.Text & "|" & V.TxtSerie.Text & "|" & V.TxtNumero.Text & "|" & V.Grid.Rows.Count)
        Assert.Equal("CAJA GENERAL", CStr(V.Grid.Rows(0).Cells("Nombre").Value))
        V.Close()

        ' Revertir la póliza 2 (día 20): queda pendiente en captura y el auxiliar se refresca sin ella.
        Dim Numero As String = ""
        ' The copy dialog shows the póliza number padded to six digits, captured here as "000002".
        AlAbrir(Of frmCtbCopiarPoliza)(Sub(C)
                                           Numero = C.TxtNumero0.Text
                                           ' Después del tic del reloj, para que el MsgBox que sigue tenga quién lo conteste.
                                           C.BeginInvoke(New Action(Sub() C.CmdAceptar.PerformClick()))
                                       End Sub)
        ' Queued answers are used strictly in order, so this OK can only answer the message box
        ' after the copy dialog has been handled.
        Responder(DialogResult.OK)
        ' Row 3 is póliza 2, the last movement of 1101.01.
        DobleClic(F.Grid, 3, "ColRevertirPoliza")
        Assert.Equal("000002", Numero)
        Assert.Equal("La Poliza Se Regreso a Captura Correctamente", Mensajes.Single())
        ' Once the balances are rebuilt, the opening for 1101.01 is only póliza 3's 100, so 100 +
        ' 500 + 50 = 650, and row 3 is now the total row.
        Assert.Equal(0L, CLng(Sql("Select Count(*) From PolizasDet Where Poliza = 'TAUX1-D-2'")))
        ' The header returns with estatus AGREGAR, its 2 renglones and its concept; the next check
        ' finds both renglones in PolizasCapturaDet.
        Assert.Equal("AGREGAR|2|POLIZA 2", Sql("Select Estatus || '|' || Renglones || '|' || Concepto From PolizasCaptura Where Poliza = 'TAUX1-D-2'"))
        Assert.Equal(2L, CLng(Sql("Select Count(*) From PolizasCapturaDet Where Poliza = 'TAUX1-D-2'")))
        ' CtbSaldos se rehízo desde PolizasDet: sin la póliza 2 ni el saldo anterior puesto a mano (1,000).
        Assert.Equal("650.00", CStr(F.Grid.Rows(3).Cells("ColSaldoActual").Value))
        F.Close()
    End Sub

    <Fact>
    Public Sub AuxiliarDeCuentasRevertirDejaLosSaldosSinLaPoliza()
        ' Octubre de 2025: D-11 (día 5, 5,000) y D-12 (día 20, 2,000), de caja a proveedores, con su saldo en CtbSaldos.
        For Each P In {"11|5|5000", "12|20|2000"}
            ' Each entry is número|día|importe for October 2025; renglón 1 debits 1101.01 and
            ' renglón 2 credits 2101.01.
            Dim V = P.Split("|"c)
            For R = 1 To 2
                Sql("Insert Into PolizasDet (id_empresa, id_sucursal, Fecha, Serie, Numero, Poliza, Renglon, id_cuentactb, Concepto, Referencia, Debe, Haber) " &
                    "Values ('TAUX1', 'T1', @p0, 'D', @p1, @p2, @p3, @p4, 'OCTUBRE', '', @p5, @p6)",
                    New Date(2025, 10, CInt(V(1))), CInt(V(0)), "TAUX1-D-" & V(0), R, If(R = 1, "1101.01", "2101.01"), If(R = 1, CDec(V(2)), 0D), If(R = 1, 0D, CDec(V(2))))
            Next
        Next
        ' The stored October debit and balance, 7,000, equal 5,000 + 2,000, so they include both
        ' pólizas before the revert.
        Sql("Insert Into CtbSaldos (id_empresa, id_sucursal, id_cuentactb, ejercicio, debe_oct, saldo_oct) Values ('TAUX1', 'T1', '1101.01', 2025, 7000, 7000)")
        ' Opens the auxiliary for 1101.01 alone over the given range, with the form's default
        ' sucursal.
        Dim Auxiliar = Function(Desde As Date, Hasta As Date)
                           Dim A = Abrir(Of frmAuxCuentasCTB)(Function(M) M.MnuAuxCuentasCTB)
                           A.TxtCuentaInicial.Text = "1101.01" : A.TxtCuentaFinal.Text = "1101.01"
                           A.dpFechaIni.Value = Desde : A.dpFechaFin.Value = Hasta
                           Clic(A, "cmdRefrescar")
                           Return A
                       End Function
        ' Row 0 is the opening balance, so row 1 is D-11 on day 5, the póliza reverted below.
        Dim F = Auxiliar(#10/1/2025#, #10/31/2025#)
        ' As in the earlier revert, the dialog's accept is posted with BeginInvoke and the queued
        ' OK answers the confirmation that follows.
        AlAbrir(Of frmCtbCopiarPoliza)(Sub(C) C.BeginInvoke(New Action(Sub() C.CmdAceptar.PerformClick())))
        Responder(DialogResult.OK)
        DobleClic(F.Grid, 1, "ColRevertirPoliza")
        Assert.Equal("La Poliza Se Regreso a Captura Correctamente", Mensajes.Single())
        F.Close()
        ' November's opening is what October leaves: 2,000 from D-12 alone, rather than the 7,000
        ' stored by hand.
        F = Auxiliar(#11/1/2025#, #11/30/2025#)
        Assert.Equal("0|1101.01|2,000.00", Fila(F.Grid, 0, "ColOrden", "ColCuentaCtb", "ColSaldoActual"))
        F.Close()
    End Sub

    <Fact>
    Public Sub AuxiliarDeCuentasReporteYExportacion()
        Dim F = AbrirAuxiliar()
        Clic(F, "BtnReporte")
        Dim R = Application.OpenForms.OfType(Of FrmReporte)().Last()
        Assert.Equal("rptAuxiliarCuenta.rpt", R.Visor.ReportName)
        ' The report table has the same 10 rows as the grid: an opening, three movements and a
        ' total for each of the two accounts.
        Assert.Equal(10, R.Visor.ShownTable.Rows.Count)
        Assert.Contains("AUXILIARES SA", String.Join(";", R.Visor.FormulaList.Items.Cast(Of Object)()))
        R.Close()

        ' Yes answers the export question and OK the message that reports the file; Mensajes(1) is
        ' that second text, and the path is what follows its first ": ".
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Assert.True(IO.File.Exists(Archivo))
        F.Close()
    End Sub

    Private Function AbrirMayor(SoloSaldo As Boolean) As frmAuxMayorCtb
        Dim F = Abrir(Of frmAuxMayorCtb)(Function(M) M.MnuAuxMayorCtb)
        ' The mayor is queried by ejercicio and by month written with two digits, e.g. "03".
        F.CboEjercicioConsulta.Text = CStr(Year(Hoy))
        F.CboMesConsulta.Text = Format(Month(Hoy), "00")
        F.Chk_SoloSaldo.Checked = SoloSaldo
        Clic(F, "cmdRefrescar")
        Return F
    End Function

    <Fact>
    Public Sub AuxiliarDeMayorDelMesConYSinSoloSaldosYSuReporte()
        Dim F = AbrirMayor(False)
        ' For 2101.01 the -300 opening shows as 300, the net is 500 - 200 = 300 and the credit
        ' balance 600. The total adds 1101.01, 1101.02 and 2101.01 only: 1,000 + 0 + 300 = 1,300
        ' opening, 600 + 200 = 800 debe, 200 + 500 = 700 haber.
        Dim Filas = Enumerable.Range(0, F.Grid.Rows.Count).Select(Function(R) Fila(F.Grid, R, "ColCuentaCtb", "ColSaldoAnterior", "ColDebeDelMes", "ColHaberDelMes", "ColMovimientoNeto", "ColSaldoDeudor", "ColSaldoAcreedor")).ToList()
        ' Las cuentas acreedoras muestran sus saldos en positivo; el total suma solo las afectables.
        Assert.Equal({"1101|1,000.00|600.00|200.00|400.00|1,400.00|0.00", "1101.01|1,000.00|600.00|200.00|400.00|1,400.00|0.00",
                      "1101.02|0.00|0.00|0.00|0.00|0.00|0.00", "2101.01|300.00|200.00|500.00|300.00|0.00|600.00",
                      "TOTAL :|1,300.00|800.00|700.00|700.00|1,400.00|600.00"}, Filas)
        F.Close()

        ' With only balances, 1101.02, all zeros, drops out, leaving 1101, 1101.01, 2101.01 and
        ' the total row.
        F = AbrirMayor(True)
        Assert.DoesNotContain("1101.02", Enumerable.Range(0, F.Grid.Rows.Count).Select(Function(R) CStr(F.Grid.Rows(R).Cells(0).Value)))
        Assert.Equal(4, F.Grid.Rows.Count)
        Clic(F, "BtnReporte")
        Dim Rp = Application.OpenForms.OfType(Of FrmReporte)().Last()
        ' The report table has 3 rows to the grid's 4 and its row 2 is 2101.01, so the TOTAL row
        ' is not in it.
        Assert.Equal("rptAuxiliarMayor.rpt|3", Rp.Visor.ReportName & "|" & Rp.Visor.ShownTable.Rows.Count)
        Assert.Equal("2101.01|PROVEEDORES|600.00", String.Join("|", Rp.Visor.ShownTable.Rows(2)("Id_CuentaCtb"), Rp.Visor.ShownTable.Rows(2)("Nombre"), Rp.Visor.ShownTable.Rows(2)("SaldoAcreedor")))
        Rp.Close()
        F.Close()
    End Sub

    ''' <summary>
    ''' Facturas propias (UUID TAUX...): número, fecha con hora, serie, folio, emisor, receptor, tipo, renglones.
    ''' </summary>
    Private Function AbrirFacturas() As frmFacturasEmitidas
        ' Detail rows are deleted before their headers, both matched by the TAUX prefix every
        ' invoice UUID here starts with.
        Sql("Delete From XmlRecibidosDet Where UUID Like 'TAUX%'")
        Sql("Delete From XmlRecibidos Where UUID Like 'TAUX%'")
        ' Each entry is número|day offset and hour|serie|folio|RFC emisor|RFC
        ' receptor|tipo|renglones.
        For Each X In {"1|-5 10:30|A|101|TAE010101AA1|TAU010101AA1|ingreso|2", "2|0 18:00|B|202|TBE010101BB2|TAU010101AA1|egreso|1",
                       "3|-3 09:00|A|303|TAE010101AA1|XAXX010101000|traslado|1"}
            Dim V = X.Split("|"c)
            ' For "-5 10:30" the date is five days before today at 10:30; "0 18:00" is today at
            ' 18:00.
            Dim Fecha As Date = Hoy.AddDays(CInt(V(1).Split(" "c)(0))) + TimeSpan.Parse(V(1).Split(" "c)(1))
            ' The invoice number is appended to fixed text, so the UUIDs differ only in their last
            ' character.
            Dim Uuid = "TAUX0000-0000-0000-0000-00000000000" & V(0)
            ' @p1 is used twice, so the invoice and stamping dates are equal.
            Sql("Insert Into XmlRecibidos (UUID, FechaFact, FechaTimbrado, Version, serie, Folio, RfcEmisor, NombreEmisor, RfcReceptor, NombreReceptor, tipoDeComprobante, subtotal, total) " &
                "Values (@p0, @p1, @p1, '3.2', @p2, @p3, @p4, 'EMISOR', @p5, 'RECEPTOR', @p6, 100, 116)", Uuid, Fecha, V(2), V(3), V(4), V(5), V(6))
            ' One XmlRecibidosDet row per renglón; ColConceptos shows that count, e.g. 101/2.
            For R = 1 To CInt(V(7))
                Sql("Insert Into XmlRecibidosDet (UUID) Values (@p0)", Uuid)
            Next
        Next
        Return Abrir(Of frmFacturasEmitidas)(Function(M) M.MnuFacturasEmitidas)
    End Function

    ''' <summary>
    ''' Sets every filter, refreshes and returns "folio/conceptos" for each grid row,
    ''' space-separated; Desde counts days back from today, 30 by default, which covers all three
    ''' invoices.
    ''' </summary>
    Private Shared Function Consulta(F As frmFacturasEmitidas, Tipo As String, Emisor As String, Optional Receptor As String = "TODOS",
                                     Optional Serie As String = "", Optional Folio As String = "", Optional Desde As Integer = -30) As String
        F.CboTipoComprobanteConsulta.Text = Tipo
        F.cboRfcEmisorConsulta.Text = Emisor
        F.CboRfcReceptorConsulta.Text = Receptor
        F.CboSerieConsulta.Text = Serie
        F.TxtFolioConsulta.Text = Folio
        F.DpFechaIni.Value = Hoy.AddDays(Desde)
        Clic(F, "cmdRefrescar")
        Return String.Join(" ", Enumerable.Range(0, F.Grid.Rows.Count).Select(Function(R) CStr(F.Grid.Rows(R).Cells("ColFolio").Value) & "/" & CStr(F.Grid.Rows(R).Cells("ColConceptos").Value)))
    End Function

    <Fact>
    Public Sub FacturasConCadaFiltro()
        Dim F = AbrirFacturas()
        Assert.Equal("TODOS", CStr(F.CboRfcReceptorConsulta.Items(0)))
        Assert.Contains("TAU010101AA1", F.CboRfcReceptorConsulta.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        ' Con dos o más renglones se agrega al final el renglón amarillo vacío.
        Assert.Equal("101/2 303/1 /", Consulta(F, "TODOS", "TAE010101AA1"))
        ' Tipo TRASLADO with the partial RFC "TAE" leaves only 303.
        Assert.Equal("303/1", Consulta(F, "TRASLADO", "TAE"))
        ' Receptor "XAXX" matches only 303's XAXX010101000.
        Assert.Equal("303/1", Consulta(F, "TODOS", "TAE010101AA1", "XAXX"))
        Assert.Equal("101/2", Consulta(F, "TODOS", "TAE010101AA1", Serie:="A", Folio:="101"))
        ' From 4 days back, 101 (5 days back) drops out and 303 (3 days back) stays.
        Assert.Equal("303/1", Consulta(F, "TODOS", "TAE010101AA1", Desde:=-4))
        ' La factura de hoy a las 18:00 entra con la fecha final de hoy; el tipo se compara sin importar mayúsculas.
        Assert.Equal("202/1", Consulta(F, "EGRESO", "TBE010101BB2", "TAU010101AA1"))
        ' No match gives an empty string; the blank row appears only with two or more rows.
        Assert.Equal("", Consulta(F, "TODOS", "TAE010101AA1", Folio:="999"))
        F.Close()
    End Sub

    <Fact>
    Public Sub FacturasExportaYSale()
        Dim F = AbrirFacturas()
        Consulta(F, "TODOS", "TAE010101AA1")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        ' The path is taken the same way as in the first export.
        Assert.True(IO.File.Exists(Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)))
        Clic(F, "CmdSalir")
        ' CmdSalir closes the form, leaving it disposed.
        Assert.True(F.IsDisposed)
    End Sub
End Class
