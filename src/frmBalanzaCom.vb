' Builds a trial balance for the company, fiscal year, month, level, branch and account range
' chosen on the form, shows it in the grid, and reuses the same rows for a printed report and for
' a version 1.3 XML balance file. EstableceSql writes the query text from the current control
' values and AgregaParametrosSql binds its parameters; RellenaGrid, GeneraBalanzaComprobacion and
' CargarCuentasV13 each run that pair and apply the same nature-based sign rule to every row. The
' first-level totals and the GeneraBalanza flag are form fields shared between these paths, so the
' grid must be filled before the XML can be produced, and GeneraBalanzaComprobacion fills the
' totals that BtnReporte then writes into the report. Clicks on the first two grid columns open
' detail forms for the selected row.
Imports System.IO
Imports System.Text.RegularExpressions
Imports CD_Archivo13
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmBalanzaCom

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
    ''' Running totals of first-level consolidated rows. RellenaGrid and GeneraBalanzaComprobacion
    ''' reset them to zero before reading, and BtnReporte reads them right after
    ''' GeneraBalanzaComprobacion has filled them.
    ''' </summary>
    Dim TotSaldo_Ant As Decimal
    Dim TotDebe_Mes As Decimal
    Dim TotHaber_Mes As Decimal
    Dim TotMovto_Neto As Decimal
    Dim Tot_SaldoDeudor As Decimal
    Dim Tot_SaldoAcreedor As Decimal
    ''' <summary>
    ''' Per-row values set by the nature rule: debit-nature accounts keep the database sign, and all
    ''' others are negated so a normal credit balance shows as positive.
    ''' </summary>
    Dim SaldoDeudor As Decimal
    Dim SaldoAcreedor As Decimal
    Dim Movtoneto As Decimal
    Dim SaldoAnt As Decimal
    ''' <summary>
    ''' Set to False while the grid is filled when any SAT grouping code has no catalogue name, and
    ''' BtnBalanzaAlSat refuses to build the XML while it is False. As a Boolean field it starts
    ''' False, so the grid must be filled once before the XML can be produced.
    ''' </summary>
    Dim GeneraBalanza As Boolean
    ''' <summary>
    ''' Typed table that GeneraBalanzaComprobacion refills on each call and BtnReporte hands to the
    ''' report as its data source.
    ''' </summary>
    Dim DtBalanzaComprobacion As New dsContabilidad.rptBalanzaComprobacionDataTable
    Dim rowTemp As DataRow
    ''' <summary>
    ''' Progress display opened with IniciarModal and closed with CancelarModal around the slow
    ''' steps of RellenaGrid.
    ''' </summary>
    Dim mibackWorkIntro As New miBackWorker

    ''' <summary>
    ''' Identity columns get a pale yellow background and amount columns a stronger yellow. Amounts
    ''' are right-aligned so decimals line up, and the SAT code and Afectable flag are centered.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColCodigoSAT").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNombreSAT").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColSucursal").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNombreCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow


        Grid.Columns("ColAfectable").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColDebeDelMes").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColHaberDelMes").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColMovimientoNeto").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoAcreedor").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoAnterior").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoDeudor").DefaultCellStyle.BackColor = Color.Yellow

        Grid.Columns("ColCodigoSAT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColAfectable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDebeDelMes").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColHaberDelMes").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColMovimientoNeto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoAcreedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoAnterior").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoDeudor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Calibri", 8.25, FontStyle.Regular)

    End Sub


    ''' <summary>
    ''' Builds the query text: one consolidated row per account (Opt 1, with an empty branch) and,
    ''' when branch detail is requested, one more row per account and branch (Opt 2). Month columns
    ''' are picked by name from CboMesConsulta, so the same tables serve every month. Conditions on
    ''' branch, zero balances and account range are added only when the controls ask for them.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim MC, ma As Integer
        Dim CampoMes As String
        Dim CampoMesAnterior As String

        ' VB converts the month text to a number, so the combo must hold a numeric month. The
        ' value 12 also enables the closing-entry branch below.
        MC = CboMesConsulta.Text
        ma = MC - 1
        CampoMes = LCase(pubMesCorto(MC))

        ' January has no earlier month column, so its opening balance comes from Saldo_ant. For
        ' month 5 the opening balance comes from Saldo_ followed by the lowercase short name of
        ' month 4.
        If ma = 0 Then
            CampoMesAnterior = "ant"
        Else
            CampoMesAnterior = LCase(pubMesCorto(ma))
        End If

        Dim Sql As String = ""
        Sql &= " select id_Cuentactb,CodigoSAT, id_mayor,id_sucursal,      "
        Sql &= " nombre,  naturaleza, Afectable, saldo_ant1, debe_mes,     "
        Sql &= " haber_mes, movto_neto, saldo_act              "
        Sql &= " From ("
        Sql &= " Select 1 as Opt, C.id_Cuentactb, C.CodigoSAT, "
        Sql &= " C.id_mayor, '' as id_sucursal   ,   C.nombre, "
        Sql &= " C.naturaleza,      C.Afectable,               "
        Sql &= " Sum(Saldo_" & CampoMesAnterior & ")  As saldo_ant1,    "

        ' In December, with closing entries included, the closing debit and credit are folded into
        ' the month figures. Example: a month-12 saldo sum of 1000, with Debe_Cie 0 and Haber_Cie
        ' 1000, gives saldo_act 1000 + (0 - 1000) = 0.
        If chkPolizaCierre.Checked = True And MC = 12 Then
            Sql &= " Sum(Debe_" & CampoMes & ") + SUM(Debe_Cie)   As debe_mes,      "
            Sql &= " Sum(Haber_" & CampoMes & ") + SUM(Haber_Cie)  As haber_mes,     "
            Sql &= " (Sum(Debe_" & CampoMes & ")+ SUM(Debe_Cie))  - (Sum(Haber_" & CampoMes & ") + SUM(Haber_Cie)) As Movto_Neto,"
            Sql &= " Sum(Saldo_" & CampoMes & ") +(SUM(Debe_Cie) - SUM(Haber_Cie))  As saldo_act   "

        Else

            Sql &= " Sum(Debe_" & CampoMes & ")   As debe_mes,      "
            Sql &= " Sum(Haber_" & CampoMes & ")  As haber_mes,     "
            Sql &= " Sum(Debe_" & CampoMes & ") - Sum(Haber_" & CampoMes & ") As Movto_Neto,"
            Sql &= " Sum(Saldo_" & CampoMes & ")  As saldo_act      "

        End If

        Sql &= " From CuentasCtb C, CtbSaldos S        "
        Sql &= " Where S.id_cuentactb = C.id_cuentactb "
        Sql &= " And S.id_empresa = C.id_Empresa       "
        ' Both tables are tied to the same company, so an account code shared by several companies
        ' does not mix their balances.
        Sql &= " And S.id_empresa = @Empresa  "
        Sql &= " And C.id_empresa = @Empresa  "

        Sql &= " And S.ejercicio  = @Ejercicio      "
        Sql &= " And C.Nivel <= @Nivel          "

        If Not (Trim(CboSucursal.Text) = "" Or Trim(CboSucursal.Text) = "TODAS" Or Trim(CboSucursal.Text) = "TODOS") Then
            Sql &= " And S.Id_Sucursal = @Sucursal "
        End If

        ' When unchecked, rows whose month balance, debit, credit and opening balance are all zero
        ' are dropped before grouping.
        If Chk_SaldoCero.Checked = False Then
            Sql &= " And (saldo_" & CampoMes & " <> 0 "
            Sql &= " Or haber_" & CampoMes & " <> 0 "
            Sql &= " Or debe_" & CampoMes & " <> 0 "
            Sql &= " or saldo_ant <>0) "
        End If

        If Len(Trim(TxtCuentaInicial.Text)) > 0 Then
            ' A % in the text switches to a LIKE match, so 11% takes every account starting with
            ' 11; otherwise the text is a lower bound.
            If InStr(TxtCuentaInicial.Text, "%") > 0 Then
                Sql &= " And S.id_cuentactb Like  @CuentaInicial    "
            Else
                Sql &= " And S.id_cuentactb >= @CuentaInicial       "
            End If
        End If

        ' The upper bound is compared against the nine-padded value built in AgregaParametrosSql.
        If Len(Trim(TxtCuentaFinal.Text)) > 0 Then
            If InStr(TxtCuentaFinal.Text, "%") > 0 Then
                Sql &= " And S.id_cuentactb Like (@CuentaFinal)   "
            Else
                Sql &= " And S.id_cuentactb <= @CuentaFinal       "
            End If

        End If

        Sql &= " And C.Nivel <= @Nivel          "
        Sql &= " Group By          "
        Sql &= " C.id_Cuentactb,   "
        Sql &= " C.CodigoSAT,      "
        Sql &= " C.Id_mayor,       "
        Sql &= " C.Nombre,         "
        Sql &= " C.Naturaleza,     "
        Sql &= " C.Afectable,      "
        Sql &= " C.Nivel           "

        ' Branch detail repeats the same sums, grouped also by S.id_sucursal. These rows carry a
        ' non-empty branch, which is how the readers tell them apart from the consolidated rows.
        If ChkIncluirSucursal.Checked Then
            Sql &= " Union all "
            Sql &= " Select 2 as Opt, C.id_Cuentactb,C.CodigoSAT,  "
            Sql &= " C.id_mayor, s.id_sucursal, C.nombre,          "
            Sql &= " C.naturaleza,      C.Afectable,               "
            Sql &= " Sum(Saldo_" & CampoMesAnterior & ") AS saldo_ant1,     "

            If chkPolizaCierre.Checked = True And MC = 12 Then
                Sql &= " Sum(Debe_" & CampoMes & ") + SUM(Debe_Cie)   As debe_mes,      "
                Sql &= " Sum(Haber_" & CampoMes & ") + SUM(Haber_Cie)  As haber_mes,     "
                Sql &= " (Sum(Debe_" & CampoMes & ")+ SUM(Debe_Cie))  - (Sum(Haber_" & CampoMes & ") + SUM(Haber_Cie)) As Movto_Neto,"
                Sql &= " Sum(Saldo_" & CampoMes & ") +(SUM(Debe_Cie) - SUM(Haber_Cie))  As saldo_act   "

            Else


                Sql &= " Sum(Debe_" & CampoMes & " ) AS debe_mes,       "
                Sql &= " Sum(Haber_" & CampoMes & ") AS haber_mes,      "
                Sql &= " Sum(Debe_" & CampoMes & " ) - Sum(Haber_" & CampoMes & ") As movto_neto,    "
                Sql &= " Sum(Saldo_" & CampoMes & ") AS saldo_act       "
            End If
            Sql &= " From CuentasCtb C  inner join CtbSaldos S "
            Sql &= " on S.id_cuentactb = C.id_cuentactb  And S.id_empresa = C.id_Empresa"
            Sql &= " Where S.id_empresa = @Empresa "
            If Not (Trim(CboSucursal.Text) = "" Or Trim(CboSucursal.Text) = "TODAS" Or Trim(CboSucursal.Text) = "TODOS") Then
                Sql &= " And S.Id_Sucursal = @Sucursal "
            End If
            Sql &= " And   S.ejercicio  = @Ejercicio    "

            If Chk_SaldoCero.Checked = False Then
                Sql &= " And (saldo_" & CampoMes & " <> 0 "
                Sql &= " Or haber_" & CampoMes & " <> 0 "
                Sql &= " Or debe_" & CampoMes & " <> 0  "
                Sql &= " or saldo_ant <>0) "
            End If

            If Len(Trim(TxtCuentaInicial.Text)) > 0 Then
                If InStr(TxtCuentaInicial.Text, "%") > 0 Then
                    Sql &= " And S.id_cuentactb Like  @CuentaInicial    "
                Else
                    Sql &= " And S.id_cuentactb >= @CuentaInicial       "
                End If
            End If

            If Len(Trim(TxtCuentaFinal.Text)) > 0 Then
                If InStr(TxtCuentaFinal.Text, "%") > 0 Then
                    Sql &= " And S.id_cuentactb Like (@CuentaFinal)   "
                Else
                    Sql &= " And S.id_cuentactb <= @CuentaFinal       "
                End If

            End If

            Sql &= " And C.Nivel <= @Nivel          "
            Sql &= " Group By C.id_Cuentactb,  "
            Sql &= " C.CodigoSAT,      "
            Sql &= " C.Id_mayor,       "
            Sql &= " S.id_sucursal,    "
            Sql &= " C.Nombre,         "
            Sql &= " C.Naturaleza,     "
            Sql &= " C.Afectable,      "
            Sql &= " C.Nivel           "
        End If
        ' Sorting by account and then Opt puts each consolidated row directly before its branch
        ' rows. RellenaGrid relies on this order to shade the branch rows that follow.
        Sql &= " ) X "
        Sql &= " Order By x.id_cuentactb, X.Opt "


        Debug.Print(Sql)

        Return Sql

    End Function

    ''' <summary>
    ''' Binds every parameter the query might use, whatever filters are set; the ones the text does
    ''' not reference are passed without effect. Values go as trimmed text, so year and level are
    ''' sent as strings.
    ''' </summary>
    Private Sub AgregaParametrosSql(ByVal Comando As SqlClient.SqlCommand)
        ' The company comes from the main window's combo, not from Glb_Id_Empresa, which the
        ' reprocess call in RellenaGrid uses.
        Comando.Parameters.AddWithValue("@Empresa", Trim(MdiPrincipal.CboEmpresas.Text))
        Comando.Parameters.AddWithValue("@Ejercicio", Trim(CboEjercicioConsulta.Text))
        Comando.Parameters.AddWithValue("@Nivel", Trim(CboNivelConsulta.Text))
        Comando.Parameters.AddWithValue("@Sucursal", Trim(CboSucursal.Text))
        Comando.Parameters.AddWithValue("@CuentaInicial", Trim(TxtCuentaInicial.Text))
        ' The final account is padded with nines and cut to 20 characters so the <= bound takes in
        ' every subaccount under it. For example, "1105" becomes "1105" followed by sixteen 9s. A
        ' LIKE pattern (with "%") goes as typed.
        Comando.Parameters.AddWithValue("@CuentaFinal", IIf(InStr(TxtCuentaFinal.Text, "%") > 0, Trim(TxtCuentaFinal.Text), Trim(Mid(Trim(TxtCuentaFinal.Text) & "99999999999999999999", 1, 20))))
    End Sub

    ''' <summary>
    ''' Reprocesses the stored balances for the chosen year, then reads the query and fills the grid
    ''' row by row. Along the way it keeps first-level totals, marks negative balances and unknown
    ''' SAT codes, and ends with a totals row.
    ''' </summary>
    Private Sub RellenaGrid()

        Glb_cnnServer.Dispose()

        MsgBox("Se comenzara reproceso de saldos para mostrar la informacion actualizada ", MsgBoxStyle.Information, "Atencion")

        mibackWorkIntro.IniciarModal(2)

        ' Months 1 to 12 of the selected year are recalculated before reading, so the grid
        ' reflects current entries. The result only decides whether the finished message appears.
        If SP_Reproceso_ra_SALDOSCTB(Glb_Id_Empresa, CboEjercicioConsulta.Text, 1, 12) Then
            MsgBox("Proceso Terminado", MsgBoxStyle.Information, "Regenera Saldos Contables")
        End If

        mibackWorkIntro.CancelarModal()

        Glb_cnnServer.Dispose()

        MsgBox("Se cargara informacion a mostrar", MsgBoxStyle.Information, "Atencion")

        mibackWorkIntro.IniciarModal(2)

        Dim Sql As String = EstableceSql()

        Dim myCommand As SqlClient.SqlCommand          'Declara Objeto Command
        Dim myReader As SqlClient.SqlDataReader     'Declara Objeto DataReader
        Dim NumReg As Integer
        Dim CtaAnterior As String
        Dim Tipo As String
        Dim Fila As String
        Dim DescripcionCuenta As String

        Me.Cursor = Cursors.WaitCursor

        ' Totals and the GeneraBalanza flag are reset, so a second refresh starts from zero and an
        ' earlier missing SAT code stops blocking the XML once the codes are assigned.
        TotSaldo_Ant = 0
        TotDebe_Mes = 0
        TotHaber_Mes = 0
        TotMovto_Neto = 0
        Tot_SaldoDeudor = 0
        Tot_SaldoAcreedor = 0
        NumReg = 0
        Grid.Rows.Clear()
        Fila = ""
        Tipo = ""
        CtaAnterior = ""
        DescripcionCuenta = ""
        GeneraBalanza = True

        'Declara Objeto Command
        Glb_cnnServer.Dispose()

        myCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        AgregaParametrosSql(myCommand)

        'Declara Objeto DataReader
        myReader = myCommand.ExecuteReader()

        'Recorre el DataReader

        If myReader.HasRows Then
            Do While myReader.Read

                'Suma Totales Cuentas de Primer Nivel
                If Len(Trim(myReader.Item("id_cuentactb"))) = 4 And Len(Trim(myReader.Item("id_sucursal"))) = 0 Then
                    ' Only four-character accounts without a branch count toward the totals, so
                    ' branch rows and deeper levels are not added on top of the consolidated
                    ' first-level figures.
                    TotSaldo_Ant = TotSaldo_Ant + myReader.Item("saldo_ant1")
                    TotMovto_Neto = TotMovto_Neto + myReader.Item("movto_neto")
                End If

                'Presenta Saldos en Cuentas Acumulacion
                If Mid(UCase(myReader.Item("naturaleza")), 1, 1) = "D" Then
                    ' Debit-nature accounts keep their signs and report the balance as debtor; the
                    ' others are negated and report it as creditor. Example: a credit account with
                    ' saldo_act -1500 shows 1500 in the creditor column and 0 in the debtor
                    ' column.
                    SaldoAnt = myReader.Item("saldo_ant1")
                    SaldoDeudor = myReader.Item("saldo_act")
                    SaldoAcreedor = 0
                    Movtoneto = myReader.Item("movto_neto")
                Else
                    SaldoAnt = myReader.Item("saldo_ant1") * -1
                    SaldoDeudor = 0
                    SaldoAcreedor = myReader.Item("saldo_act") * -1
                    Movtoneto = myReader.Item("movto_neto") * -1
                End If

                'Bloque Ajustado para Mostrar las cuentas CON Saldo
                If Trim(myReader.Item("Afectable")) = "SI" And
                    (myReader.Item("Debe_Mes") > 0 Or
                     myReader.Item("Haber_Mes") > 0) Then

                    ' Fila goes into the second grid column. Movi appears only on postable
                    ' accounts that have debit or credit this month, which gives
                    ' Grid_CellContentClick a visible target for AnalizaCuentas.
                    Tipo = "Sald"
                    Fila = "Movi"
                Else
                    Tipo = "Sald"
                    Fila = ""
                End If

                ' The SAT grouping name is looked up for each row. The placeholder text checked
                ' below marks a code that has no catalogue entry.
                DescripcionCuenta = TraeNomCuentaCtbSAT(myReader.Item("CodigoSAT"))

                ' Values go in grid column order. Debit and credit keep the database sign, while
                ' the opening balance and net movement use the nature-adjusted values.
                Grid.Rows.Add(Trim(Tipo),
                    Trim(Fila),
                    myReader.Item("id_cuentactb"),
                    Trim(myReader.Item("Id_Sucursal")),
                    Trim(myReader.Item("Nombre")),
                    Trim(myReader.Item("CodigoSAT")),
                    Trim(DescripcionCuenta),
                    FormatNumber(SaldoAnt, 2),
                        FormatNumber(myReader.Item("debe_mes"), 2),
                        FormatNumber(myReader.Item("haber_mes"), 2),
                        FormatNumber(Movtoneto, 2),
                    FormatNumber(SaldoDeudor, 2),
                    FormatNumber(SaldoAcreedor, 2),
                        Trim(myReader.Item("Afectable")))

                ' A negative value on the nature side means the balance runs against the account's
                ' nature, so the cell is marked pink.
                If SaldoDeudor < 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoDeudor").Style.BackColor = Color.LightPink
                End If

                If SaldoAcreedor < 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoAcreedor").Style.BackColor = Color.LightPink
                End If

                ' A single missing SAT name anywhere disables XML generation until the next
                ' refresh.
                If Trim(UCase(DescripcionCuenta)) = "***CUENTA NO EXISTE***" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColNombreSAT").Style.BackColor = Color.LightPink
                    GeneraBalanza = False
                End If

                'Suma Totales Cuentas de Primer Nivel
                If Len(Trim(myReader.Item("id_cuentactb"))) = 4 And Len(Trim(myReader.Item("id_sucursal"))) = 0 Then
                    TotDebe_Mes = TotDebe_Mes + myReader.Item("debe_mes")
                    TotHaber_Mes = TotHaber_Mes + myReader.Item("haber_mes")
                    Tot_SaldoDeudor = Tot_SaldoDeudor + SaldoDeudor
                    Tot_SaldoAcreedor = Tot_SaldoAcreedor + SaldoAcreedor

                End If

                ' When the account matches the previous row, this row is a branch row following
                ' its consolidated row, so it is shaded gray.
                If CtaAnterior.Trim = myReader.Item("Id_Cuentactb").ToString.Trim Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                End If

                CtaAnterior = Trim(myReader.Item("id_cuentactb"))

                'Incrementa Número de Registro
                NumReg = NumReg + 1
            Loop
        Else
            Me.Cursor = Cursors.Default
            MsgBox("No se Encontraron Registros de los Saldos Contables", MsgBoxStyle.Information, "Búsqueda de Saldos Contables")
        End If
        Me.Cursor = Cursors.Default

        myReader.Close()
        myReader = Nothing
        myCommand = Nothing
        ' The totals row is added even when nothing was found, so it then shows zeros. It has
        ' thirteen values and no Afectable value, and its amounts line up with the amount columns
        ' of the data rows.
        Grid.Rows.Add("", "", "", "", "TOTAL :", "", "",
            FormatNumber(TotSaldo_Ant, 2), FormatNumber(TotDebe_Mes, 2), FormatNumber(TotHaber_Mes, 2), FormatNumber(TotMovto_Neto, 2), FormatNumber(Tot_SaldoDeudor, 2), FormatNumber(Tot_SaldoAcreedor, 2))

        ' NumReg counts branch rows as well as consolidated rows.
        Me.Text = " Balanza de Comprobación (" & NumReg & ")"

        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan

        mibackWorkIntro.CancelarModal()
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        txtRfc.Text = Glb_Rfc_Empresa
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Offers the current year and the three before it, selects the current year, and sets the
    ''' month by index.
    ''' </summary>
    Private Sub frmBalanzaCom_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim X As Integer
        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()

        TxtRutaDestino.Text = GlbRUTA_BALANZA_SAT

        CboEjercicioConsulta.Items.Clear()
        For X = 0 To 3
            CboEjercicioConsulta.Items.Add(Year(Date.Today) - X)
        Next X

        CboTipoBalanza.SelectedIndex = 0
        CboNivelConsulta.SelectedIndex = 0

        CboEjercicioConsulta.Text = Year(Date.Today)
        ' The index is the current month number minus one, so January gives 0. The formatted text
        ' is converted back to an integer when it is assigned.
        CboMesConsulta.SelectedIndex = String.Format("{0:00}", Month(Date.Today) - 1)

        Call pubRellenarCboSucursales(CboSucursal, True, Glb_TipoSucursales_Contabilidad)

        txtRfc.Text = Glb_Rfc_Empresa

    End Sub

    ''' <summary>
    ''' Keeps the tab control filling the form above the actions frame, with a 40-pixel margin.
    ''' Errors are ignored, so resizing never stops the form.
    ''' </summary>
    Private Sub frmBalanzaCom_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        SSTab.Height = (Me.Height - FrameAcciones.Height) - 40

    End Sub

    ''' <summary>
    ''' BtnCancelar is True while the pointer is over CmdSalir, so leaving this field to exit skips
    ''' the name lookup.
    ''' </summary>
    Private Sub TxtCuentaInicial_LostFocus(sender As Object, e As EventArgs) Handles TxtCuentaInicial.LostFocus

        If BtnCancelar = True Then
            Exit Sub
        End If

        If Trim(TxtCuentaInicial.Text) = "" Then

            TxtNombreCuentaInicial.Text = ""

        Else
            TxtNombreCuentaInicial.Text = TraeNomCuentaCtb(Trim(MdiPrincipal.CboEmpresas.Text), Trim(TxtCuentaInicial.Text))
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the initial account: the name lookup is skipped while the pointer is on
    ''' CmdSalir.
    ''' </summary>
    Private Sub TxtCuentaFinal_LostFocus(sender As Object, e As EventArgs) Handles TxtCuentaFinal.LostFocus


        If BtnCancelar = True Then
            Exit Sub
        End If

        If Trim(TxtCuentaFinal.Text) = "" Then
            TxtNombreCuentaFinal.Text = ""
        Else
            TxtNombreCuentaFinal.Text = TraeNomCuentaCtb(Trim(MdiPrincipal.CboEmpresas.Text), Trim(TxtCuentaFinal.Text))
        End If

    End Sub


    ''' <summary>
    ''' NumCuentaContable is cleared first and read after the dialog closes. If it is still blank,
    ''' no account was picked and the fields stay as they were.
    ''' </summary>
    Private Sub BtnBuscaCuenta1_Click(sender As Object, e As EventArgs) Handles BtnBuscaCuenta1.Click

        NumCuentaContable = ""

        On Error Resume Next

        FrmSelCuentaContable.ShowDialog()

        If Trim(NumCuentaContable) <> "" Then         'Verifica si seleccionó una Cuenta
            TxtCuentaInicial.Text = NumCuentaContable
            TxtNombreCuentaInicial.Text = " " & TraeNomCuentaCtb(Trim(MdiPrincipal.CboEmpresas.Text), Trim(TxtCuentaInicial.Text))
            TxtCuentaFinal.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Same flow as BtnBuscaCuenta1, but it fills the upper bound and then moves focus to the
    ''' refresh button.
    ''' </summary>
    Private Sub BtnBuscaCuenta2_Click(sender As Object, e As EventArgs) Handles BtnBuscaCuenta2.Click

        NumCuentaContable = ""

        On Error Resume Next

        FrmSelCuentaContable.ShowDialog()

        If Trim(NumCuentaContable) <> "" Then         'Verifica si seleccionó una Cuenta
            TxtCuentaFinal.Text = NumCuentaContable
            TxtNombreCuentaFinal.Text = " " & TraeNomCuentaCtb(Trim(MdiPrincipal.CboEmpresas.Text), Trim(TxtCuentaFinal.Text))
            cmdRefrescar.Focus()
        End If

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        TxtCuentaInicial.Text = ""
        TxtCuentaFinal.Text = ""
        TxtNombreCuentaInicial.Text = ""
        TxtNombreCuentaFinal.Text = ""
        Grid.Rows.Clear()

        Me.Close()

    End Sub

    ''' <summary>
    ''' These three handlers drive BtnCancelar, which the account fields' LostFocus handlers check.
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
    ''' Column 0 holds Sald and column 1 holds Movi (both set in RellenaGrid). Clicking them opens
    ''' balance analysis or movement analysis for that row.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.CurrentCell.ColumnIndex = 0 Then
            AnalizaSaldos()
        End If
        If Grid.CurrentCell.ColumnIndex = 1 Then
            AnalizaCuentas()
        End If

    End Sub

    ''' <summary>
    ''' Opens movement detail for the postable account in the selected row, passing account, name,
    ''' branch, year and month to FrmAnalisisAuxiliar. The totals row has no Afectable value, so
    ''' clicking it shows the not-postable message before the last-row check is reached.
    ''' </summary>
    Private Sub AnalizaCuentas()

        If Grid.Rows.Count <= 1 Then Exit Sub

        If Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColAfectable").Value) <> "SI" Then
            MsgBox("La cuenta que deseas analizar en este caso debe ser Afectable para contener movimientos, verifica cuenta contable seleccionada", MsgBoxStyle.Exclamation, "Cuenta Contable NO Afectable")
            Exit Sub
        End If

        ' The last row is the totals row added by RellenaGrid, which has no account to analyze.
        If Grid.CurrentCell.RowIndex >= Grid.Rows.Count - 1 Then Exit Sub

        FrmAnalisisAuxiliar.MdiParent = MdiPrincipal
        FrmAnalisisAuxiliar.WindowState = FormWindowState.Maximized
        FrmAnalisisAuxiliar.TxtCuentaInicial.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCuentaCtb").Value)
        FrmAnalisisAuxiliar.TxtNombreCuentaInicial.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCuentaCtb").Value
        FrmAnalisisAuxiliar.CboSucursal.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value)
        FrmAnalisisAuxiliar.CboEjercicioConsulta.Text = Trim(CboEjercicioConsulta.Text)
        FrmAnalisisAuxiliar.CboMesConsulta.Text = Trim(CboMesConsulta.Text)
        FrmAnalisisAuxiliar.Show()

    End Sub

    Private Sub CmdDetCuentas_Click(sender As Object, e As EventArgs) Handles CmdDetCuentas.Click
        AnalizaCuentas()
    End Sub


    ''' <summary>
    ''' Opens balance analysis for the selected row, without requiring the account to be postable.
    ''' The same values are copied into frmAnalisisCta.
    ''' </summary>
    Private Sub AnalizaSaldos()

        If Grid.Rows.Count <= 1 Then Exit Sub

        If Grid.CurrentCell.RowIndex >= Grid.Rows.Count - 1 Then Exit Sub

        frmAnalisisCta.MdiParent = MdiPrincipal
        frmAnalisisCta.WindowState = FormWindowState.Maximized
        frmAnalisisCta.TxtCuentaInicial.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCuentaCtb").Value)
        frmAnalisisCta.txtSucursal.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value)
        frmAnalisisCta.CboEjercicioConsulta.Text = Trim(CboEjercicioConsulta.Text)
        frmAnalisisCta.CboMesConsulta.Text = Trim(CboMesConsulta.Text)
        frmAnalisisCta.TxtNombreCuentaInicial.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCuentaCtb").Value
        frmAnalisisCta.Show()

    End Sub

    Private Sub Cmd_DetSaldos_Click(sender As Object, e As EventArgs) Handles Cmd_DetSaldos.Click
        AnalizaSaldos()
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + vbYesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Builds a per-account query with no aggregation: one row per saldos record, with no branch
    ''' detail, no branch filter and no closing entries. Its zero filter also ignores the opening
    ''' balance. Month columns are chosen the same way as in EstableceSql.
    ''' </summary>
    Private Function EstableceSqlBalanza() As String

        Dim Sql As String
        Dim MC, ma As Integer
        Dim CampoMes As String
        Dim CampoMesAnterior As String

        Sql = ""
        Sql &= " Select "
        Sql &= " C.id_Cuentactb,   "
        Sql &= " C.id_mayor,       "
        Sql &= " C.nombre,         "
        Sql &= " C.naturaleza,     "
        Sql &= " C.Afectable,      "

        MC = CboMesConsulta.Text
        ma = MC - 1
        CampoMes = LCase(pubMesCorto(MC))

        If ma = 0 Then
            CampoMesAnterior = "ant"
        Else
            CampoMesAnterior = LCase(pubMesCorto(ma))
        End If

        Sql &= " Saldo_" & CampoMesAnterior & " AS saldo_ant1,      "
        Sql &= " Debe_" & CampoMes & " AS debe_mes,         "
        Sql &= " Haber_" & CampoMes & " AS haber_mes,       "
        Sql &= " Debe_" & CampoMes & " - haber_" & CampoMes & " AS movto_neto,       "

        Sql &= " Saldo_" & CampoMes & " AS saldo_act        "
        Sql &= " From CuentasCtb C, CtbSaldos S            "
        Sql &= " Where S.id_cuentactb = C.id_cuentactb     "
        Sql &= " And   S.id_empresa = @Empresa"
        Sql &= " And   C.id_empresa = @Empresa"
        Sql &= " And   S.ejercicio  = @Ejercicio    "

        Sql &= " And C.Nivel <= @Nivel          "

        If Chk_SaldoCero.Checked = False Then
            Sql &= " And (saldo_" & CampoMes & " <> 0 "
            Sql &= " Or haber_" & CampoMes & " <> 0 "
            Sql &= " Or debe_" & CampoMes & " <> 0) "
        End If

        If Len(Trim(TxtCuentaInicial.Text)) > 0 Then
            If InStr(TxtCuentaInicial.Text, "%") > 0 Then
                Sql &= " And S.id_cuentactb Like  @CuentaInicial    "
            Else
                Sql &= " And S.id_cuentactb >= @CuentaInicial       "
            End If
        End If

        If Len(Trim(TxtCuentaFinal.Text)) > 0 Then
            If InStr(TxtCuentaFinal.Text, "%") > 0 Then
                Sql &= " And S.id_cuentactb Like (@CuentaFinal)               "
            Else
                Sql &= " And S.id_cuentactb <= @CuentaFinal                   "
            End If

        End If

        Sql &= " Order By C.id_cuentactb                                                   "

        Return Sql

    End Function


    ''' <summary>
    ''' Checks in order: level 2, a grid fill in which every SAT code is known, an RFC of the right
    ''' shape, and an existing folder. Only after all four pass is the file written.
    ''' </summary>
    Private Sub BtnBalanzaAlSat_Click(sender As Object, e As EventArgs) Handles BtnBalanzaAlSat.Click

        txtRfc.Text = Glb_Rfc_Empresa

        ' The level is switched to 2 here, but the grid is not refreshed, so GeneraBalanza still
        ' reflects the last fill.
        If Trim(CboNivelConsulta.Text) <> "2" Then
            MsgBox("La balanza de comprobacion debe ser generada en el nivel 2", MsgBoxStyle.Critical, "Error al generar el Xml de la balanza de comprobacion")
            CboNivelConsulta.Text = "2"
            Exit Sub
        End If

        If GeneraBalanza = False Then
            MsgBox("La balanza de comprobacion para enviar al sat no pudo ser" &
                   Chr(13) &
                   "generada, Revisa que todas las cuentas tengan asignado el" &
                   Chr(13) &
                   "numero de codigo agrupador relacionado al catalogo de" &
                   Chr(13) &
                   "cuentas y codigos contables proporcionado por el SAT.", MsgBoxStyle.Exclamation, "Imposible generar XML de balanza sin los codigos agrupadores")
            Exit Sub
        End If

        ' Shape checked on the whole text: three or four letters (Ñ and & allowed), six digits in
        ' date form, then up to three letters or digits.
        If Not Regex.IsMatch(txtRfc.Text, "^[A-ZÑ&]{3,4}[0-9]{2}[0-1][0-9][0-3][0-9][A-Z0-9]?[A-Z0-9]?[0-9A-Z]?$") Then
            MessageBox.Show("El Rfc ingresado para la empresa : " & "  no es Valido" & Chr(13) & "Verifica que la empresa tenga bien asignado el Rfc y sea correcto", "Error al validar RFC de la empresa", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The trimmed path must already exist; no folder is created here.
        If Not Directory.Exists(Trim(TxtRutaDestino.Text)) Then
            MsgBox("El directorio especificado no existe, elige un destino valido", MsgBoxStyle.Exclamation, "El directorio especificado no fue encontrado")
            Exit Sub
        End If

        If GenerarXmlBalanzaV13() Then
            MsgBox("La balanza de comprobacion de la empresa : " & Trim(Glb_Id_Empresa) & Chr(13) &
                     "de tipo :    " & Trim(CboTipoBalanza.Text) & Chr(13) &
                     "correspondiente al mes de : " & Trim(CboMesConsulta.Text) & " del " & Trim(CboEjercicioConsulta.Text) & Chr(13) &
                     "fue generada y guardada correctamente en la ruta especificada", MsgBoxStyle.Information, "La balanza de comprobacion fue creada correctamente")
        Else
            MsgBox(Err.Description, MsgBoxStyle.Information, "Error al generar la balanza de comprobacion")
        End If

    End Sub

    ''' <summary>
    ''' Maps the month text to the library enum, builds the file name from RFC, year, month and
    ''' type, loads the accounts and writes the XML. It returns True only when the file is written.
    ''' </summary>
    Private Function GenerarXmlBalanzaV13() As Boolean

        GenerarXmlBalanzaV13 = False

        Dim NumMes As String = Trim(CboMesConsulta.Text)

        Dim EnumMes As Global.CD_Archivo13.CatalogoMes
        ' Accepts a two-digit number or the Spanish month name. Any other text leaves EnumMes at
        ' the enum's default value.
        Select Case NumMes
            Case "01", "ENERO"
                EnumMes = CatalogoMes.Enero
            Case "02", "FEBRERO"
                EnumMes = CatalogoMes.Febrero
            Case "03", "MARZO"
                EnumMes = CatalogoMes.Marzo
            Case "04", "ABRIL"
                EnumMes = CatalogoMes.Abril
            Case "05", "MAYO"
                EnumMes = CatalogoMes.Mayo
            Case "06", "JUNIO"
                EnumMes = CatalogoMes.Junio
            Case "07", "JULIO"
                EnumMes = CatalogoMes.Julio
            Case "08", "AGOSTO"
                EnumMes = CatalogoMes.Agosto
            Case "09", "SEPTIEMBRE"
                EnumMes = CatalogoMes.Septiembre
            Case "10", "OCTUBRE"
                EnumMes = CatalogoMes.Octubre
            Case "11", "NOVIEMBRE"
                EnumMes = CatalogoMes.Noviembre
            Case "12", "DICIEMBRE"
                EnumMes = CatalogoMes.Diciembre
        End Select

        Dim FullPathAndFileName As String = ""
        Dim MensajeErrores As String = ""

        Dim Cd_Xml_BalanzaV13 As New CD_Archivo13.CDx

        ' Example: for month 03 and a type starting with N, the name is the RFC, then the year
        ' text, then 03BN.
        Dim NombreArchivo As String = Glb_Rfc_Empresa & Trim(CboEjercicioConsulta.Text) & Trim(CboMesConsulta.Text) & "B" & Mid(Trim(CboTipoBalanza.Text), 1, 1)
        FullPathAndFileName = Path.Combine(TxtRutaDestino.Text, NombreArchivo & ".xml")

        ' Accounts are loaded before the header is set. If loading fails, nothing is written and
        ' no message is shown from here.
        If CargarCuentasV13(Cd_Xml_BalanzaV13) Then
            Cd_Xml_BalanzaV13.Balanza("1.3",
                                      Trim(txtRfc.Text),
                                      EnumMes,
                                      Trim(CboEjercicioConsulta.Text),
                                      "B" & Mid(Trim(CboTipoBalanza.Text), 1, 1),
                                      "", "", "", "")
            ' The library reports its problems through MensajeErrores, which is shown here in
            ' full.
            If Cd_Xml_BalanzaV13.CreaArchivoXMLBalanza(FullPathAndFileName, MensajeErrores, "", "", "") Then
                GenerarXmlBalanzaV13 = True
            Else
                MsgBox(MensajeErrores, MsgBoxStyle.Critical, "Ocurrieron errores al momento de generar la balanza de comprobacion 1.3")
                GenerarXmlBalanzaV13 = False
                Exit Function
            End If
        Else
            GenerarXmlBalanzaV13 = False
        End If

    End Function

    ''' <summary>
    ''' Feeds the XML with the rows of EstableceSql, so every grid filter applies here too: level,
    ''' range, branch, zero balances and closing entries. Branch-detail rows are skipped, so each
    ''' account is added once. Each account gets its final balance on its
    ''' nature side, rounded to 2 decimals. Any exception returns False without a message.
    ''' </summary>
    Private Function CargarCuentasV13(ByRef Balanza As CDx) As Boolean

        CargarCuentasV13 = False

        Dim myCommand As New SqlClient.SqlCommand      'Declara Objeto Command
        Dim myReader As SqlClient.SqlDataReader        'Declara Objeto DataReader

        Dim Sql As String = ""
        Dim NumReg As Integer = 0

        Sql = EstableceSql()
        Try
            Me.Cursor = Cursors.WaitCursor

            myCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
            AgregaParametrosSql(myCommand)
            myReader = myCommand.ExecuteReader         'Declara Objeto DataReader


            If myReader.HasRows Then

                Do While myReader.Read

                    If Len(Trim(myReader.Item("id_sucursal"))) > 0 Then Continue Do

                    'Suma Totales Cuentas de Primer Nivel
                    If Len(Trim(myReader.Item("id_cuentactb"))) = 4 Then
                        ' These amounts are added to whatever the total fields already hold; they
                        ' are not reset in this function.
                        TotSaldo_Ant = TotSaldo_Ant + myReader.Item("saldo_ant1")
                        TotMovto_Neto = TotMovto_Neto + myReader.Item("movto_neto")
                    End If

                    'Presenta Saldos en Cuentas Acumulacion
                    If Mid(UCase(myReader.Item("naturaleza")), 1, 1) = "D" Then
                        ' Example: a debit account with saldo_act 250.456 sends 250.46 as the
                        ' final balance. A credit account with -250.456 also sends 250.46, after
                        ' negation.
                        SaldoAnt = myReader.Item("saldo_ant1")
                        SaldoDeudor = myReader.Item("saldo_act")
                        SaldoAcreedor = 0
                        Movtoneto = myReader.Item("movto_neto")

                        Balanza.AgregaCuentasBalanza(Trim(myReader.Item("id_cuentactb")),
                                                     Math.Round(SaldoAnt, 2),
                                                     Math.Round(myReader.Item("debe_mes"), 2),
                                                     Math.Round(myReader.Item("haber_mes"), 2),
                                                     Math.Round(SaldoDeudor, 2))
                    Else
                        SaldoAnt = myReader.Item("saldo_ant1") * -1
                        SaldoDeudor = 0
                        SaldoAcreedor = myReader.Item("saldo_act") * -1
                        Movtoneto = myReader.Item("movto_neto") * -1

                        Balanza.AgregaCuentasBalanza(Trim(myReader.Item("id_cuentactb")),
                                                     Math.Round(SaldoAnt, 2),
                                                     Math.Round(myReader.Item("debe_mes"), 2),
                                                     Math.Round(myReader.Item("haber_mes"), 2),
                                                     Math.Round(SaldoAcreedor, 2))
                    End If
                    NumReg = NumReg + 1
                Loop
            End If

            myReader.Close()
            myCommand = Nothing
            myReader = Nothing

            Me.Cursor = Cursors.Default

            CargarCuentasV13 = True

            Exit Function
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            CargarCuentasV13 = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' The dialog starts at the desktop. Cancelling leaves SelectedPath empty after Reset, which
    ''' clears the destination so the directory check in BtnBalanzaAlSat stops the XML.
    ''' </summary>
    Private Sub BtnBuscarRutaDestino_Click(sender As Object, e As EventArgs) Handles BtnBuscarRutaDestino.Click
        BrowseFolder.Reset()
        ' Launch BrowseFolder dialog
        BrowseFolder.RootFolder = Environment.SpecialFolder.DesktopDirectory
        BrowseFolder.ShowNewFolderButton = True
        BrowseFolder.Description = "Selecciona Carpeta de Destino Para Organizar de los Archivos Xml" & Chr(13) & "(La carpeta debe tener suficientes permisos de lectura y escritura)"
        BrowseFolder.ShowDialog()
        ' Display selected folder in main text box
        If Not BrowseFolder.SelectedPath = "" Then
            TxtRutaDestino.Text = Trim(BrowseFolder.SelectedPath)
        Else
            TxtRutaDestino.Text = ""
        End If
    End Sub

    Private Sub CboEjercicioConsulta_LostFocus(sender As Object, e As EventArgs) Handles CboEjercicioConsulta.LostFocus
        If Not IsNumeric(CboEjercicioConsulta.Text) Then
            CboEjercicioConsulta.Text = CStr(Year(Date.Today))
        End If
    End Sub

    ''' <summary>
    ''' Fills DtBalanzaComprobacion and the totals, then loads the report file from the report
    ''' folder under the application title. Totals are passed as quoted strings, so the report
    ''' receives them as text.
    ''' </summary>
    Private Sub BtnReporte_Click(sender As Object, e As EventArgs) Handles BtnReporte.Click

        If GeneraBalanzaComprobacion() Then

            Dim Frm_Reporte As New FrmReporte

            NombreReporteCrystal = "rptBalanzaComprobacion.rpt"

            Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
            Reporte.SetDataSource(DtBalanzaComprobacion)

            Reporte.DataDefinition.FormulaFields.Item("SaldoAnterior").Text = "'" & FormatNumber(TotSaldo_Ant, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("DebeDelMes").Text = "'" & FormatNumber(TotDebe_Mes, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("HaberDelMes").Text = "'" & FormatNumber(TotHaber_Mes, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("MovimientoNeto").Text = "'" & FormatNumber(TotMovto_Neto, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("SaldoDeudor").Text = "'" & FormatNumber(Tot_SaldoDeudor, 2) & "'"
            Reporte.DataDefinition.FormulaFields.Item("SaldoAcreedor").Text = "'" & FormatNumber(Tot_SaldoAcreedor, 2) & "'"

            ' The window title, quotes included, also serves as the Periodo formula text.
            Frm_Reporte.Text = "'Balanza de Comprobacion Mensual de " & NombreMes(CboMesConsulta.Text) & " del : " & Trim(CboEjercicioConsulta.Text) & "'"
            Reporte.DataDefinition.FormulaFields.Item("Periodo").Text = Frm_Reporte.Text

            Frm_Reporte.Visor.ReportSource = Reporte
            Frm_Reporte.WindowState = FormWindowState.Maximized
            Frm_Reporte.Show()
        End If
    End Sub


    ''' <summary>
    ''' Runs the grid query into DtBalanzaComprobacion with the same sign rule and first-level
    ''' totals as RellenaGrid, but without reprocessing balances. Branch rows are included when
    ''' branch detail is on. It returns True once the reader is closed, even when no rows came back.
    ''' </summary>
    Private Function GeneraBalanzaComprobacion() As Boolean

        Dim Sql As String = EstableceSql()
        Dim myCommand As SqlClient.SqlCommand          'Declara Objeto Command
        Dim myReader As SqlClient.SqlDataReader     'Declara Objeto DataReader
        Dim NumReg As Integer

        Me.Cursor = Cursors.WaitCursor

        TotSaldo_Ant = 0
        TotDebe_Mes = 0
        TotHaber_Mes = 0
        TotMovto_Neto = 0
        Tot_SaldoDeudor = 0
        Tot_SaldoAcreedor = 0
        NumReg = 0
        GeneraBalanzaComprobacion = False

        'Declara Objeto Command
        myCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        AgregaParametrosSql(myCommand)

        'Declara Objeto DataReader
        myReader = myCommand.ExecuteReader()

        ' Rows are cleared so each report holds only the results of the current query.
        DtBalanzaComprobacion.Rows.Clear()

        'Recorre el DataReader
        If myReader.HasRows Then
            Do While myReader.Read

                'Suma Totales Cuentas de Primer Nivel
                If Len(Trim(myReader.Item("id_cuentactb"))) = 4 And Len(Trim(myReader.Item("id_sucursal"))) = 0 Then
                    TotSaldo_Ant = TotSaldo_Ant + myReader.Item("saldo_ant1")
                    TotMovto_Neto = TotMovto_Neto + myReader.Item("movto_neto")
                End If

                'Presenta Saldos en Cuentas Acumulacion
                If Mid(UCase(myReader.Item("naturaleza")), 1, 1) = "D" Then
                    SaldoAnt = myReader.Item("saldo_ant1")
                    SaldoDeudor = myReader.Item("saldo_act")
                    SaldoAcreedor = 0
                    Movtoneto = myReader.Item("movto_neto")
                Else
                    SaldoAnt = myReader.Item("saldo_ant1") * -1
                    SaldoDeudor = 0
                    SaldoAcreedor = myReader.Item("saldo_act") * -1
                    Movtoneto = myReader.Item("movto_neto") * -1
                End If


                ' Amounts are stored as text formatted to two decimals, with grouping taken from
                ' the regional settings.
                rowTemp = DtBalanzaComprobacion.NewRow
                rowTemp("id_cuentaCtb") = Trim(myReader.Item("id_cuentaCtb"))
                rowTemp("Nombre") = Trim(myReader.Item("Nombre"))
                rowTemp("SaldoAnterior") = FormatNumber(SaldoAnt, 2)
                rowTemp("DebeDelMes") = FormatNumber(myReader.Item("Debe_Mes"), 2)
                rowTemp("HaberDelMes") = FormatNumber(myReader.Item("Haber_Mes"), 2)
                rowTemp("MovimientoNeto") = FormatNumber(Movtoneto, 2)
                rowTemp("SaldoDeudor") = FormatNumber(SaldoDeudor, 2)
                rowTemp("SaldoAcreedor") = FormatNumber(SaldoAcreedor, 2)

                DtBalanzaComprobacion.Rows.Add(rowTemp)


                'Suma Totales Cuentas de Primer Nivel
                If Len(Trim(myReader.Item("id_cuentactb"))) = 4 And Len(Trim(myReader.Item("id_sucursal"))) = 0 Then
                    TotDebe_Mes = TotDebe_Mes + myReader.Item("debe_mes")
                    TotHaber_Mes = TotHaber_Mes + myReader.Item("haber_mes")
                    Tot_SaldoDeudor = Tot_SaldoDeudor + SaldoDeudor
                    Tot_SaldoAcreedor = Tot_SaldoAcreedor + SaldoAcreedor

                End If

                'Incrementa Número de Registro
                NumReg = NumReg + 1
            Loop
        Else
            Me.Cursor = Cursors.Default
            MsgBox("No se Encontraron Registros de los Saldos Contables", MsgBoxStyle.Information, "Búsqueda de Saldos Contables")
        End If
        Me.Cursor = Cursors.Default

        myReader.Close()
        myReader = Nothing
        myCommand = Nothing

        GeneraBalanzaComprobacion = True

    End Function

    ''' <summary>
    ''' Checked shows the SAT code and name columns; unchecked hides them.
    ''' </summary>
    Private Sub ChkOcultarCodigoSAT_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOcultarCodigoSAT.CheckedChanged
        If ChkOcultarCodigoSAT.Checked Then
            ColCodigoSAT.Visible = True
            ColNombreSAT.Visible = True
        Else
            ColCodigoSAT.Visible = False
            ColNombreSAT.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The branch list is refilled each time the combo gets focus.
    ''' </summary>
    Private Sub CboSucursal_GotFocus(sender As Object, e As EventArgs) Handles CboSucursal.GotFocus
        Call pubRellenarCboSucursales(CboSucursal, True, Glb_TipoSucursales_Contabilidad)
    End Sub

    ''' <summary>
    ''' Typed changes are replaced by the company's stored RFC whenever the field regains focus.
    ''' </summary>
    Private Sub txtRfc_GotFocus(sender As Object, e As EventArgs) Handles txtRfc.GotFocus
        txtRfc.Text = Glb_Rfc_Empresa
    End Sub

    ''' <summary>
    ''' Closing entries only matter for month 12, which matches the MC = 12 test in EstableceSql. A
    ''' box checked earlier stays checked but disabled in other months and has no effect there.
    ''' </summary>
    Private Sub CboMesConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboMesConsulta.SelectedIndexChanged
        If CboMesConsulta.Text = 12 Then
            chkPolizaCierre.Enabled = True
        Else
            chkPolizaCierre.Enabled = False
        End If
    End Sub
End Class
