' Lists rows from the XmlRecibidos table in a grid, filtered by an inclusive date range and
' optional emitter RFC, receiver RFC, series, folio and voucher type, and can export the grid to
' Excel. Load styles the grid, fills the combos and sets defaults, and the refresh button then
' calls RellenaGrid. RellenaGrid hands an empty parameter list to EstableceSql, which reads the
' filter controls at that moment, returns the query text and fills the list. The command then runs
' on Glb_cnnServer, and each returned row is added to the grid with its amounts formatted.
Imports System.Data.SqlClient
Public Class frmFacturasEmitidas
    Private Sub frmFacturasEmitidas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()
        VOficina.CargaRFCEmpresas(CboRfcReceptorConsulta, True)
        ' Setting SelectedIndex to 0 needs each combo to already hold at least one item, so the
        ' combos must be filled before these lines run.
        CboRfcReceptorConsulta.SelectedIndex = 0
        cboRfcEmisorConsulta.SelectedIndex = 0
        CboTipoComprobanteConsulta.SelectedIndex = 0
        ' Only the start date is set here, to 30 days before today; the end picker keeps its
        ' designer value.
        DpFechaIni.Value = DateAdd(DateInterval.Day, -30, Date.Today)
    End Sub
    Private Sub FormateaGrid()
        ' Emitter, receiver and date/series/folio columns get their own background colors so the
        ' groups stand apart.
        Grid.Columns("ColRfcEmisor").DefaultCellStyle.BackColor = Color.LightCyan
        Grid.Columns("ColRfcReceptor").DefaultCellStyle.BackColor = Color.LightGreen
        Grid.Columns("ColFecha").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColSerie").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColFolio").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRfcEmisor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRfcReceptor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColConceptos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSerie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFolio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFolioFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColVersion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoDeComprobante").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Money and exchange-rate columns are right-aligned so their decimal points line up.
        Grid.Columns("ColSubTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColMoneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid.Columns("ColTipoCambio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColnoCertificado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColnoCertificadoSat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaFact").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaTimbrado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub
    Private Sub frmFacturasEmitidas_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Any error raised while resizing is ignored, so a resize never shows an error; the tab
        ' takes the form height minus the action frame and a 40-pixel margin.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
    End Sub
    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    Private Sub RellenaGrid()
        Dim Fila As Integer
        ' Any failure from here on jumps to L0, which closes the reader if it was opened, restores
        ' the cursor and shows the error text.
        On Error GoTo L0
        Dim Sql As String = ""
        Dim SubTotal, Descuento, Total As Decimal
        SubTotal = 0
        Descuento = 0
        Total = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Parametros As New List(Of SqlParameter)
        ' EstableceSql must run before AddRange, because it is the call that fills Parametros with
        ' the values the query text refers to.
        Sql = EstableceSql(Parametros)
        ' The grid is cleared before the query runs, so a failed query leaves it empty rather than
        ' showing stale rows.
        Grid.Rows.Clear()
        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddRange(Parametros.ToArray)
        Dim dtr As SqlDataReader = cmd.ExecuteReader
        If dtr.HasRows Then
            Dim SbTt, Dscnt, Ttl As Decimal
            While dtr.Read = True
                SbTt = 0
                Dscnt = 0
                Ttl = 0
                ' Amounts that are not numeric, such as database nulls, stay at 0 and so display
                ' as 0.00.
                If IsNumeric(dtr.Item("SubTotal")) Then SbTt = dtr.Item("SubTotal")
                If IsNumeric(dtr.Item("Descuento")) Then Dscnt = dtr.Item("Descuento")
                If IsNumeric(dtr.Item("Total")) Then Ttl = dtr.Item("Total")
                ' The values must be given in the grid's column order; the first cell holds the
                ' text "Imprimir" and the amounts are formatted to two decimals, so 1234.5 shows
                ' as 1,234.50 under a culture that groups with commas.
                Grid.Rows.Add("Imprimir", _
                              Trim(dtr.Item("FechaFact")), _
                              Trim(dtr.Item("Serie")), _
                              Trim(dtr.Item("Folio")), _
                              Trim(dtr.Item("RfcEmisor")), _
                              Trim(dtr.Item("NombreEmisor")), _
                              Trim(dtr.Item("RfcReceptor")), _
                              Trim(dtr.Item("NombreReceptor")), _
                              Trim(dtr.Item("Conceptos")), _
                          FormatNumber(SbTt, 2), _
                          FormatNumber(Dscnt, 2), _
                          FormatNumber(Ttl, 2), _
                              Trim(dtr.Item("Version")), _
                              Trim(dtr.Item("tipoDeComprobante")), _
                              Trim(dtr.Item("UUID")), _
                              Trim(dtr.Item("LugarExpedicion")), _
                              Trim(dtr.Item("MetodoDePago")), _
                              Trim(dtr.Item("NumCtaPago")), _
                              Trim(dtr.Item("formaDePago")), _
                              Trim(dtr.Item("CondicionesDePago")), _
                              Trim(dtr.Item("Moneda")), _
                              Trim(dtr.Item("TipoCambio")), _
                              Trim(dtr.Item("noCertificado")), _
                              Trim(dtr.Item("noCertificadoSAT")), _
                              Trim(dtr.Item("Fecha")), _
                              Trim(dtr.Item("FechaTimbrado")), _
                              Trim(dtr.Item("id_Usuario")))
                ' The bar's Maximum is kept one above Value so Value never passes it; after 3 rows
                ' Maximum is 4 and Value is 3.
                Fila = Fila + 1
                Barra.Maximum = Fila + 1
                Barra.Value = Fila
            End While
        End If
        ' The bar is shown full once reading ends, including when no rows came back.
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        dtr.Close()
        dtr = Nothing
        cmd = Nothing
        ' When more than one row is present, a blank row colored yellow is appended at the end of
        ' the list.
        If Grid.Rows.Count > 1 Then
            Grid.Rows.Add("")
            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        End If
        Exit Sub
' Error path: it releases the same objects as the normal path and reports the error in a message
' box titled with the method name.
L0:
        If Not dtr Is Nothing Then dtr.Close()
        dtr = Nothing
        cmd = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, , "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Builds the query text and adds one SqlParameter to the caller's list for each optional
    ''' filter in use; each clause is added together with its parameter, so the names in the text
    ''' always have values.
    ''' </summary>
    Private Function EstableceSql(ByVal Parametros As List(Of SqlParameter)) As String
        Dim Sql As String = ""
        Sql = Sql + " Select            "
        Sql = Sql + " Fecha,            "
        Sql = Sql + " FechaFact,        "
        Sql = Sql + " RfcEmisor,        "
        Sql = Sql + " RfcReceptor,      "
        Sql = Sql + " NombreEmisor,     "
        Sql = Sql + " NombreReceptor,   "
        Sql = Sql + " Folio,            "
        Sql = Sql + " xml.UUID,         "
        Sql = Sql + " Version,          "
        Sql = Sql + " tipoDeComprobante,"
        Sql = Sql + " noCertificado,    "
        Sql = Sql + " serie,            "
        Sql = Sql + " metodoDePago,     "
        Sql = Sql + " NumCtaPago,       "
        Sql = Sql + " formaDePago,      "
        Sql = Sql + " tipocambio,       "
        Sql = Sql + " Moneda,           "
        Sql = Sql + " LugarExpedicion,  "
        Sql = Sql + " condicionesDePago,"
        Sql = Sql + " motivoDescuento,  "
        ' Conceptos is the number of XmlRecibidosDet rows that share the header's UUID.
        Sql = Sql + " (Select Count(*) From XmlRecibidosDet     "
        Sql = Sql + " Where UUID = xml.UUID ) As Conceptos,     "
        Sql = Sql + " descuento,        "
        Sql = Sql + " subtotal,         "
        Sql = Sql + " total,            "
        Sql = Sql + " nocertificadoSat, "
        Sql = Sql + " FechaTimbrado,    "
        Sql = Sql + " SelloSat,         "
        Sql = Sql + " selloCfd,         "
        Sql = Sql + " RutaPdf,          "
        Sql = Sql + " RutaXml,          "
        Sql = Sql + " Xml.id_Usuario    "
        Sql = Sql + " From XmlRecibidos Xml     "
        ' This fixed condition drops rows with an empty emitter RFC and gives a first WHERE term,
        ' so every later filter can start with And.
        Sql = Sql + " Where RfcEmisor <> ''     "
        ' Dates are inlined as yyyy/MM/dd text rather than parameters, and both ends are
        ' inclusive: the end is compared before the next day, so any time on the last day counts.
        Sql = Sql + " And FechaFact >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'         "
        Sql = Sql + " And FechaFact < '" & Format(DateAdd(DateInterval.Day, 1, DpFechaFin.Value), "yyyy/MM/dd") & "'         "
        If Trim(cboRfcEmisorConsulta.Text) <> "" And Trim(cboRfcEmisorConsulta.Text) <> "TODAS" And Trim(cboRfcEmisorConsulta.Text) <> "TODOS" Then
            Sql = Sql + " And RfcEmisor  Like ('%' + @RfcEmisor + '%')     "
            Parametros.Add(New SqlParameter("@RfcEmisor", Trim(cboRfcEmisorConsulta.Text)))
        End If
        ' The receiver filter uses the same rule as the emitter one, including the substring
        ' match.
        If Trim(CboRfcReceptorConsulta.Text) <> "" And Trim(CboRfcReceptorConsulta.Text) <> "TODAS" And Trim(CboRfcReceptorConsulta.Text) <> "TODOS" Then
            Sql = Sql + " And RfcReceptor Like ('%' + @RfcReceptor + '%')  "
            Parametros.Add(New SqlParameter("@RfcReceptor", Trim(CboRfcReceptorConsulta.Text)))
        End If
        If Trim(CboSerieConsulta.Text) <> "" And Trim(CboSerieConsulta.Text) <> "TODOS" And Trim(CboSerieConsulta.Text) <> "TODAS" Then
            ' Unlike the RFC filters, series and folio must match exactly, and both are passed as
            ' trimmed text.
            Sql = Sql + " And Serie = @Serie                 "
            Parametros.Add(New SqlParameter("@Serie", Trim(CboSerieConsulta.Text)))
        End If
        If Trim(TxtFolioConsulta.Text) <> "" And Trim(TxtFolioConsulta.Text) <> "TODOS" And Trim(TxtFolioConsulta.Text) <> "TODAS" Then
            Sql = Sql + " And Folio = @Folio                     "
            Parametros.Add(New SqlParameter("@Folio", Trim(TxtFolioConsulta.Text)))
        End If
        If Trim(CboTipoComprobanteConsulta.Text) <> "TODOS" And Trim(CboTipoComprobanteConsulta.Text) <> "" Then
            Sql = Sql + " And tipoDeComprobante = @Tipo                "
            Parametros.Add(New SqlParameter("@Tipo", CboTipoComprobanteConsulta.Text))
        End If
        ' Rows are sorted by Fecha and then by receiver RFC.
        Sql = Sql + " Order By Fecha Asc , RfcReceptor Asc  "
        Return Sql
    End Function
    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        ' The grid rows are cleared before the form closes.
        Grid.Rows.Clear()
        Me.Close()
    End Sub
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        ' Export runs only when the user answers Yes, and the wait cursor is shown while
        ' Exporta_a_Excel works on the grid as it is displayed, including the yellow closing row.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
