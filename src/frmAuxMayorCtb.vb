''' <summary>
''' Shows an accounting ledger summary for the current company: one row per account for a chosen
''' month and fiscal year, with the previous balance, the month's debits and credits, the net
''' movement and the current balance. EstableceSql builds the balance query from the account range,
''' the month and year combos and the only-with-balance checkbox. RellenaGrid sends it to the grid
''' with a totals row. GeneraReporteAuxiliarMayor fills the form-level DtAuxiliarMayor table with
''' it, and BtnReporte_Click binds that table to a Crystal report. Both readers run over the shared
''' Glb_cnnServer connection and flip signs in the same way, by the account's nature.
''' </summary>
Public Class frmAuxMayorCtb

    Dim Id_Empresa As String
    Dim Empresa As String
    Dim CtaInicial As String
    Dim CtaFinal As String
    Dim Periodo As String
    Dim Ejercicio As Integer
    Dim Mes As Integer
    Dim Columna As Integer
    Dim I As Integer
    ''' <summary>
    ''' Typed table shared by the report path. GeneraReporteAuxiliarMayor clears and refills it, and
    ''' BtnReporte_Click then passes it to the report as its data source.
    ''' </summary>
    Dim DtAuxiliarMayor As New dsContabilidad.rptAuxiliarMayorDataTable
    ''' <summary>
    ''' Scratch row that GeneraReporteAuxiliarMayor reuses for each record before adding it to
    ''' DtAuxiliarMayor.
    ''' </summary>
    Dim rowTemp As DataRow
    ''' <summary>
    ''' Columns are looked up by name, so renaming a grid column makes this throw on load. The six
    ''' amount columns are right-aligned so the formatted numbers line up.
    ''' </summary>
    Private Sub FormateaGrid()
        'Some Styles to Grid Columns
        Grid.Columns("ColCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNombreCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColDebeDelMes").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColHaberDelMes").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColMovimientoNeto").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoAcreedor").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoAnterior").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoDeudor").DefaultCellStyle.BackColor = Color.Yellow

        'Columns Aligment
        Grid.Columns("ColDebeDelMes").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColHaberDelMes").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColMovimientoNeto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoAcreedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoAnterior").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoDeudor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'Grid Font
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    Private Sub frmAuxMayorCtb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()
        ' Adds the four years before the current one, so in 2024 the items are 2023 down to 2020.
        ' The current year is then only typed into the combo's text, not added as an item.
        For I As Integer = 1 To 4
            CboEjercicioConsulta.Items.Add(Year(Date.Today()) - I)
        Next
        CboEjercicioConsulta.Text = Year(Date.Today())
        ' Two-digit month such as "03". EstableceSql parses it with CInt, so the padding does not
        ' matter there.
        CboMesConsulta.Text = Format(Month(Date.Today), "00")


    End Sub

    Private Sub frmAuxMayorCtb_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error raised by the height assignment is ignored, so resizing never interrupts the
        ' form.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
    End Sub
    ''' <summary>
    ''' Returns the balance query used by both the grid and the report. It reads the form controls
    ''' each time and also updates the CtaInicial, CtaFinal and Ejercicio fields as it goes.
    ''' </summary>
    Private Function EstableceSql() As String

        CtaInicial = Trim(TxtCuentaInicial.Text)
        CtaFinal = Trim(TxtCuentaFinal.Text)
        ' Upper bound of the account range. Nines are appended and the result cut to 20
        ' characters, so a final account "1105" becomes "1105" followed by sixteen 9s. A string
        ' comparison then includes every sub-account that starts with 1105. A blank final account
        ' becomes nineteen 9s.
        Dim CtaFinalU = CtaFinal & "9999999999999999999"
        CtaFinalU = Mid(CtaFinalU, 1, 20)

        ' The month number selects which monthly columns are read. January has no previous month,
        ' so its opening balance comes from the "ant" suffix column (Saldo_ant) instead of a
        ' month-named one.
        Dim Mes = CInt(Trim(CboMesConsulta.Text))
        Dim MesAnterior As Integer = Mes - 1
        Dim mesc As String = LCase(pubMesCorto(Mes))
        Dim mesa As String
        If MesAnterior = 0 Then
            mesa = "ant"
        Else
            mesa = LCase(pubMesCorto(MesAnterior))
        End If

        ' Implicit conversion from the combo text. A non-numeric year fails here, which is why the
        ' refresh handler resets it first.
        Ejercicio = Trim(CboEjercicioConsulta.Text)

        Dim FechaIni As String = "01/" & Mes & "/" & Trim(Ejercicio)
        Dim FechaFin As String = pubUltDiaMes(CDate(FechaIni)) & "/" & Mes & "/" & Trim(Ejercicio)

        Dim Sql As String

        ' Joins accounts with their yearly balance row for the current company and year.
        ' Movto_Neto is computed as debits minus credits of the selected month. The company id and
        ' the account bounds have their quotes doubled; the month suffixes and the year are
        ' inserted as they are.
        Sql = " Select                          "
        Sql = Sql & " C.id_cuentactb,           "
        Sql = Sql & " C.id_mayor,               "
        Sql = Sql & " C.nombre,                 "
        Sql = Sql & " C.naturaleza,             "
        Sql = Sql & " C.nivel,                  "
        Sql = Sql & " C.afectable,              "
        Sql = Sql & " Saldo_" & Trim(mesa) & " AS saldo_ant,     "
        Sql = Sql & " Debe_" & Trim(mesc) & " AS debe_mes,       "
        Sql = Sql & " Haber_" & Trim(mesc) & " AS haber_mes,     "
        Sql = Sql & " Debe_" & Trim(mesc) & " - haber_" & Trim(mesc) & " As Movto_Neto, "
        Sql = Sql & " Saldo_" & Trim(mesc) & " AS saldo_act      "
        Sql = Sql & " From CuentasCtb C, CtbSaldos S                "
        Sql = Sql & " Where S.id_cuentactb = C.id_Cuentactb         "
        Sql = Sql & " And S.id_empresa = '" & Replace(Trim(NetVariables.Glb_Id_Empresa), "'", "''") & "'    "
        Sql = Sql & " And C.id_empresa = '" & Replace(Trim(NetVariables.Glb_Id_Empresa), "'", "''") & "'    "
        Sql = Sql & " And S.ejercicio  = '" & Trim(Ejercicio) & "'  "

        ' The range filter applies only when an initial account is given. A final account without
        ' an initial one is ignored.
        If Len(Trim(CtaInicial)) > 0 Then
            Sql = Sql & " And   S.id_cuentactb >= '" & Replace(Trim(CtaInicial), "'", "''") & "'    "
            Sql = Sql & " And   S.id_cuentactb <= '" & Replace(Trim(CtaFinalU), "'", "''") & "'     "
        End If

        ' Keeps only accounts where at least one of previous balance, month debits, month credits
        ' or current balance is nonzero.
        If Chk_SoloSaldo.Checked = True Then
            Sql = Sql & " And (saldo_" & Trim(mesa) & " <> 0                 "
            Sql = Sql & " Or   debe_" & Trim(mesc) & " <> 0                  "
            Sql = Sql & " Or   haber_" & Trim(mesc) & " <> 0                 "
            Sql = Sql & " Or   saldo_" & Trim(mesc) & " <> 0 )               "
        End If

        Sql = Sql & " Order By C.id_Cuentactb                       "

        Return Sql

    End Function
    ''' <summary>
    ''' Builds a detail query over journal lines (PolizasDet) joined to their accounts for one
    ''' company. It uses the same account-range rule as EstableceSql, limits rows to a date window
    ''' and orders them by account, date, series and number.
    ''' </summary>
    Private Function EstableceSql1() As String

        CtaInicial = Trim(TxtCuentaInicial.Text)
        CtaFinal = Trim(TxtCuentaFinal.Text)
        Dim CtaFinalU = CtaFinal & "9999999999999999999"
        CtaFinalU = Mid(CtaFinalU, 1, 20)

        Dim MesConsulta = CInt(CboMesConsulta.Text)
        Dim mes_ant = MesConsulta - 1
        Dim mesc As String = LCase(pubMesCorto(MesConsulta))
        Dim mesa As String
        If mes_ant = 0 Then
            mesa = "ant"
        Else
            mesa = LCase(pubMesCorto(mes_ant))
        End If

        Dim al1 As String
        Dim al2 As String

        al1 = Ejercicio & "/" & Mes & "/01"
        al2 = pubUltDiaMes(CDate(al1)) & "/" & Mes & "/" & Ejercicio

        Dim sql As String = ""
        sql = sql & " Select               "
        sql = sql & " C.id_mayor,         "
        sql = sql & " PD.id_cuentactb,    "
        sql = sql & " ' ' As nombre,      "
        sql = sql & " 0 as saldo_ant,     "
        sql = sql & " PD.fecha,           "
        sql = sql & " PD.serie,           "
        sql = sql & " PD.numero,          "
        sql = sql & " PD.poliza,          "
        sql = sql & " PD.concepto,        "
        sql = sql & " PD.debe,            "
        sql = sql & " PD.haber,           "
        sql = sql & " PD.renglon,         "
        sql = sql & " PD.referencia       "
        sql = sql & " From CuentasCtb C, PolizasDet PD                    "
        sql = sql & " Where C.id_cuentactb = PD.id_cuentactb              "
        sql = sql & " And C.id_empresa   = PD.id_empresa                  "
        sql = sql & " And PD.id_empresa = '" & Replace(Trim(Empresa), "'", "''") & "'         "

        If Len(Trim(CtaInicial)) > 0 Then
            sql = sql & " And   PD.id_cuentactb >= '" & Replace(Trim(CtaInicial), "'", "''") & "' "
            sql = sql & " And   PD.id_cuentactb <= '" & Replace(CtaFinalU, "'", "''") & "'        "
        End If
        sql = sql & " And PD.fecha >= '" & Trim(al1) & "'          "
        sql = sql & " And PD.fecha <= '" & Trim(al2) & "'            "
        sql = sql & " Order By PD.id_Cuentactb, PD.Fecha,                 "
        sql = sql & " PD.Serie, PD.Numero                                 "
        Return sql

    End Function
    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        ' On a non-numeric year it warns and resets the year to the current one, then still
        ' refreshes using that reset year.
        If Not IsNumeric(CboEjercicioConsulta.Text) Then
            MsgBox("El Ejercicio Seleccionado Es Incorrecto, Verifica la Informacion", MsgBoxStyle.Information, "Ejercicio Incorrecto")
            CboEjercicioConsulta.Text = Year(Date.Today)
            CboEjercicioConsulta.Focus()
        End If

        RellenaGrid()

    End Sub
    ''' <summary>
    ''' Any runtime error jumps to L0, which closes the reader if it was opened, restores the cursor
    ''' and shows the error text.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Me.Cursor = Cursors.WaitCursor
        Dim I As Integer
        Dim MovtoNeto As Decimal
        Dim SaldoAnt As Decimal
        Dim SaldoAct As Decimal
        Dim SaldoDeudor As Decimal
        Dim SaldoAcreedor As Decimal
        Dim SumaSaldoAnt As Decimal = 0.0
        Dim SumaMovtoNeto As Decimal = 0.0
        Dim SumaDebeMes As Decimal = 0.0
        Dim SumaHaberMes As Decimal = 0.0
        Dim SumaSaldoAct As Decimal = 0.0
        Dim SumaSaldoAcreedor As Decimal = 0.0

        Dim SQL As String

        ' Clears earlier results so a refresh never appends to the previous listing.
        Grid.Rows.Clear()
        I = 0
        Barra.Value = 0
        SQL = EstableceSql()

        Dim oCmd As New SqlClient.SqlCommand(SQL, Glb_cnnServer)
        Dim oDrT As SqlClient.SqlDataReader = oCmd.ExecuteReader
        If oDrT.HasRows Then
            While oDrT.Read
                ' Debit-nature accounts (nature starting with "D") keep the stored signs and show
                ' the current balance in the debit column. All others flip signs and move the
                ' current balance to the creditor column. Example: a credit account with Saldo_act
                ' -500 and debits 100, credits 300 shows a creditor balance of 500, a debit
                ' balance of 0 and a net movement of 200.
                If Mid(UCase(oDrT("Naturaleza")), 1, 1) = "D" Then
                    SaldoAnt = oDrT("Saldo_ant")
                    SaldoAct = oDrT("Saldo_act")
                    SaldoAcreedor = 0.0
                    MovtoNeto = oDrT("Movto_neto")
                Else
                    SaldoAnt = oDrT("Saldo_ant") * -1
                    SaldoAct = 0.0
                    SaldoAcreedor = oDrT("Saldo_act") * -1
                    MovtoNeto = oDrT("Movto_neto") * -1
                End If
                ' Cells in grid column order: account, name, previous balance, debits, credits,
                ' net movement, debit balance, credit balance. The values are formatted strings,
                ' not numbers.
                Grid.Rows.Add(Trim(oDrT("Id_cuentactb")), Trim(oDrT("Nombre")), _
                              FormatNumber(SaldoAnt, 2), FormatNumber(oDrT("Debe_mes"), 2), _
                              FormatNumber(oDrT("Haber_mes"), 2), FormatNumber(MovtoNeto, 2), _
                              FormatNumber(SaldoAct, 2), _
                              FormatNumber(SaldoAcreedor, 2))

                ' Cells 6 and 7 (the two balance columns) turn pink when negative, meaning the
                ' balance runs against the account's nature.
                If SaldoAct < 0 Then Grid.Rows(Grid.Rows.Count - 1).Cells(6).Style.BackColor = Color.LightPink
                If SaldoAcreedor < 0 Then Grid.Rows(Grid.Rows.Count - 1).Cells(7).Style.BackColor = Color.LightPink

                'Guarda las Sumas
                If LCase(Mid(oDrT("afectable"), 1, 1)) = "s" Then
                    SumaSaldoAnt = SumaSaldoAnt + SaldoAnt
                    SumaDebeMes = SumaDebeMes + oDrT("debe_mes")
                    SumaHaberMes = SumaHaberMes + oDrT("haber_mes")
                    SumaMovtoNeto = SumaMovtoNeto + MovtoNeto
                    SumaSaldoAct = SumaSaldoAct + SaldoAct
                    SumaSaldoAcreedor = SumaSaldoAcreedor + SaldoAcreedor
                End If
                I = I + 1
                ' The total row count is not known in advance, so the maximum grows one step ahead
                ' of each value update.
                Barra.Maximum = I
                Barra.Value = Barra.Value + 1

            End While
        Else
            ' The cursor is restored before the message box. Execution still falls through, so a
            ' zero totals row is added below.
            Me.Cursor = Cursors.Default
            MsgBox("No se Encontraron Registros de los Saldos Contables", MsgBoxStyle.Information, "Búsqueda de Saldos Contables")
        End If

        Barra.Value = Barra.Maximum
        ' The totals row is always appended, even when no rows were read, and is tinted light
        ' cyan.
        Grid.Rows.Add("TOTAL :", "", _
                      FormatNumber(SumaSaldoAnt, 2), FormatNumber(SumaDebeMes, 2), _
                      FormatNumber(SumaHaberMes, 2), FormatNumber(SumaMovtoNeto, 2), _
                      FormatNumber(SumaSaldoAct, 2), FormatNumber(SumaSaldoAcreedor, 2))
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan

        Me.Text = "Auxiliar de Mayor De : " & NombreMes(CboMesConsulta.Text) & " Del " & Trim(CboEjercicioConsulta.Text) & ""

        Me.Cursor = Cursors.Default

        ' The reader must be closed before the shared connection can run another command. Neither
        ' exit path returns with it still open.
        oDrT.Close()
        oDrT = Nothing
        oCmd = Nothing
        Exit Sub
L0:
        ' oDrT is Nothing when ExecuteReader itself failed, hence the check.
        If Not oDrT Is Nothing Then oDrT.Close()
        oDrT = Nothing
        oCmd = Nothing

        Me.Cursor = Cursors.Default

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub BtnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReporte.Click
        ' The viewer opens only when the table was filled, meaning at least one row was read and
        ' no error occurred. With no rows nothing happens and no message is shown.
        If GeneraReporteAuxiliarMayor() = True Then

            Dim Frm As New FrmReporte
            NombreReporteCrystal = "rptAuxiliarMayor.rpt"
            ' The report file is loaded from GlbRutaAccesoReportes, in a subfolder named after the
            ' application title.
            Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
            Reporte.SetDataSource(DtAuxiliarMayor)
            ' The formula text is wrapped in single quotes so Crystal evaluates it as a string
            ' literal.
            Reporte.DataDefinition.FormulaFields("Periodo").Text = "'Auxiliar de Mayor De : " & NombreMes(CboMesConsulta.Text) & " Del " & Trim(CboEjercicioConsulta.Text) & "'"
            Frm.Text = "Auxiliar de Mayor De : " & NombreMes(CboMesConsulta.Text) & " Del " & Trim(CboEjercicioConsulta.Text) & ""
            Frm.Visor.ReportSource = Reporte
            Frm.WindowState = FormWindowState.Maximized
            Frm.Show()
        End If
    End Sub
    ''' <summary>
    ''' Runs the same query with the same sign rule as RellenaGrid, but adds no totals or
    ''' highlighting. It returns True only when rows were read, and False after an error or an empty
    ''' result.
    ''' </summary>
    Private Function GeneraReporteAuxiliarMayor() As Boolean
        On Error GoTo L0
        Dim SQL As String
        SQL = EstableceSql()
        GeneraReporteAuxiliarMayor = False
        Dim MovtoNeto As Decimal
        Dim SaldoAnt As Decimal
        Dim SaldoAct As Decimal
        Dim SaldoDeudor As Decimal
        Dim SaldoAcreedor As Decimal

        Dim oCmd As New SqlClient.SqlCommand(SQL, Glb_cnnServer)
        Dim oDrT As SqlClient.SqlDataReader = oCmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        ' Cleared on every call so repeated report requests do not accumulate rows.
        DtAuxiliarMayor.Rows.Clear()
        If oDrT.HasRows Then
            While oDrT.Read
                If Mid(UCase(oDrT("Naturaleza")), 1, 1) = "D" Then
                    SaldoAnt = oDrT("Saldo_ant")
                    SaldoAct = oDrT("Saldo_act")
                    SaldoAcreedor = 0.0
                    MovtoNeto = oDrT("Movto_neto")
                Else
                    SaldoAnt = oDrT("Saldo_ant") * -1
                    SaldoAct = 0.0
                    SaldoAcreedor = oDrT("Saldo_act") * -1
                    MovtoNeto = oDrT("Movto_neto") * -1
                End If

                rowTemp = DtAuxiliarMayor.NewRow()
                rowTemp("Id_Mayor") = Trim(oDrT("id_Mayor"))
                rowTemp("Id_CuentaCtb") = Trim(oDrT("id_CuentaCtb"))
                rowTemp("Nombre") = Trim(oDrT("Nombre"))
                rowTemp("SaldoAnterior") = FormatNumber(SaldoAnt, 2)
                rowTemp("DebeDelMes") = FormatNumber(oDrT("Debe_Mes"), 2)
                rowTemp("HaberDelMes") = FormatNumber(oDrT("Haber_Mes"), 2)
                rowTemp("MovimientoNeto") = FormatNumber(MovtoNeto, 2)
                rowTemp("SaldoDeudor") = FormatNumber(SaldoAct, 2)
                rowTemp("SaldoAcreedor") = FormatNumber(SaldoAcreedor, 2)

                DtAuxiliarMayor.Rows.Add(rowTemp)

            End While
            GeneraReporteAuxiliarMayor = True

        End If

        Me.Cursor = Cursors.Default
        oDrT.Close()
        oCmd = Nothing
        oDrT = Nothing
        Exit Function
L0:
        Me.Cursor = Cursors.Default
        oCmd = Nothing
        If Not oDrT Is Nothing Then oDrT.Close()
        oDrT = Nothing
        GeneraReporteAuxiliarMayor = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReporteAuxiliarmayor )")

    End Function
  
    ''' <summary>
    ''' Silently replaces a non-numeric year with the current one when the combo loses focus.
    ''' </summary>
    Private Sub CboEjercicioConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboEjercicioConsulta.LostFocus
        If Not IsNumeric(CboEjercicioConsulta.Text) Then
            CboEjercicioConsulta.Text = Year(Date.Today)
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub TxtCuentaInicial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCuentaInicial.LostFocus
        ' Refreshes the displayed account name for whatever was typed, including blank input.
        TxtNombreCuentaInicial.Text = TraeNomCuentaCtb(Trim(NetVariables.Glb_Id_Empresa), Trim(TxtCuentaInicial.Text))
    End Sub

    Private Sub TxtCuentaFinal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCuentaFinal.LostFocus
        TxtNombreCuentaFinal.Text = TraeNomCuentaCtb(Trim(NetVariables.Glb_Id_Empresa), Trim(TxtCuentaFinal.Text))
    End Sub

    Private Sub BtnBuscaCuenta1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaCuenta1.Click
        ' Cleared before the dialog so that an empty value afterwards means no account was chosen
        ' and the textboxes stay unchanged.
        NumCuentaContable = ""
        ' Errors from the dialog or the name lookup are ignored for the rest of this handler.
        On Error Resume Next
        FrmSelCuentaContable.ShowDialog()
        If Trim(NumCuentaContable) <> "" Then
            TxtCuentaInicial.Text = NumCuentaContable
            TxtNombreCuentaInicial.Text = " " & TraeNomCuentaCtb(Trim(NetVariables.Glb_Id_Empresa), Trim(TxtCuentaInicial.Text))
            TxtCuentaFinal.Focus()
        End If
    End Sub

    Private Sub BtnBuscaCuenta2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaCuenta2.Click
        ' Same flow as the initial-account picker, but it fills the final account and then moves
        ' focus to the refresh button.
        NumCuentaContable = ""
        On Error Resume Next
        FrmSelCuentaContable.ShowDialog()
        If Trim(NumCuentaContable) <> "" Then
            TxtCuentaFinal.Text = NumCuentaContable
            TxtNombreCuentaFinal.Text = " " & TraeNomCuentaCtb(Trim(NetVariables.Glb_Id_Empresa), Trim(TxtCuentaFinal.Text))
            cmdRefrescar.Focus()
        End If
    End Sub


End Class
