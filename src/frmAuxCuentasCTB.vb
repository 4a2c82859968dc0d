' Shows the entries for a range of accounts, a branch and a date range in a grid, and lets the
' user view, revert, export or print them. The load handler styles the grid, sets the dates to the
' current month and binds a one-row blank table. RellenaGrid then refills that same DtAuxiliar
' table from the CONTA_SP_AUX_CONTABLE reader and rebinds it. Grid_RowsAdded colours rows by their
' Orden value and fills the Ver/Revertir cells of rows that carry a poliza; double-clicks on those
' cells open the viewing or reverting forms. The grid and the Crystal report both read DtAuxiliar,
' so a report shows whatever the last refresh loaded.
Imports System.Data.SqlClient
Public Class frmAuxCuentasCTB


    Dim Sql11 As String
    Dim Boton_Salir As Boolean
    Dim Empresa As String
    Dim Ejercicio As String
    Dim Periodo As String
    Dim CtaInicial As String
    Dim CtaFinal As String
    Dim FecInicial As String
    Dim FecFinal As String

    Dim Mes As Integer
    Dim Movto As Decimal
    Dim Total_SaldoAnt As Decimal
    Dim Total_Debe As Decimal
    Dim Total_Haber As Decimal
    Dim Saldo_Actual As Decimal
    Dim Saldo_Ant As Decimal
    Dim Cuenta As String
    Dim I As Integer
    Dim AnoInicial As String

    Dim FechaMin As String
    Dim RenglonGrid As Integer
    Dim ColumnaGrid As Integer
    Dim SaldoAux As Decimal
    Dim SaldoAnt As Decimal
    Dim J As Integer
    Dim NumMes As Integer
    Dim MesAux As String
    Dim AnioAux As String
    ''' <summary>
    ''' Single table that the grid binds to and the report uses as its data source; it is only
    ''' cleared and refilled, never replaced, so the grid binding and the report read the same rows.
    ''' </summary>
    Dim DtAuxiliar As New dsContabilidad.rptAuxiliarCuentaDataTable
    Dim rowTemp As DataRow
    ''' <summary>
    ''' Scratch row reused by the load handler and RellenaGrid while building DtAuxiliar rows.
    ''' </summary>
    Dim RowTemRpt As DataRow

    ''' <summary>
    ''' Sets colours, alignment and number formats by column name, so every named column must exist
    ''' in the grid; the detail columns are yellow and the account column a paler shade.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColCuentaCtb").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColFechaDet").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSerieDet").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColNumeroDet").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColReferenciaDet").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColDebe").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColHaber").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColSaldoActual").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColConcepto").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColVerPoliza").DefaultCellStyle.BackColor = Color.Yellow

        Grid.Columns("ColFechaDet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSerieDet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColNumeroDet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColReferenciaDet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDebe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColHaber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldoActual").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' '###,##0.00' groups thousands and keeps two decimals, e.g. 1234.5 displays as 1,234.50,
        ' using the current culture's separators.
        Grid.Columns("ColSaldoInicial").DefaultCellStyle.Format = "###,##0.00"
        Grid.Columns("ColDebe").DefaultCellStyle.Format = "###,##0.00"
        Grid.Columns("ColHaber").DefaultCellStyle.Format = "###,##0.00"
        Grid.Columns("ColSaldoActual").DefaultCellStyle.Format = "###,##0.00"

        ' Turning off header sorting on columns 0 to 16 means a header click cannot reorder the
        ' lines away from the sequence the query returns; the grid needs at least 17 columns or
        ' Item(16) throws.
        Grid.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(5).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(6).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(7).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(8).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(9).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(10).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(11).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(12).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(13).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(14).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(15).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid.Columns.Item(16).SortMode = DataGridViewColumnSortMode.NotSortable


        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)


    End Sub

    ''' <summary>
    ''' Runs the ledger query with the company, the trimmed branch text, both dates as
    ''' year/month/day text and the account range, copies each reader row into DtAuxiliar and
    ''' rebinds the grid.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim Respuestalocal As SqlDataReader

        ' The progress bar goes to 50 before the query, to 80 once rows arrive and to Maximum at
        ' the end; with no rows it jumps from 50 straight to Maximum.
        Barra.Value = 50
        Respuestalocal = CONTA_SP_AUX_CONTABLE(NetVariables.Glb_Id_Empresa, Trim(cboSucursal.Text),
                                               Format(dpFechaIni.Value, "yyyy/MM/dd"), Format(dpFechaFin.Value, "yyyy/MM/dd"),
                                               Trim(TxtCuentaInicial.Text), Trim(TxtCuentaFinal.Text))

        ' Clearing first makes a refresh replace the previous result rather than add to it, and
        ' this also removes the blank placeholder row added on load.
        DtAuxiliar.Rows.Clear()
        While Respuestalocal.Read
            RowTemRpt = DtAuxiliar.NewRow
            RowTemRpt("Orden") = Respuestalocal("orden").ToString
            RowTemRpt("Id_cuentactb") = Respuestalocal("id_cuentactb").ToString
            RowTemRpt("CuentaCtb") = Respuestalocal("cuentactb").ToString
            RowTemRpt("Nombre") = Respuestalocal("Nombre").ToString
            RowTemRpt("Sucursal") = Respuestalocal("Sucursal").ToString
            ' RTrim strips trailing blanks from the date text, which DesactualizarPoliza later
            ' parses back with CDate.
            RowTemRpt("Fecha") = RTrim(Respuestalocal("Fecha").ToString)
            RowTemRpt("Serie") = Respuestalocal("Serie").ToString

            RowTemRpt("Numero") = Respuestalocal("Numero").ToString
            RowTemRpt("Referencia") = Respuestalocal("Referencia").ToString
            RowTemRpt("Concepto") = Respuestalocal("Concepto").ToString
            ' FormatNumber rounds each amount to two decimals before it is stored, e.g. 10.456
            ' becomes 10.46, so the grid and the report receive rounded values.
            RowTemRpt("SaldoInicial") = FormatNumber(Respuestalocal("SaldoInicial"), 2)        'Saldo Inicial
            RowTemRpt("Debe") = FormatNumber(Respuestalocal("Debe"), 2)                        'Debe
            RowTemRpt("Haber") = FormatNumber(Respuestalocal("Haber"), 2)                       'Haber
            RowTemRpt("SaldoActual") = FormatNumber(Respuestalocal("SaldoActual"), 2)          'Saldo actual
            RowTemRpt("Renglon") = Respuestalocal("Renglon")
            RowTemRpt("Poliza") = Respuestalocal("Poliza").ToString
            DtAuxiliar.Rows.Add(RowTemRpt)
            Barra.Value = 80
        End While
        ' Every value has already been copied into DtAuxiliar, so the reader can be closed before
        ' the grid is rebound.
        Respuestalocal.Close()
        ' Grid_RowsAdded applies colors and button labels. It is applied to each row here, since
        ' Mono raises no RowsAdded for rows that come from the DataSource.
        Grid.DataSource = DtAuxiliar
        ' Raises one synthetic single-row event for each index from 0 to Count-1; with an empty
        ' result the loop does not run. Running the handler twice on a row does no harm, because
        ' it only sets fixed colours and labels.
        For Fila As Integer = 0 To Grid.Rows.Count - 1
            Grid_RowsAdded(Grid, New DataGridViewRowsAddedEventArgs(Fila, 1))
        Next

        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum

    End Sub


    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()
    End Sub

    Private Sub frmAuxCuentasCTB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()

        VOficina.btnMostrar(cmdRefrescar)

        ' Fills the branch list for the accounting branch type; the same call runs again each time
        ' the combo gets focus.
        pubRellenarCboSucursales(cboSucursal, True, NetVariables.Glb_TipoSucursales_Contabilidad)

        ' Day 1 of this month and day 0 of the next month, which DateSerial resolves to the last
        ' day of this month. In month 12, month 13 rolls into the next year and day 0 steps back
        ' to the 31st of month 12.
        dpFechaIni.Value = DateSerial(Now.Date.Year, Now.Date.Month, 1)
        dpFechaFin.Value = DateSerial(Now.Date.Year, Now.Date.Month + 1, 0)

        'Creado con motivo del mal funcionamiento del uso de la variable rowTemp
        DtAuxiliar.Rows.Clear()
        ' The placeholder gives every column empty text or zero, so the grid has one bound row,
        ' and Grid_RowsAdded finds non-null ColOrden and ColPoliza values that trigger no
        ' colouring and no labels.
        RowTemRpt = DtAuxiliar.NewRow
        RowTemRpt("Orden") = ""
        RowTemRpt("cuentactb") = ""
        RowTemRpt("Sucursal") = ""
        RowTemRpt("Fecha") = ""
        RowTemRpt("Serie") = ""
        RowTemRpt("Numero") = ""
        RowTemRpt("Referencia") = ""
        RowTemRpt("Concepto") = ""
        RowTemRpt("SaldoInicial") = 0
        RowTemRpt("Debe") = 0
        RowTemRpt("Haber") = 0
        RowTemRpt("SaldoActual") = 0
        RowTemRpt("Poliza") = ""
        RowTemRpt("Renglon") = 0
        RowTemRpt("Id_cuentactb") = ""
        RowTemRpt("Nombre") = ""
        DtAuxiliar.Rows.Add(RowTemRpt)
        Grid.DataSource = DtAuxiliar

        ' With an account already given, the month range is queried once the table is set up.
        If Trim(TxtCuentaInicial.Text) <> "" Then
            RellenaGrid()
        End If

    End Sub

    Private Sub frmAuxCuentasCTB_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Keeps the tab control as tall as the form minus the action frame and a 40-pixel margin;
        ' any error raised while setting the height is ignored.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' After a Yes, exports what the grid currently shows through Exporta_a_Excel and shows a wait
    ''' cursor during the export.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        Dim MensajeLocal As String
        Dim RespuestaLocal As Integer
        MensajeLocal = "Deseas exportar la informacion mostrada en el Grid a Microsoft Excel"
        RespuestaLocal = MsgBox(MensajeLocal, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel")

        If RespuestaLocal = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' Negative indexes come from header clicks and are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' Column names are compared trimmed and upper-cased, and the current cell must not be on
        ' the last grid row; the target form is closed first so that it opens again with the new
        ' poliza.
        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERPOLIZA" And Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then
            frmVerPoliza.Close()
            VerPoliza()
        End If

        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLREVERTIRPOLIZA" And Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1) And Grid.Rows.Count >= 1 Then
            frmCtbCopiarPoliza.Close()
            DesactualizarPoliza()
        End If

    End Sub


    ''' <summary>
    ''' Opens frmVerPoliza on the current row's poliza only when the grid has more than one row,
    ''' that row is not the last one and the poliza text is not blank.
    ''' </summary>
    Private Sub VerPoliza()
        Dim PolizaLocal As String

        PolizaLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value))

        If Grid.Rows.Count > 1 Then
            If Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1) Then
                If Len(Trim(PolizaLocal)) <> 0 Then
                    frmVerPoliza.Txt_Poliza.Text = PolizaLocal
                    frmVerPoliza.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pre-fills frmCtbCopiarPoliza with the current row's serie, concept, number and date, the
    ''' global company and the action text CERRAR, then shows it modally; the ledger is reloaded
    ''' only if that form set the shared DesactualizoPoliza flag.
    ''' </summary>
    Private Sub DesactualizarPoliza()
        Dim PolizaLocal As String
        Dim FechaLocal As String
        Dim EmpresaLocal As String
        Dim SucursalLocal As String
        Dim NumeroLocal As String
        Dim SerieLocal As String
        Dim ConceptoLocal As String

        PolizaLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value))
        FechaLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFechaDet").Value))
        EmpresaLocal = Trim(Glb_Id_Empresa)
        SucursalLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value))
        NumeroLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNumeroDet").Value))
        SerieLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSerieDet").Value))
        ConceptoLocal = Trim(CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColConcepto").Value))

        If Grid.Rows.Count > 1 Then
            If Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1) Then
                If Len(Trim(PolizaLocal)) <> 0 Then
                    If IsNumeric(NumeroLocal) Then
                        frmCtbCopiarPoliza.CboEmpresa0.Text = EmpresaLocal
                        frmCtbCopiarPoliza.CboSerie0.Text = SerieLocal
                        frmCtbCopiarPoliza.TxtConcepto0.Text = ConceptoLocal
                        ' The IsNumeric check above guards CInt; the number is zero-padded to six
                        ' digits, e.g. 42 becomes 000042.
                        frmCtbCopiarPoliza.TxtNumero0.Text = String.Format("{0:000000}", CInt(NumeroLocal))
                        ' CDate parses the grid's date text with the current culture, so the date
                        ' column must hold text that this culture accepts.
                        frmCtbCopiarPoliza.DpFecha0.Value = CDate(FechaLocal)
                        frmCtbCopiarPoliza.TxtAccion.Text = "CERRAR"
                        frmCtbCopiarPoliza.ShowDialog()
                        If DesactualizoPoliza = True Then
                            ' The flag is reset before the refresh so that a later cancelled
                            ' dialog does not cause another reload.
                            DesactualizoPoliza = False
                            RellenaGrid()
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Looks up the account name when the field loses focus, unless the pointer is over the exit
    ''' button (BtnCancelar) or the field is blank; this lookup passes the company text from the
    ''' main window's combo.
    ''' </summary>
    Private Sub TxtCuentaInicial_LostFocus(sender As Object, e As EventArgs) Handles TxtCuentaInicial.LostFocus
        If BtnCancelar = True Then
            Exit Sub
        End If
        If Trim(TxtCuentaInicial.Text) = "" Then
            Exit Sub
        End If
        TxtNombreCuentaInicial.Text = TraeNomCuentaCtb(Trim(MdiPrincipal.CboEmpresas.Text), Trim(TxtCuentaInicial.Text))
    End Sub

    Private Sub TxtCuentaFinal_LostFocus(sender As Object, e As EventArgs) Handles TxtCuentaFinal.LostFocus
        If BtnCancelar = True Then
            Exit Sub
        End If
        If Trim(TxtCuentaFinal.Text) = "" Then
            Exit Sub
        End If
        ' Same lookup for the final account, but passing Glb_Id_Empresa as the company.
        TxtNombreCuentaFinal.Text = TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaFinal.Text))
    End Sub

    ''' <summary>
    ''' MouseEnter and MouseHover raise BtnCancelar and MouseLeave lowers it, so leaving an account
    ''' field by clicking exit skips the name lookup.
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

    Private Sub BtnBuscaCuenta1_Click(sender As Object, e As EventArgs) Handles BtnBuscaCuenta1.Click
        ' Clearing NumCuentaContable first means that if the selection dialog closes without
        ' setting it, the account fields stay as they were; On Error Resume Next ignores errors
        ' for the rest of the handler.
        NumCuentaContable = ""
        On Error Resume Next
        FrmSelCuentaContable.ShowDialog()
        If Trim(NumCuentaContable) <> "" Then
            TxtCuentaInicial.Text = NumCuentaContable
            TxtNombreCuentaInicial.Text = TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaInicial.Text))
        End If

    End Sub

    Private Sub BtnBuscaCuenta2_Click(sender As Object, e As EventArgs) Handles BtnBuscaCuenta2.Click
        ' Same selection flow as BtnBuscaCuenta1, filling the final account fields instead.
        NumCuentaContable = ""
        On Error Resume Next
        FrmSelCuentaContable.ShowDialog()
        If Trim(NumCuentaContable) <> "" Then
            TxtCuentaFinal.Text = NumCuentaContable
            TxtNombreCuentaFinal.Text = TraeNomCuentaCtb(Trim(Glb_Id_Empresa), Trim(TxtCuentaFinal.Text))
        End If

    End Sub

    ''' <summary>
    ''' Loads the report from a subfolder named after the application title inside the reports
    ''' folder, binds it to DtAuxiliar as last filled and shows it in a new maximised viewer form.
    ''' </summary>
    Private Sub BtnReporte_Click(sender As Object, e As EventArgs) Handles BtnReporte.Click
        Dim NewFrm As New FrmReporte

        NombreReporteCrystal = "rptAuxiliarCuenta.rpt"

        Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
        Reporte.SetDataSource(DtAuxiliar)

        ' Formula values are wrapped in single quotes so the report treats them as string
        ' literals.
        Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & GLb_NombreEmpresa.ToString() & "'"
        Reporte.DataDefinition.FormulaFields("RfcEmpresa").Text = "'" & Glb_Rfc_Empresa.ToString() & "'"
        ' The title shows the dates as day/month/year, unlike the year/month/day text sent to the
        ' query.
        Reporte.DataDefinition.FormulaFields("Periodo").Text = "'" & "Auxiliar de Cuentas " & "de " & Trim(MdiPrincipal.CboEmpresas.Text) & " desde el Dia : " & Format(dpFechaIni.Value, "dd/MM/yyyy") & " Hasta el Dia " & Format(dpFechaFin.Value, "dd/MM/yyyy") & "'"
        NewFrm.Text = "'" & "Auxiliar de Cuentas " & "de " & Trim(MdiPrincipal.CboEmpresas.Text) & " desde el Dia : " & Format(dpFechaIni.Value, "dd/MM/yyyy") & " Hasta el Dia " & Format(dpFechaFin.Value, "dd/MM/yyyy") & "'"

        NewFrm.Visor.ReportSource = Reporte
        NewFrm.WindowState = FormWindowState.Maximized
        NewFrm.Show()

    End Sub

    Private Sub cboSucursal_GotFocus(sender As Object, e As EventArgs) Handles cboSucursal.GotFocus
        pubRellenarCboSucursales(cboSucursal, True, NetVariables.Glb_TipoSucursales_Contabilidad)
    End Sub

    ''' <summary>
    ''' Rows whose ColOrden text is 0 or 2 get a light cyan background, and other Orden values keep
    ''' the default; a row with a non-blank poliza gets the texts Ver and Revertir in its action
    ''' cells. ColOrden and ColPoliza must hold a value, because ToString is called on them
    ''' directly.
    ''' </summary>
    Private Sub Grid_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Grid.RowsAdded
        If Grid.Rows.Item(e.RowIndex).Cells("ColOrden").Value.ToString() = "0" Then
            Grid.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor = Color.LightCyan
        ElseIf Grid.Rows.Item(e.RowIndex).Cells("ColOrden").Value.ToString() = "2" Then
            Grid.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor = Color.LightCyan
        End If

        If Len(Trim(Grid.Rows.Item(e.RowIndex).Cells("ColPoliza").Value.ToString())) > 0 Then
            Grid.Rows(e.RowIndex).Cells("ColVerPoliza").Value = "Ver"
            Grid.Rows(e.RowIndex).Cells("ColRevertirPoliza").Value = "Revertir"
        End If

    End Sub


End Class
