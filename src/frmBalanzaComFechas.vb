' Builds a trial balance for a date range and shows it in a grid, a Crystal report or an Excel
' export. Refresh first reprocesses stored balances for each year the range touches. EstableceSql
' then writes the query, AgregaParametros binds its parameters, and RellenaGrid turns each row
' into signed opening, period and closing amounts and adds a total row. GeneraBalanzaComprobacion
' repeats that arithmetic into DtBalanzaComprobacion for the report, and the report button reads
' the totals it leaves in the shared total fields. EstableceSql must run before AgregaParametros
' and the per-row lookups because it sets CtaFinalF. Clicking the first grid column or the detail
' button opens a postable account in the auxiliary analysis form.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient.SqlConnection
Imports System.Data
Imports System.Data.DataSet
Imports elraVia.dsContabilidad
Imports System.Data.SqlClient
Imports System.Threading

Public Class frmBalanzaComFechas

#Region "Declaracion de Variables"
    ''' <summary>
    ''' Two-element array (indexes 0 and 1) of BalanzaCtas records that CargarCuentas fills.
    ''' </summary>
    Dim Cuentas(1) As BalanzaCtas
    Dim sql2 As String
    Dim SqlCriterio As String
    Dim Id_Empresa As String
    Dim Empresa As String
    Dim CtaInicial As String
    Dim CtaFinal As String
    Dim Periodo As String
    Dim Boton_Cancelar As Boolean
    Dim Accion As Integer
    Dim I As Integer
    Dim Ejercicio As Integer
    Dim Mes As Integer
    ''' <summary>
    ''' Running totals. RellenaGrid and GeneraBalanzaComprobacion reset and refill them, and
    ''' BtnReporte_Click reads them for the report's formula fields.
    ''' </summary>
    Dim TotSaldo_Ant As Decimal
    Dim TotDebe_Mes As Decimal
    Dim TotHaber_Mes As Decimal
    Dim TotMovto_Neto As Decimal
    Dim Tot_SaldoDeudor As Decimal
    Dim Tot_SaldoAcreedor As Decimal
    ''' <summary>
    ''' Per-row working values, recomputed for each row read and signed by the account's nature.
    ''' </summary>
    Dim SaldoDeudor As Decimal
    Dim SaldoAcreedor As Decimal
    Dim Movtoneto As Decimal
    Dim SaldoAnt As Decimal
    ''' <summary>
    ''' Typed table that GeneraBalanzaComprobacion refills and the Crystal report uses as its data
    ''' source.
    ''' </summary>
    Dim DtBalanzaComprobacion As New rptBalanzaComprobacionDataTable
    Dim rowTemp As DataRow
    Dim FechaAuxIni As String
    Dim FechaAuxFin As String
    Dim DiaAux As String
    Dim MesAux As String
    Dim AñoAux As String
    ''' <summary>
    ''' Upper account bound after padding. EstableceSql sets it, and AgregaParametros and the
    ''' DebeOHaberAcumulado lookups read it, so they must run after EstableceSql.
    ''' </summary>
    Dim CtaFinalF As String
    'Sucursal con que se piden los importes de una cuenta no afectable.
    Dim SucursalFila As String

    ''' <summary>
    ''' Entry point for the loading box. RellenaGrid builds a new Thread from it for each phase
    ''' because a Thread object can only be started once.
    ''' </summary>
    Dim procesoLoading As New ThreadStart(AddressOf Conexiones.MostrarBoxLoading)
    Dim hiloLoading As Thread


#End Region

#Region "Procedimientos"
    ''' <summary>
    ''' Tints the account identity columns pale yellow and the amount and Afectable columns yellow,
    ''' right-aligns the amounts and centers Afectable. The names must match the grid's designer
    ''' columns.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNombreCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColAfectable").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColDebeDelMes").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColHaberDelMes").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColMovimientoNeto").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoAcreedor").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoAnterior").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoDeudor").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColAfectable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDebeDelMes").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColHaberDelMes").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColMovimientoNeto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoAcreedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoAnterior").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoDeudor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Builds the trial-balance query for the chosen dates, level, branch and account range. It
    ''' returns one consolidated row per account (Opt 1, blank branch) and, when ChkIncluirSucursal
    ''' is checked, one row per branch (Opt 2). Both parts share the same filters and are joined to
    ''' CuentasCtb for name, level, nature and Afectable.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim MesNum As Integer
        Dim MesNumAnt As Integer
        Dim MesCorto As String
        Dim MesCortoAnt As String
        Dim Sql As String

        MesNum = DateAndTime.Month(dpFechaIni.Value)
        MesNumAnt = MesNum - 1
        MesCorto = LCase(pubMesCorto(MesNum))

        ' For a January start the prior balance comes from the Saldo_ant column. Otherwise it
        ' comes from the column named by pubMesCorto for the month before; a March start, for
        ' example, uses the short name for month 2.
        If MesNumAnt = 0 Then
            MesCortoAnt = "ant"
        Else
            MesCortoAnt = LCase(pubMesCorto(MesNumAnt))
        End If


        ' AñoAux drops to the previous year only for a January start, and it feeds FechaAuxIni.
        If UCase(Trim(MesCortoAnt)) = "ANT" Then
            AñoAux = DateAndTime.Year(dpFechaIni.Value) - 1
        Else
            AñoAux = DateAndTime.Year(dpFechaIni.Value)
        End If

        ' The typed upper account is padded with twenty 9s and cut to 20 characters so the "<="
        ' bound also takes in every subaccount under it. For example "1105" becomes
        ' "11059999999999999999", which sorts after "110501". A LIKE pattern (with "%") goes as typed.
        CtaFinalF = Trim(TxtCuentaFinal.Text) & "99999999999999999999"
        CtaFinalF = Mid(CtaFinalF, 1, 20)
        If InStr(TxtCuentaFinal.Text, "%") > 0 Then CtaFinalF = Trim(TxtCuentaFinal.Text)

        ' FechaAuxIni is the first day of the start month in AñoAux's year, and FechaAuxFin is the
        ' day before the start date.
        FechaAuxIni = AñoAux & "/" & DateAndTime.Month(dpFechaIni.Value) & "/" & "01"
        FechaAuxFin = Pub_FechayHora_Str(DateAdd(DateInterval.Day, -1, dpFechaIni.Value), 2)

        Sql = " "
        Sql = Sql & " Select T.id_Empresa, x.id_Sucursal,T.id_Cuentactb,            "
        Sql = Sql & " T.id_mayor, T.Nombre, T.Nivel, T.naturaleza, T.Afectable,     "
        Sql = Sql & " X.* From (    "
        Sql = Sql & " Select 1 as Opt,'' as Id_Sucursal,x.id_cuentactb, "
        Sql = Sql & " Sum(x.debe) As Debe,Sum(x.haber) As Haber,        "
        Sql = Sql & " Sum(x.Saldo_Ant1) As Saldo_Ant1                   "
        Sql = Sql & " From (Select C.id_cuentactb ,                     "
        ' Postable accounts sum the PolizasDet debits dated from the start date to the end date
        ' for the same branch, account and company. Other accounts get 0 here, and the caller
        ' fills them in row by row.
        Sql = Sql & " CASE  WHEN C.Afectable = 'SI' THEN                "
        Sql = Sql & " (Select CoalEsce(Sum(Pdd.Debe),0) From PolizasDet Pdd  "
        Sql = Sql & " Where Pdd.Fecha >= '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' And   "
        Sql = Sql & " pdd.Fecha <= '" & Pub_FechayHora_Str(dpFechaFin.Value, 2) & "'             "
        ' The subqueries correlate on the branch of each CtbSaldos row, so the consolidated part
        ' sums per branch before grouping.
        Sql = Sql & " And pdd.id_sucursal=S.id_sucursal And pdd.id_CuentaCtb = C.id_cuentactb   "
        Sql = Sql & " And C.id_empresa = pdd.id_empresa)  ELSE '0'End As Debe,  "
        Sql = Sql & " CASE  WHEN C.Afectable = 'SI' THEN  "
        Sql = Sql & " (Select CoalEsce(Sum(Pdd.Haber),0) From PolizasDet pdd  "
        Sql = Sql & " Where pdd.Fecha >= '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' And   "
        Sql = Sql & " pdd.Fecha <= '" & Pub_FechayHora_Str(dpFechaFin.Value, 2) & "'             "
        Sql = Sql & " And pdd.id_sucursal=S.id_sucursal And pdd.id_CuentaCtb = C.id_cuentactb   "
        Sql = Sql & " And C.id_empresa = pdd.id_empresa)  ELSE '0'End As Haber,  "


        ' The first branch takes only postable accounts whose nature starts with D and matches
        ' their exact code. The Else branch covers non-postable accounts and also postable
        ' accounts of any other nature, matching every code that starts with this one.
        Sql = Sql & " CASE  WHEN C.Afectable = 'SI' And SubString(C.Naturaleza,1,1) = 'D' THEN  "
        ' The opening balance is the stored balance of the month before the start date (the Saldo_
        ' column named by MesCortoAnt) plus the entries of the start month dated before the start
        ' day, Debe minus Haber like the stored balance (the sign is turned in code by nature). For
        ' example a prior balance of 1,000 with 200 debit and 50 credit on the earlier days gives
        ' 1,150. Non-postable accounts take the entries of their subaccounts.
        Sql = Sql & " Saldo_" & MesCortoAnt & " +  (Select CoalEsce(Sum(Pdd.Debe),0) - CoalEsce(Sum(Pdd.Haber),0) "
        Sql = Sql & " From PolizasDet pdd "
        Sql = Sql & " Where pdd.Fecha < '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' "
        ' Only entries in the start date's own month and year, dated before its day, are added,
        ' since earlier months are already in the stored balance.
        Sql = Sql & " And month(pdd.Fecha) = " & Format(dpFechaIni.Value, "MM") & " "
        Sql = Sql & " And year(pdd.Fecha) = " & Format(dpFechaIni.Value, "yyyy") & " And pdd.id_sucursal=S.id_sucursal "
        Sql = Sql & " And pdd.id_CuentaCtb = C.id_cuentactb And C.id_empresa = pdd.id_empresa)  "
        Sql = Sql & " Else  Saldo_" & MesCortoAnt & " +  (Select CoalEsce(Sum(Pdd.Debe),0) - CoalEsce(Sum(Pdd.Haber),0) "
        Sql = Sql & " From PolizasDet pdd"
        Sql = Sql & " Where pdd.Fecha < '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' "
        Sql = Sql & " And month(pdd.Fecha) = " & Format(dpFechaIni.Value, "MM") & ""
        Sql = Sql & "  And year(pdd.Fecha) = " & Format(dpFechaIni.Value, "yyyy") & " And pdd.id_sucursal = S.id_sucursal "
        Sql = Sql & " And pdd.id_CuentaCtb Like Concat(C.id_cuentactb, '%') And C.id_empresa = pdd.id_empresa)  End As Saldo_Ant1  "

        ' The fiscal-year filter uses the start date's year, so the stored balance columns come
        ' from that year even when the range ends in a later one.
        Sql = Sql & " From CuentasCtb C, CtbSaldos S "
        Sql = Sql & " Where S.id_cuentactb = C.id_cuentactb And S.id_empresa = '" & Trim(Glb_Id_Empresa) & "' "
        Sql = Sql & " And C.id_empresa = '" & Trim(Glb_Id_Empresa) & "'"
        Sql = Sql & " And S.ejercicio  = '" & DateAndTime.Year(dpFechaIni.Value) & "'   "
        ' The level is compared as a quoted value against the level combo's text.
        Sql = Sql & " And C.Nivel <= '" & Trim(CboNivelConsulta.Text) & "'  "

        ' Summarized mode keeps only accounts that are their own major account.
        If OptSumarizada.Checked = True Then
            Sql = Sql & " And  C.id_cuentactb = C.id_mayor      "
        End If

        If (Trim(CboSucursal.Text) <> "" And Trim(CboSucursal.Text) <> "TODAS" And Trim(CboSucursal.Text) <> "TODOS") Then
            Sql = Sql & " And S.Id_Sucursal = @Sucursal "
        End If
        ' A start account containing % becomes a LIKE pattern, otherwise a lower bound; either way
        ' the value comes from @CtaInicial.
        If Len(Trim(TxtCuentaInicial.Text)) > 0 Then
            If (InStr(TxtCuentaInicial.Text, "%")) > 0 Then
                Sql = Sql & " And S.id_cuentactb Like  @CtaInicial    "
            Else
                Sql = Sql & " And S.id_cuentactb >= @CtaInicial       "
            End If
        End If

        If Len(Trim(TxtCuentaFinal.Text)) > 0 Then
            If (InStr(TxtCuentaFinal.Text, "%")) > 0 Then
                Sql = Sql & " And S.id_cuentactb Like (@CtaFinal)   "
            Else
                Sql = Sql & " And S.id_cuentactb <= @CtaFinal       "
            End If
        End If

        ' Grouping by account folds the rows of all matching branches into one consolidated row
        ' per account.
        Sql = Sql & " ) X Group by x.id_cuentactb    "


        ' The per-branch part repeats the consolidated part's amount expressions and filters
        ' without grouping, so each account gets one extra row per matching branch.
        If ChkIncluirSucursal.Checked = True Then

            Sql = Sql & " Union All "

            Sql = Sql & " Select 2 as Opt,S.id_sucursal,S.id_Cuentactb,"
            Sql = Sql & " CASE  WHEN C.Afectable = 'SI' THEN  "
            Sql = Sql & " (Select CoalEsce(Sum(Pdd.Debe),0) From PolizasDet pdd  "
            Sql = Sql & " Where pdd.Fecha >= '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' And "
            Sql = Sql & " pdd.Fecha <= '" & Pub_FechayHora_Str(dpFechaFin.Value, 2) & "' "
            Sql = Sql & " And pdd.id_sucursal=S.id_sucursal And pdd.id_CuentaCtb = C.id_cuentactb "
            Sql = Sql & " And C.id_empresa = pdd.id_empresa)  ELSE '0'End As Debe,  "
            Sql = Sql & " CASE  WHEN C.Afectable = 'SI' THEN  "
            Sql = Sql & " (Select CoalEsce(Sum(Pdd.Haber),0) From PolizasDet pdd "
            Sql = Sql & "  Where pdd.Fecha >= '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' And "
            Sql = Sql & " pdd.Fecha <= '" & Pub_FechayHora_Str(dpFechaFin.Value, 2) & "' "
            Sql = Sql & " And pdd.id_sucursal=S.id_sucursal And pdd.id_CuentaCtb = C.id_cuentactb "
            Sql = Sql & " And C.id_empresa = pdd.id_empresa)  ELSE '0' End As Haber,  "

            Sql = Sql & " CASE  WHEN C.Afectable = 'SI' And SubString(C.Naturaleza,1,1) = 'D' THEN  "
            Sql = Sql & " Saldo_" & MesCortoAnt & " +  (Select CoalEsce(Sum(Pdd.Debe),0) - CoalEsce(Sum(Pdd.Haber),0) "
            Sql = Sql & " From PolizasDet pdd "
            Sql = Sql & " Where pdd.Fecha < '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "' "
            Sql = Sql & " And month(pdd.Fecha) = " & Format(dpFechaIni.Value, "MM") & " "
            Sql = Sql & " And year(pdd.Fecha) = " & Format(dpFechaIni.Value, "yyyy") & " And pdd.id_sucursal = S.id_sucursal "
            Sql = Sql & " And pdd.id_CuentaCtb = C.id_cuentactb And C.id_empresa = pdd.id_empresa)  "
            Sql = Sql & " Else  Saldo_" & MesCortoAnt & " +  (Select CoalEsce(Sum(Pdd.Debe),0) - CoalEsce(Sum(Pdd.Haber),0) "
            Sql = Sql & " From PolizasDet pdd"
            Sql = Sql & " Where pdd.Fecha < '" & Pub_FechayHora_Str(dpFechaIni.Value, 1) & "'"
            Sql = Sql & "  And month(pdd.Fecha) = " & Format(dpFechaIni.Value, "MM") & " "
            Sql = Sql & " And year(pdd.Fecha) = " & Format(dpFechaIni.Value, "yyyy") & " And pdd.id_sucursal=S.id_sucursal "
            Sql = Sql & " And Pdd.id_CuentaCtb Like Concat(C.id_cuentactb, '%') And C.id_empresa = pdd.id_empresa)  End As Saldo_Ant1  "


            Sql = Sql & " From CuentasCtb C, CtbSaldos S "
            Sql = Sql & " Where S.id_cuentactb = C.id_cuentactb And S.id_empresa = '" & Trim(Glb_Id_Empresa) & "' "
            Sql = Sql & " And C.id_empresa = '" & Trim(Glb_Id_Empresa) & "'"
            Sql = Sql & " And S.ejercicio  = '" & DateAndTime.Year(dpFechaIni.Value) & "' "
            Sql = Sql & " And C.Nivel <= '" & Trim(CboNivelConsulta.Text) & "'      "

            If OptSumarizada.Checked Then
                ' In summarized mode the per-branch rows are limited to major accounts, like the
                ' consolidated part above.
                Sql = Sql & " And  C.id_cuentactb = C.id_mayor      "
            End If

            If Trim(UCase(CboSucursal.Text)) <> "" And Trim(UCase(CboSucursal.Text)) <> "TODOS" And Trim(UCase(CboSucursal.Text)) <> "TODAS" Then
                Sql = Sql & " And S.Id_Sucursal = @Sucursal "
            End If

            If Len(Trim(TxtCuentaInicial.Text)) > 0 Then
                If (InStr(TxtCuentaInicial.Text, "%")) > 0 Then
                    Sql = Sql & " And S.id_cuentactb Like  @CtaInicial    "
                Else
                    Sql = Sql & " And S.id_cuentactb >= @CtaInicial       "
                End If
            End If

            If Len(Trim(TxtCuentaFinal.Text)) > 0 Then
                If (InStr(TxtCuentaFinal.Text, "%")) > 0 Then
                    Sql = Sql & " And S.id_cuentactb Like (@CtaFinal)   "
                Else
                    Sql = Sql & " And S.id_cuentactb <= @CtaFinal       "
                End If
            End If

        End If

        ' Ordering by account and then Opt puts each consolidated row just before its branch rows.
        ' The gray shading in RellenaGrid relies on this order.
        Sql = Sql & " ) X inner join"

        Sql = Sql & " Cuentasctb T on x.id_cuentactb = T.id_cuentactb"
        ' This company filter applies to T, the joined account catalog.
        Sql = Sql & " Where id_empresa = '" & Glb_Id_Empresa & "'"
        Sql = Sql & " Order by X.id_cuentactb ,Opt  "

        Return Sql
    End Function

    ''' <summary>
    ''' Binds all three parameters every time, but the query only refers to those its filters added.
    ''' CtaFinalF must already have been set by EstableceSql.
    ''' </summary>
    Private Sub AgregaParametros(ByVal Comm As SqlCommand)
        Comm.Parameters.AddWithValue("@CtaInicial", Trim(TxtCuentaInicial.Text))
        Comm.Parameters.AddWithValue("@CtaFinal", Trim(CtaFinalF))
        Comm.Parameters.AddWithValue("@Sucursal", Trim(CboSucursal.Text))
    End Sub

    ''' <summary>
    ''' Refreshes the grid. It reprocesses stored balances, runs the query, turns each row into
    ''' signed amounts and appends a total row. Rows are added in query order, so each consolidated
    ''' row comes before its branch rows.
    ''' </summary>
    Private Sub RellenaGrid()

        Dim AñoInicial As Integer = 0
        Dim AñoFinal As Integer = 0
        Dim DiferenciaAño As Integer = 0

        AñoInicial = Year(dpFechaIni.Value)
        AñoFinal = Year(dpFechaFin.Value)
        DiferenciaAño = AñoFinal - AñoInicial


        hiloLoading = New Thread(procesoLoading)

        Glb_cnnServer().Dispose()

        MsgBox("Se comenzara reproceso de saldos para mostrar la informacion actualizada ", MsgBoxStyle.Information, "Atencion")


        hiloLoading.Start()

        ' Reprocesses months 1 to 12 of each fiscal year from the start date's year to the end
        ' date's year before querying, and ignores the result. If the end year is earlier than the
        ' start year, the loop does not run.
        For I = 0 To DiferenciaAño
            If SP_Reproceso_ra_SALDOSCTB(Glb_Id_Empresa, AñoInicial + I, 1, 12) Then
            End If
        Next

        hiloLoading.Abort()

        MsgBox("Proceso Terminado", MsgBoxStyle.Information, "Regenera Saldos Contables")
        Glb_cnnServer().Dispose()

        MsgBox("Se cargara informacion a mostrar", MsgBoxStyle.Information, "Atencion")

        ' A new thread is needed because the previous one was already started and then aborted.
        hiloLoading = New Thread(procesoLoading)
        hiloLoading.Start()

        Dim Param As String
        Param = EstableceSql()

        Me.Cursor = Cursors.WaitCursor

        ' Totals restart at zero so that a second refresh does not add onto the first.
        TotSaldo_Ant = 0
        TotDebe_Mes = 0
        TotHaber_Mes = 0
        TotMovto_Neto = 0
        Tot_SaldoDeudor = 0
        Tot_SaldoAcreedor = 0

        Dim x As Integer = 0
        Dim MontoAux As Decimal = 0
        Dim DebePeriodo As Decimal = 0
        Dim HaberPeriodo As Decimal = 0
        Dim SaldoActual As Decimal = 0
        Dim SaldoAnterior As Decimal = 0

        Movtoneto = 0
        Grid.Rows.Clear()
        Barra.Value = 0

        Dim espacios As String = ""
        Dim CuentaOri As String = ""
        Dim CuentadesSum As String = ""

        Dim Comm As New SqlCommand(Param, Glb_cnnServer())
        AgregaParametros(Comm)
        Dim Reader As SqlDataReader = Comm.ExecuteReader

        ' This check runs after the reprocess and the query, and the grid is already cleared, so
        ' an inverted range leaves it empty.
        If dpFechaFin.Value.Date < dpFechaIni.Value.Date Then
            MsgBox("La fecha inicial es mayor a la fecha final, verifica periodo a consultar", MsgBoxStyle.Critical, "Periodo de Consulta Incorrecto")
            Reader.Close()
            Me.Cursor = Cursors.Default
            hiloLoading.Abort()
            Exit Sub
        End If

        If Reader.HasRows Then
            Do While Reader.Read

                MontoAux = 0
                DebePeriodo = 0
                HaberPeriodo = 0
                Movtoneto = 0

                ' Postable accounts take the debit and credit computed in the query.
                If Trim(UCase(Reader.Item("Afectable"))) = "SI" Then
                    DebePeriodo = Reader.Item("Debe")
                    HaberPeriodo = Reader.Item("Haber")
                Else
                    ' Non-postable accounts take their period amounts from DebeOHaberAcumulado,
                    ' given the padded upper bound and the account level, since the query returns
                    ' 0 for them. A consolidated row takes the chosen branch, if any.
                    SucursalFila = Reader.Item("id_sucursal") & ""
                    If SucursalFila = "" And Not (Trim(CboSucursal.Text) = "" Or Trim(CboSucursal.Text) = "TODAS" Or Trim(CboSucursal.Text) = "TODOS") Then SucursalFila = Trim(CboSucursal.Text)
                    ' The lookup receives the company, the branch, the account, the padded upper
                    ' bound, both dates as yyyy/MM/dd, the level and the side to sum.
                    DebePeriodo = VOficina.DebeOHaberAcumulado(Reader.Item("id_empresa"), SucursalFila, Reader.Item("id_CuentaCtb"), Trim(CtaFinalF), Format(dpFechaIni.Value, "yyyy/MM/dd"), Format(dpFechaFin.Value, "yyyy/MM/dd"), Reader.Item("Nivel"), "DEBE")
                    HaberPeriodo = VOficina.DebeOHaberAcumulado(Reader.Item("id_empresa"), SucursalFila, Reader.Item("id_CuentaCtb"), Trim(CtaFinalF), Format(dpFechaIni.Value, "yyyy/MM/dd"), Format(dpFechaFin.Value, "yyyy/MM/dd"), Reader.Item("Nivel"), "HABER")
                End If


                Movtoneto = DebePeriodo - HaberPeriodo

                ' Stored amounts are debit minus credit, so credit-nature accounts are negated for
                ' display. A credit account with saldo_ant1 -500, debit 100 and credit 300 gives
                ' Movtoneto -200, an opening of 500, a credit balance of (-500 - 200) * -1 = 700
                ' and a net movement of 200. A debit account with 1,000, 300 and 100 gives a debit
                ' balance of 1,200.
                If (Mid(UCase(Reader.Item("naturaleza")), 1, 1) = "D") Then
                    SaldoAnt = Reader.Item("saldo_ant1")
                    SaldoDeudor = SaldoAnt + Movtoneto
                    SaldoAcreedor = 0
                    Movtoneto = Movtoneto
                Else
                    SaldoAnt = Reader.Item("saldo_ant1") * -1
                    SaldoDeudor = 0
                    SaldoAcreedor = (Reader.Item("saldo_ant1") + Movtoneto) * -1
                    Movtoneto = Movtoneto * -1
                End If

                ' Only four-character accounts from consolidated rows are totaled, so branch rows
                ' are not counted twice. TotSaldo_Ant adds the raw saldo_ant1, so debit and credit
                ' openings offset each other, while the balance totals use the signed values. Rows
                ' later hidden by the zero filter are still counted.
                If Len(Trim(Reader.Item("id_cuentactb"))) = 4 Then

                    If Reader.Item("id_sucursal").ToString.Trim.Length <= 0 Then
                        TotSaldo_Ant = TotSaldo_Ant + Reader.Item("saldo_ant1")
                        TotDebe_Mes = TotDebe_Mes + DebePeriodo
                        TotHaber_Mes = TotHaber_Mes + HaberPeriodo
                        Tot_SaldoDeudor = Tot_SaldoDeudor + SaldoDeudor
                        Tot_SaldoAcreedor = Tot_SaldoAcreedor + SaldoAcreedor
                    End If

                End If

                ' "Movi" marks postable accounts with a positive debit or credit in the period. It
                ' fills the first column, whose click opens the analysis.
                If Trim(Reader.Item("Afectable").ToString.ToUpper) = "SI" Then
                    If DebePeriodo > 0 Or HaberPeriodo > 0 Then
                        espacios = "Movi"
                    Else
                        espacios = ""
                    End If

                Else

                    espacios = ""

                End If

                ' Agregada repeats the test that decides whether a row is added, so the styling
                ' below only touches a row added in this pass.
                Dim Agregada As Boolean = Chk_SaldoCero.Checked Or DebePeriodo <> 0 Or HaberPeriodo <> 0 Or SaldoAnt <> 0

                If Chk_SaldoCero.Checked = True Then

                    ' With Chk_SaldoCero checked every row is shown, zeros included. Otherwise a
                    ' row needs a period amount or an opening balance.
                    Grid.Rows.Add(Trim(espacios), Reader.Item("id_cuentactb"), Reader.Item("id_sucursal"), Trim(Reader.Item("Nombre")), FormatNumber(SaldoAnt, 2), FormatNumber(DebePeriodo, 2), FormatNumber(HaberPeriodo, 2), FormatNumber(Movtoneto, 2), FormatNumber(SaldoDeudor, 2), FormatNumber(SaldoAcreedor, 2), Trim(Reader.Item("Afectable")))

                Else

                    If DebePeriodo <> 0 Or HaberPeriodo <> 0 Or SaldoAnt <> 0 Then
                        Grid.Rows.Add(Trim(espacios), Reader.Item("id_cuentactb"), Reader.Item("id_sucursal"), Trim(Reader.Item("Nombre")), FormatNumber(SaldoAnt, 2), FormatNumber(DebePeriodo, 2), FormatNumber(HaberPeriodo, 2), FormatNumber(Movtoneto, 2), FormatNumber(SaldoDeudor, 2), FormatNumber(SaldoAcreedor, 2), Trim(Reader.Item("Afectable")))
                    End If
                End If


                ' CuentadesSum holds the previous row's account; a match means this is a branch
                ' row following its consolidated row, so it is shaded gray. Only a row just added
                ' is styled.
                If Agregada And Trim(CuentadesSum) = Reader.Item("Id_Cuentactb").ToString.Trim Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                End If

                ' A negative balance is highlighted in the cell that holds it.
                If Agregada And SaldoDeudor < 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoDeudor").Style.BackColor = Color.LightPink
                End If

                If Agregada And SaldoAcreedor < 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoAcreedor").Style.BackColor = Color.LightPink
                End If

                ' Updated for every row read, including rows that were not shown.
                CuentadesSum = Trim(Reader.Item("id_cuentactb"))

                ' The bar's maximum grows with each row because the row count is not known in
                ' advance.
                x = x + 1
                Barra.Maximum = x
                Barra.Value = Barra.Value + 1

            Loop
        Else
            Me.Cursor = Cursors.Default
            MsgBox("No se Encontraron Registros de los Saldos Contables", MsgBoxStyle.Information, "Búsqueda de Saldos Contables")
        End If

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default

        Reader.Close()
        Reader = Nothing
        Comm = Nothing

        ' The total net movement is total debit minus total credit, with no sign change by nature.
        TotMovto_Neto = TotDebe_Mes - TotHaber_Mes

        ' The total row is always appended, even when no rows came back. It stays the last grid
        ' row, which AnalizaCuentas excludes and the title count subtracts.
        Grid.Rows.Add("", "", "", "TOTAL :", FormatNumber(TotSaldo_Ant, 2), FormatNumber(TotDebe_Mes, 2), FormatNumber(TotHaber_Mes, 2), FormatNumber(TotMovto_Neto, 2), FormatNumber(Tot_SaldoDeudor, 2), FormatNumber(Tot_SaldoAcreedor, 2))


        ' The count is of the rows shown, without the total row.
        If OptSumarizada.Checked Then
            Me.Text = " Balanza de Comprobación Sumarizada Por Rango de Fechas (" & Grid.Rows.Count - 1 & ")"
        Else
            Me.Text = " Balanza de Comprobación Detallada Por Rango de Fechas (" & Grid.Rows.Count - 1 & ")"
        End If

        ' Still the total row, since nothing was added after it.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
        hiloLoading.Abort()
    End Sub

#End Region

#Region "Eventos"

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Styles the grid and fills the branch combo. It selects the first level so that EstableceSql
    ''' always has a level to compare against.
    ''' </summary>
    Private Sub frmBalanzaComFechas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnMostrar(cmdRefrescar)
        FormateaGrid()

        pubRellenarCboSucursales(CboSucursal, True, Glb_TipoSucursales_Contabilidad)
        CboNivelConsulta.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Keeps the tab control filling the form above the actions frame, less 40 pixels; layout
    ''' errors are ignored.
    ''' </summary>
    Private Sub frmBalanzaComFechas_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40

    End Sub

    ''' <summary>
    ''' Shows the name of the typed start account. BtnCancelar is true while the pointer is over the
    ''' exit button, so the lookup is skipped when focus leaves on the way to closing.
    ''' </summary>
    Private Sub TxtCuentaInicial_LostFocus(sender As Object, e As EventArgs) Handles TxtCuentaInicial.LostFocus

        If BtnCancelar Then
            Exit Sub
        End If

        If Trim(TxtCuentaInicial.Text) = "" Then
            TxtNombreCuentaInicial.Text = ""
        Else
            TxtNombreCuentaInicial.Text = TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaInicial.Text))
        End If

    End Sub

    ''' <summary>
    ''' Same lookup for the end account; the typed text, % patterns included, is passed as is.
    ''' </summary>
    Private Sub TxtCuentaFinal_LostFocus(sender As Object, e As EventArgs) Handles TxtCuentaFinal.LostFocus

        If BtnCancelar Then
            Exit Sub
        End If

        If Trim(TxtCuentaFinal.Text) = "" Then
            TxtNombreCuentaFinal.Text = ""
        Else
            TxtNombreCuentaFinal.Text = TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaFinal.Text))
        End If

    End Sub

    ''' <summary>
    ''' NumCuentaContable is cleared first, so if it is still blank after the dialog closes the
    ''' textboxes keep their values. Errors in the dialog or the lookup are ignored.
    ''' </summary>
    Private Sub BtnBuscaCuenta1_Click(sender As Object, e As EventArgs) Handles BtnBuscaCuenta1.Click

        NumCuentaContable = ""

        On Error Resume Next
        FrmSelCuentaContable.ShowDialog()

        If Trim(NumCuentaContable) <> "" Then
            TxtCuentaInicial.Text = NumCuentaContable
            TxtNombreCuentaInicial.Text = " " & TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaInicial.Text))
            TxtCuentaFinal.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same selection for the end account, after which focus moves to Refresh.
    ''' </summary>
    Private Sub BtnBuscaCuenta2_Click(sender As Object, e As EventArgs) Handles BtnBuscaCuenta2.Click

        NumCuentaContable = ""

        On Error Resume Next
        FrmSelCuentaContable.ShowDialog()

        If Trim(NumCuentaContable) <> "" Then
            TxtCuentaFinal.Text = NumCuentaContable
            TxtNombreCuentaFinal.Text = " " & TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaFinal.Text))
            cmdRefrescar.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clears the inputs and the grid before closing.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click

        TxtCuentaInicial.Text = ""
        TxtCuentaFinal.Text = ""
        TxtNombreCuentaInicial.Text = ""
        TxtNombreCuentaFinal.Text = ""
        Grid.Rows.Clear()

        Me.Close()

    End Sub

    ''' <summary>
    ''' BtnCancelar stays true while the pointer is over the exit button and is cleared when it
    ''' leaves; the LostFocus handlers read it.
    ''' </summary>
    Private Sub CmdSalir_MouseEnter(sender As Object, e As EventArgs) Handles CmdSalir.MouseEnter
        BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseHover(sender As Object, e As EventArgs) Handles CmdSalir.MouseHover
        BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseLeave(sender As Object, e As EventArgs) Handles CmdSalir.MouseLeave
        BtnCancelar = False
    End Sub

    ''' <summary>
    ''' Only clicks in the first column, where the "Movi" mark sits, open the analysis.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If (Grid.CurrentCell.ColumnIndex = 0) Then
            AnalizaCuentas()
        End If
    End Sub

    ''' <summary>
    ''' Opens the auxiliary analysis form for the selected postable account, copying the account,
    ''' its name, the row's branch and both dates. A consolidated row passes a blank branch. The
    ''' total row has no Afectable value, so it gets the not-postable message.
    ''' </summary>
    Private Sub AnalizaCuentas()

        ' More than one row is needed because the last row is always the total.
        If Grid.Rows.Count > 1 Then

            If Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColAfectable").Value) <> "SI" Then
                MsgBox("La cuenta que deseas analizar en este caso debe ser Afectable para contener movimientos, verifica cuenta contable seleccionada", MsgBoxStyle.Exclamation, "Cuenta Contable NO Afectable")
            Else
                If Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1) Then

                    frmAnalisisAuxiliarFechas.WindowState = FormWindowState.Maximized
                    frmAnalisisAuxiliarFechas.MdiParent = MdiPrincipal
                    frmAnalisisAuxiliarFechas.TxtCuentaInicial.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCuentaCtb").Value)
                    frmAnalisisAuxiliarFechas.TxtNombreCuentaInicial.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCuentaCtb").Value
                    frmAnalisisAuxiliarFechas.CboSucursal.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString.Trim
                    frmAnalisisAuxiliarFechas.dpFechaIni.Value = Me.dpFechaIni.Value
                    frmAnalisisAuxiliarFechas.dpFechaFin.Value = Me.dpFechaFin.Value
                    frmAnalisisAuxiliarFechas.Show()

                End If
            End If

        End If

    End Sub

    Private Sub CmdDetCuentas_Click(sender As Object, e As EventArgs) Handles CmdDetCuentas.Click

        AnalizaCuentas()

    End Sub

    ''' <summary>
    ''' After a yes/no prompt, exports what the grid shows, total row included.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        Select Case MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")

            Case MsgBoxResult.Yes

                Me.Cursor = Cursors.WaitCursor
                Exporta_a_Excel(Grid)
                Me.Cursor = Cursors.Default

        End Select

    End Sub

#End Region

#Region "Balanza Cuenta Contable Por Rango"

#Region "Heredado"
    ''' <summary>
    ''' Builds a simpler query from the stored columns of the start month only: the previous month's
    ''' balance, the month's debit and credit, their difference and the month's closing balance.
    ''' Unlike EstableceSql it puts the account range directly into the SQL text. When Chk_SaldoCero
    ''' is off, it drops accounts whose balance, debit and credit for the month are all zero.
    ''' </summary>
    Private Function EstableceSqlBalanza() As String


        Dim Sql As String = ""

        Dim CtaFinal As String
        Dim MesNum As Integer
        Dim MesNumAnt As Integer
        Dim MesCorto As String
        Dim MesCortoAnt As String

        Sql = Sql & " Select "
        Sql = Sql & " C.id_Cuentactb,   "
        Sql = Sql & " C.id_mayor,       "
        Sql = Sql & " C.nombre,         "
        Sql = Sql & " C.naturaleza,     "
        Sql = Sql & " C.Afectable,      "


        ' Same padding as CtaFinalF, so the upper bound takes in subaccounts.
        CtaFinal = Trim(TxtCuentaFinal.Text) & "99999999999999999999"
        CtaFinal = Mid(CtaFinal, 1, 20)

        MesNum = DateAndTime.Month(dpFechaIni.Value)
        MesNumAnt = MesNum - 1
        MesCorto = LCase(pubMesCorto(MesNum))

        If MesNumAnt = 0 Then
            MesCortoAnt = "ant"
        Else
            MesCortoAnt = LCase(pubMesCorto(MesNumAnt))
        End If

        Sql = Sql & " Saldo_" & MesCortoAnt & " AS saldo_ant1,      "
        Sql = Sql & " Debe_" & MesCorto & " AS debe_mes,         "
        Sql = Sql & " Haber_" & MesCorto & " AS haber_mes,       "
        Sql = Sql & " Debe_" & MesCorto & " - haber_" & MesCorto & " AS movto_neto,   "
        Sql = Sql & " Saldo_" & MesCorto & " AS saldo_act        "

        Sql = Sql & " From CuentasCtb C, CtbSaldos S            "
        Sql = Sql & " Where S.id_cuentactb = C.id_cuentactb     "
        Sql = Sql & " And   S.id_empresa = '" & Trim(Glb_Id_Empresa) & "'  "
        Sql = Sql & " And   C.id_empresa = '" & Trim(Glb_Id_Empresa) & "'  "
        Sql = Sql & " And   S.ejercicio  = '" & DateAndTime.Year(dpFechaIni.Value) & "'         "


        If OptSumarizada.Checked = True Then
            Sql = Sql & " And  C.id_cuentactb = C.id_mayor      "
        End If

        If Chk_SaldoCero.Checked = False Then
            Sql = Sql & " And (saldo_" & MesCorto & " <> 0 "
            Sql = Sql & " Or haber_" & MesCorto & " <> 0 "
            Sql = Sql & " Or debe_" & MesCorto & " <> 0) "

        End If

        If Len(Trim(TxtCuentaInicial.Text)) > 0 Then
            If (InStr(TxtCuentaInicial.Text, "%")) > 0 Then
                Sql = Sql & " And S.id_cuentactb Like  '" & Trim(TxtCuentaInicial.Text) & "'    "
            Else
                Sql = Sql & " And S.id_cuentactb >= '" & Trim(TxtCuentaInicial.Text) & "'       "
            End If
        End If

        If Len(Trim(TxtCuentaFinal.Text)) > 0 Then
            If (InStr(TxtCuentaFinal.Text, "%")) > 0 Then
                Sql = Sql & " And S.id_cuentactb Like ('" & Trim(CtaFinal) & "')               "
            Else
                Sql = Sql & " And S.id_cuentactb <= '" & Trim(CtaFinal) & "'                   "
            End If
        End If

        Sql = Sql & " Order By C.id_cuentactb                                                   "

        EstableceSqlBalanza = Sql

    End Function

    ''' <summary>
    ''' Reads accounts into the Cuentas array, negating credit-nature amounts, and sets the form
    ''' title to the count read. Any exception resets the cursor and returns False.
    ''' </summary>
    Private Function CargarCuentas() As Boolean

        Dim Sql As String
        Dim x As Integer


        Sql = EstableceSql()
        Dim Comm As New SqlCommand

        Try

            Me.Cursor = Cursors.WaitCursor

            Comm = New SqlCommand(Sql, Glb_cnnServer())
            AgregaParametros(Comm)
            Dim Reader As SqlDataReader = Comm.ExecuteReader

            If Reader.HasRows Then
                Do While Reader.Read

                    If Len(Trim(Reader.Item("id_cuentactb"))) = 4 Then
                        TotSaldo_Ant = TotSaldo_Ant + Reader.Item("saldo_ant1")
                        TotMovto_Neto = TotMovto_Neto + Reader.Item("movto_neto")
                    End If

                    If Mid(UCase(Reader.Item("naturaleza")), 1, 1) = "D" Then
                        SaldoAnt = Reader.Item("saldo_ant1")
                        SaldoDeudor = Reader.Item("saldo_act")
                        SaldoAcreedor = 0
                        Movtoneto = Reader.Item("movto_neto")
                        Cuentas(x) = New BalanzaCtas

                        Cuentas(x).Debe = Reader.Item("Debe_mes")
                        Cuentas(x).Haber = Reader.Item("Haber_mes")
                        Cuentas(x).NumCta = Reader.Item("id_CuentaCtb")
                        Cuentas(x).SaldoFin = SaldoAnt
                        Cuentas(0).SaldoIni = SaldoDeudor
                    Else
                        SaldoAnt = Reader.Item("saldo_ant1") * -1
                        SaldoDeudor = 0
                        SaldoAcreedor = Reader.Item("saldo_act") * -1
                        Movtoneto = Reader.Item("movto_neto") * -1
                        Cuentas(x) = New BalanzaCtas
                        Cuentas(x).Debe = Reader.Item("Debe_mes")
                        Cuentas(x).Haber = Reader.Item("Haber_mes")
                        Cuentas(x).NumCta = Reader.Item("id_CuentaCtb")
                        Cuentas(x).SaldoFin = SaldoAcreedor
                        Cuentas(x).SaldoIni = SaldoAnt
                    End If

                    x = x + 1

                Loop
            End If

            Me.Text = My.Application.Info.ProductName & " ( " & (x) & " Cuentas Contables Encontradas)"
            Me.Cursor = Cursors.Default

            Reader.Close()

            Comm = Nothing
            Reader = Nothing

            CargarCuentas = True

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            CargarCuentas = False

        End Try

    End Function

#End Region

#Region "Impresion"
    ''' <summary>
    ''' Builds the report data, loads the report file from the reports folder under the application
    ''' title, and fills the report's total formulas from the shared totals.
    ''' </summary>
    Private Sub BtnReporte_Click(sender As Object, e As EventArgs) Handles BtnReporte.Click

        If GeneraBalanzaComprobacion() Then

            Dim FrmR As New FrmReporte
            NombreReporteCrystal = "rptBalanzaComprobacionFechas.rpt"
            Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
            Reporte.SetDataSource(DtBalanzaComprobacion)

            'Se insertan valores acumulados de Saldo Anterior, debe del mes de consulta, Haber, y Saldo Ultimo (finales)
            Reporte.DataDefinition.FormulaFields.Item("SaldoAnterior").Text = "'" & FormatNumber(TotSaldo_Ant, 2) & "'"
            ' Each total is passed as a quoted string, so the formula yields text already
            ' formatted to two decimals.
            Reporte.DataDefinition.FormulaFields.Item("DebeDelMes").Text = "'" & FormatNumber(TotDebe_Mes, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("HaberDelMes").Text = "'" & FormatNumber(TotHaber_Mes, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("MovimientoNeto").Text = "'" & FormatNumber(TotMovto_Neto, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("SaldoDeudor").Text = "'" & FormatNumber(Tot_SaldoDeudor, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("SaldoAcreedor").Text = "'" & FormatNumber(Tot_SaldoAcreedor, 2) & "'"

            ' The period title is wrapped in single quotes so that it works as a string formula
            ' for Periodo; the viewer window's caption therefore also shows those quotes.
            If OptSumarizada.Checked Then
                FrmR.Text = "'Balanza de Comprobacion Sumarizada Por Rango de Fechas de " & Format(dpFechaIni.Value, "dd/MM/yyyy") & " al : " & Format(dpFechaFin.Value, "dd/MM/yyyy") & "'"
            Else
                FrmR.Text = "'Balanza de Comprobacion Detallada Por Rango de Fechas de " & Format(dpFechaIni.Value, "dd/MM/yyyy") & " al : " & Format(dpFechaFin.Value, "dd/MM/yyyy") & "'"
            End If

            Reporte.DataDefinition.FormulaFields.Item("Periodo").Text = FrmR.Text
            FrmR.Visor.ReportSource = Reporte
            FrmR.WindowState = FormWindowState.Maximized
            FrmR.Show()

        End If

    End Sub
    ''' <summary>
    ''' Repeats RellenaGrid's per-row arithmetic and total rules into DtBalanzaComprobacion for the
    ''' report, without reprocessing stored balances first. It returns True only when the query
    ''' returned rows and the loop finished. Any error jumps to L0.
    ''' </summary>
    Private Function GeneraBalanzaComprobacion() As Boolean

        On Error GoTo L0

        Dim Param As String
        Param = EstableceSql()

        Me.Cursor = Cursors.WaitCursor

        TotSaldo_Ant = 0
        TotDebe_Mes = 0
        TotHaber_Mes = 0
        TotMovto_Neto = 0
        Tot_SaldoDeudor = 0
        Tot_SaldoAcreedor = 0

        Dim x As Integer = 0
        Dim SaldoAnterior As Decimal = 0
        Dim DebePeriodo As Decimal = 0
        Dim HaberPeriodo As Decimal = 0
        Dim MovtoPeriodo As Decimal = 0
        Dim SaldoActual As Decimal = 0

        Barra.Value = 0

        Dim Comm As New SqlCommand(Param, Glb_cnnServer())
        AgregaParametros(Comm)
        Dim Reader As SqlDataReader = Comm.ExecuteReader

        GeneraBalanzaComprobacion = False

        ' This check runs after the query. An inverted range returns False before the table is
        ' cleared, so the table keeps its previous rows.
        If dpFechaIni.Value.Date > dpFechaFin.Value.Date Then
            MsgBox("La Fecha Inicial es Mayor a la Fecha Final, Verifica Periodo a Consultar", MsgBoxStyle.Critical, "Periodo de Consulta Incorrecto")
            Reader.Close()
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        DtBalanzaComprobacion.Rows.Clear()

        If Reader.HasRows Then
            Do While Reader.Read

                SaldoAnterior = 0
                DebePeriodo = 0
                HaberPeriodo = 0
                MovtoPeriodo = 0
                SaldoActual = 0
                Movtoneto = 0

                ' Same rules as the grid: postable accounts use the query's amounts, and the
                ' others use the accumulated lookup with the row's branch or the chosen branch.
                If Trim(UCase(Reader.Item("Afectable"))) = "SI" Then
                    DebePeriodo = Reader.Item("Debe")
                    HaberPeriodo = Reader.Item("Haber")
                Else
                    SucursalFila = Reader.Item("id_sucursal") & ""
                    If SucursalFila = "" And Not (Trim(CboSucursal.Text) = "" Or Trim(CboSucursal.Text) = "TODAS" Or Trim(CboSucursal.Text) = "TODOS") Then SucursalFila = Trim(CboSucursal.Text)
                    DebePeriodo = VOficina.DebeOHaberAcumulado(Reader.Item("id_empresa"), SucursalFila, Reader.Item("id_CuentaCtb"), Trim(CtaFinalF), Format(dpFechaIni.Value, "yyyy/MM/dd"), Format(dpFechaFin.Value, "yyyy/MM/dd"), Reader.Item("Nivel"), "DEBE")
                    HaberPeriodo = VOficina.DebeOHaberAcumulado(Reader.Item("id_empresa"), SucursalFila, Reader.Item("id_CuentaCtb"), Trim(CtaFinalF), Format(dpFechaIni.Value, "yyyy/MM/dd"), Format(dpFechaFin.Value, "yyyy/MM/dd"), Reader.Item("Nivel"), "HABER")
                End If

                Movtoneto = DebePeriodo - HaberPeriodo

                If Mid(UCase(Reader.Item("naturaleza")), 1, 1) = "D" Then
                    SaldoAnt = Reader.Item("saldo_ant1")
                    SaldoDeudor = SaldoAnt + Movtoneto
                    SaldoAcreedor = 0
                    Movtoneto = Movtoneto
                Else
                    SaldoAnt = Reader.Item("saldo_ant1") * -1
                    SaldoDeudor = 0
                    SaldoAcreedor = (Reader.Item("saldo_ant1") + Movtoneto) * -1
                    Movtoneto = Movtoneto * -1
                End If

                ' Same total rule as the grid, but here the net movement total is built row by
                ' row; it comes to the same debit-minus-credit figure.
                If Len(Trim(Reader.Item("id_cuentactb"))) = 4 And Reader.Item("id_sucursal").ToString.Trim.Length <= 0 Then
                    TotSaldo_Ant = TotSaldo_Ant + Reader.Item("saldo_ant1")
                    TotMovto_Neto = TotMovto_Neto + DebePeriodo - HaberPeriodo
                    TotDebe_Mes = TotDebe_Mes + DebePeriodo
                    TotHaber_Mes = TotHaber_Mes + HaberPeriodo
                    Tot_SaldoDeudor = Tot_SaldoDeudor + SaldoDeudor
                    Tot_SaldoAcreedor = Tot_SaldoAcreedor + SaldoAcreedor
                End If

                ' Amounts are stored already formatted to two decimals, and no branch value is
                ' written to the row.
                If Chk_SaldoCero.Checked = True Then
                    rowTemp = DtBalanzaComprobacion.NewRow
                    rowTemp("id_cuentaCtb") = Trim(Reader.Item("id_cuentaCtb"))
                    rowTemp("Nombre") = Trim(Reader.Item("Nombre"))
                    rowTemp("SaldoAnterior") = FormatNumber(SaldoAnt, 2)
                    rowTemp("DebeDelMes") = FormatNumber(DebePeriodo, 2)
                    rowTemp("HaberDelMes") = FormatNumber(HaberPeriodo, 2)
                    rowTemp("MovimientoNeto") = FormatNumber(Movtoneto, 2)
                    rowTemp("SaldoDeudor") = FormatNumber(SaldoDeudor, 2)
                    rowTemp("SaldoAcreedor") = FormatNumber(SaldoAcreedor, 2)
                    DtBalanzaComprobacion.Rows.Add(rowTemp)
                Else
                    If DebePeriodo <> 0 Or HaberPeriodo <> 0 Or SaldoAnt <> 0 Then
                        rowTemp = DtBalanzaComprobacion.NewRow
                        rowTemp("id_cuentaCtb") = Trim(Reader.Item("id_cuentaCtb"))
                        rowTemp("Nombre") = Trim(Reader.Item("Nombre"))
                        rowTemp("SaldoAnterior") = FormatNumber(SaldoAnt, 2)
                        rowTemp("DebeDelMes") = FormatNumber(DebePeriodo, 2)
                        rowTemp("HaberDelMes") = FormatNumber(HaberPeriodo, 2)
                        rowTemp("MovimientoNeto") = FormatNumber(Movtoneto, 2)
                        rowTemp("SaldoDeudor") = FormatNumber(SaldoDeudor, 2)
                        rowTemp("SaldoAcreedor") = FormatNumber(SaldoAcreedor, 2)
                        DtBalanzaComprobacion.Rows.Add(rowTemp)
                    End If
                End If

                x = x + 1
                Barra.Maximum = x
                Barra.Value = Barra.Value + 1

            Loop

            GeneraBalanzaComprobacion = True

        Else
            GeneraBalanzaComprobacion = False
            Me.Cursor = Cursors.Default
            MsgBox("No se Encontraron Registros de los Saldos Contables", MsgBoxStyle.Information, "Búsqueda de Saldos Contables")
        End If

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default

        Reader.Close()
        Reader = Nothing
        Comm = Nothing

        Exit Function

' If the error came before the loop finished, the function returns False. The handler closes the
' reader if it was opened and shows the error text.
L0:

        If Not Reader Is Nothing Then Reader.Close()
        Reader = Nothing
        Comm = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Function
#End Region

#End Region

End Class
