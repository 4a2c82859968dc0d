' Builds and shows the IVA refund reports for the current company. Each button handler asks for
' confirmation, then calls a generator, and only opens a Crystal Reports viewer if the generator
' returns True. The generator takes its query from a matching Sql* builder, runs it on
' Glb_cnnServer and refills the shared DtCuentas table. The handler then loads the .rpt file, sets
' its Filtro and Empresa formula fields, and binds the report to DtCuentas. Because every report
' reads the same DtCuentas and Reporte, each report must be bound right after its own generator
' has refilled the table.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmAbcDevoluciones
    Inherits System.Windows.Forms.Form

#Region "Reportes"
    ''' <summary>
    ''' Summary report: rows are grouped per provider, movement type, rate and month by SqlReporte.
    ''' The viewer opens only when the user answers Yes and GeneraReporteIVA returns True, which
    ''' needs at least one row and no error.
    ''' </summary>
    Private Sub BtnReporteResumen_Click(sender As Object, e As EventArgs) Handles BtnReporteResumen.Click
        If MsgBox("Deseas Generar El Reporte IVA de la Empresa: " & Trim(Glb_Id_Empresa), MsgBoxStyle.Question + vbYesNo, "Generar Reporte de Devoluciones de IVA") = MsgBoxResult.Yes Then
            If GeneraReporteIVA() = True Then
                Dim Frm = New FrmReporte
                NombreReporteCrystal = "rptDevolucionesIVA2.rpt"
                ' The report file is looked up under GlbRutaAccesoReportes, in a subfolder named
                ' after the application title.
                Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
                Reporte.DataDefinition.FormulaFields("Filtro").Text = "'Reporte de : " & Trim(Glb_Id_Empresa) & " Del " & Format(dpFechaIni.Value, "dd/MM/yyy") & " Al " & Format(dpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & "'"
                Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & TraerNombreEmpresa(Glb_Id_Empresa) & "'"

                ' Binding happens after the formula fields are set, and DtCuentas now holds
                ' exactly the rows just read by GeneraReporteIVA.
                Reporte.SetDataSource(DtCuentas)
                Frm.Text = "Reporte De Devoluciones de IVA"
                Frm.Visor.ReportSource = Reporte
                Frm.WindowState = FormWindowState.Maximized
                Frm.Show()
            End If

        End If
        ' Runs after the dialog whether or not a report was produced, and only for the
        ' "INCLUYENTE" profile; the comparison ignores case and surrounding spaces.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then EvaluarAcciones(Me.Name, Nothing, cmdModificar, cmdConsultar, cmdEliminar)
    End Sub

    ''' <summary>
    ''' Detailed report, built the same way as the summary but fed by GeneraReporteIVADet, so it has
    ''' per-invoice rows with cheque and invoice date.
    ''' </summary>
    Private Sub BtnReporteDetallado_Click(sender As Object, e As EventArgs) Handles BtnReporteDetallado.Click
        If MsgBox("Deseas Generar El Reporte IVA Detallado de la Empresa: " & Trim(Glb_Id_Empresa), MsgBoxStyle.Question + vbYesNo, "Generar Reporte de Devoluciones de IVA Detallado") = MsgBoxResult.Yes Then
            If GeneraReporteIVADet() = True Then
                Dim Frm = New FrmReporte
                NombreReporteCrystal = "rptDevolucionesIVADet2.rpt"
                Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
                Reporte.DataDefinition.FormulaFields("Filtro").Text = "'Reporte de : " & Trim(Glb_Id_Empresa) & " Del " & Format(dpFechaIni.Value, "dd/MM/yyy") & " Al " & Format(dpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & "'"
                Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & TraerNombreEmpresa(Glb_Id_Empresa) & "'"

                Reporte.SetDataSource(DtCuentas)
                Frm.Text = "Reporte De Devoluciones de IVA Detallado"
                Frm.Visor.ReportSource = Reporte
                Frm.WindowState = FormWindowState.Maximized
                Frm.Show()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills DtCuentas from SqlReporte and returns True only when the query returned at least one
    ''' row. An empty result returns False with no message, so the caller shows nothing. Any runtime
    ''' error jumps to L0, which returns False and shows the error text.
    ''' </summary>
    Private Function GeneraReporteIVA() As Boolean
        On Error GoTo L0
        Dim vsql As String
        vsql = SqlReporte()
        GeneraReporteIVA = False
        Dim Cmd = New SqlClient.SqlCommand(vsql, Glb_cnnServer)
        ' Both parameters are always added, but the query only references them when SqlReporte
        ' appended the matching condition. The values are trimmed here, so a provider typed as "
        ' 12" passes IsNumeric in the builder and is sent as "12".
        Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(txtProveedor.Text))
        Dim dtr As SqlClient.SqlDataReader
        dtr = Cmd.ExecuteReader
        Cursor = Cursors.WaitCursor
        ' Rows from the previous report are discarded first. If an error hits partway through the
        ' loop, the table keeps only the rows added so far, but the False result stops them from
        ' being shown.
        DtCuentas.Rows.Clear()
        If dtr.HasRows Then
            Do While dtr.Read
                ' Each assignment needs DtCuentas to already have a column with that name. A
                ' missing column raises an error and ends up at L0.
                RowTemp = DtCuentas.NewRow
                RowTemp.Item("empresa") = Trim(dtr.Item("empresa"))
                RowTemp.Item("TipoMov") = Trim(dtr.Item("TipoMov"))
                RowTemp.Item("Proveedor") = Trim(dtr.Item("Proveedor"))
                RowTemp.Item("Nombre") = Trim(dtr.Item("Nombre"))
                ' Hyphens are stripped from the RFC, so "ABC-123" is stored as "ABC123".
                RowTemp.Item("RFC") = Trim(Replace(dtr.Item("RFC"), "-", ""))
                RowTemp.Item("Fact") = Trim(dtr.Item("Fact"))
                RowTemp.Item("Ejercicio") = Trim(dtr.Item("Ejercicio"))
                RowTemp.Item("Periodo") = Trim(dtr.Item("Periodo"))
                RowTemp.Item("Tasa") = Trim(dtr.Item("Tasa"))
                ' Amounts are stored as text rounded to whole units with digit grouping. For
                ' example, 1234.56 becomes "1,235" under common regional settings.
                RowTemp.Item("SubTotal") = FormatNumber(dtr.Item("SubTotal"), 0)
                RowTemp.Item("IVA") = FormatNumber(dtr.Item("IVA"), 0)
                DtCuentas.Rows.Add(RowTemp)
            Loop
            GeneraReporteIVA = True
        End If
        Cursor = Cursors.Default
        dtr.Close()
        Cmd = Nothing
        dtr = Nothing

        Exit Function

' Error exit. The reader is closed only if ExecuteReader got far enough to assign it, and the wait
' cursor is always reset.
L0:
        Cmd = Nothing
        If Not dtr Is Nothing Then dtr.Close()
        dtr = Nothing
        Cursor = Cursors.Default
        GeneraReporteIVA = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReporteIVA )")
    End Function

    ''' <summary>
    ''' Same flow as GeneraReporteIVA, but reads SqlReporteDet and keeps Cheque, FechaFact and
    ''' Importe instead of Tasa and Fact.
    ''' </summary>
    Private Function GeneraReporteIVADet() As Boolean
        On Error GoTo L0
        Dim vsql As String
        vsql = SqlReporteDet()
        GeneraReporteIVADet = False
        Dim Cmd = New SqlClient.SqlCommand(vsql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(txtProveedor.Text))
        Dim dtr As SqlClient.SqlDataReader
        dtr = Cmd.ExecuteReader
        Cursor = Cursors.WaitCursor
        DtCuentas.Rows.Clear()
        If dtr.HasRows Then
            Do While dtr.Read
                RowTemp = DtCuentas.NewRow
                RowTemp.Item("empresa") = Trim(dtr.Item("empresa"))
                RowTemp.Item("TipoMov") = Trim(dtr.Item("TipoMov"))
                RowTemp.Item("Proveedor") = Trim(dtr.Item("Proveedor"))
                RowTemp.Item("Nombre") = Trim(dtr.Item("Nombre"))
                RowTemp.Item("RFC") = Trim(Replace(dtr.Item("RFC"), "-", ""))
                RowTemp.Item("Cheque") = Trim(dtr.Item("Cheque"))
                ' The invoice date is stored as day/month/year text rather than as a date value.
                RowTemp.Item("FechaFact") = Format(dtr.Item("FechaFact"), "dd/MM/yyyy")
                RowTemp.Item("Ejercicio") = Trim(dtr.Item("Ejercicio"))
                RowTemp.Item("Periodo") = Trim(dtr.Item("Periodo"))
                ' The detailed amounts keep two decimals, so 1234.5 becomes "1,234.50", unlike the
                ' whole-unit amounts in the summary.
                RowTemp.Item("SubTotal") = FormatNumber(dtr.Item("SubTotal"), 2)
                RowTemp.Item("Importe") = FormatNumber(dtr.Item("Importe"), 2)
                RowTemp.Item("IVA") = FormatNumber(dtr.Item("IVA"), 2)
                DtCuentas.Rows.Add(RowTemp)
            Loop
            GeneraReporteIVADet = True
        End If
        Cursor = Cursors.Default
        dtr.Close()
        Cmd = Nothing
        dtr = Nothing

        Exit Function

L0:
        Cmd = Nothing
        If Not dtr Is Nothing Then dtr.Close()
        dtr = Nothing
        Cursor = Cursors.Default
        GeneraReporteIVADet = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReporteIVADet )")

    End Function

    ''' <summary>
    ''' Fills DtCuentas from SqlReporteDetalle2, whose rows are grouped by cheque and month without
    ''' provider data. TipoMov gets the fixed text "Tipo", and Proveedor and Nombre get empty
    ''' strings, so the columns the report layout expects still hold values.
    ''' </summary>
    Private Function GeneraReporteIVADetCheque() As Boolean
        On Error GoTo L0
        Dim vsql As String
        vsql = SqlReporteDetalle2()
        GeneraReporteIVADetCheque = False
        Dim Cmd = New SqlClient.SqlCommand(vsql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(txtProveedor.Text))
        Dim dtr As SqlClient.SqlDataReader
        dtr = Cmd.ExecuteReader
        Cursor = Cursors.WaitCursor
        DtCuentas.Rows.Clear()
        If dtr.HasRows Then
            Do While dtr.Read
                RowTemp = DtCuentas.NewRow
                RowTemp.Item("Empresa") = Trim(dtr.Item("Empresa"))
                RowTemp.Item("TipoMov") = Trim("Tipo")
                RowTemp.Item("Proveedor") = Trim("")
                RowTemp.Item("Nombre") = Trim("")
                RowTemp.Item("Cheque") = Trim(dtr.Item("Cheque"))
                RowTemp.Item("Ejercicio") = Trim(dtr.Item("Ejercicio"))
                ' The numeric month, for example 3, is passed to NombreMes, so Periodo holds its
                ' result instead of the number.
                RowTemp.Item("Periodo") = NombreMes(CInt(Trim(dtr.Item("Periodo"))))
                RowTemp.Item("SubTotal") = FormatNumber(dtr.Item("SubTotal"), 2)
                RowTemp.Item("Importe") = FormatNumber(dtr.Item("Importe"), 2)
                RowTemp.Item("IVA") = FormatNumber(dtr.Item("IVA"), 2)
                DtCuentas.Rows.Add(RowTemp)
            Loop
            GeneraReporteIVADetCheque = True
        End If
        Cursor = Cursors.Default
        dtr.Close()
        Cmd = Nothing
        dtr = Nothing

        Exit Function

L0:
        Cmd = Nothing
        If Not dtr Is Nothing Then dtr.Close()
        dtr = Nothing
        Cursor = Cursors.Default
        GeneraReporteIVADetCheque = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReporteIVADetCheque )")
    End Function

    ''' <summary>
    ''' Builds the summary query. It joins movements to providers, restricts them to the picked date
    ''' range and the current company, and adds optional status and provider conditions. The result
    ''' has one row per provider, type, rate, year, month and status. For example, three movements
    ''' of one provider at one rate in the same month become one row with Fact = 3 and the summed
    ''' Subtotal, IVA and Total.
    ''' </summary>
    Private Function SqlReporte() As String
        Dim vsql As String
        vsql = ""
        vsql = vsql & " "
        vsql = vsql & " Select M.Empresa, "
        vsql = vsql & " M.TipoMov,    "
        vsql = vsql & " M.Proveedor,  "
        vsql = vsql & " P.Nombre,     "
        vsql = vsql & " M.Tasa,       "
        vsql = vsql & " Year(M.FechaMov) AS Ejercicio,    "
        vsql = vsql & " Month(M.FechaMov) AS Periodo,     "
        vsql = vsql & " CoalEsce(Sum(M.Iva),0) As IVA,    "
        vsql = vsql & " P.Rfc,        "
        vsql = vsql & " CoalEsce(Sum(M.Subtotal),0) As SubTotal,  "
        vsql = vsql & " CoalEsce(Sum(M.Total),0) As Total,        "
        vsql = vsql & " CoalEsce(Count(*),0) AS Fact,             "
        vsql = vsql & " M.Estatus     "
        vsql = vsql & " From DevolucionesIva M, Proveedores P     "
        vsql = vsql & " Where M.Proveedor     = P.Proveedor       "
        ' The picker dates are embedded as yyyy/MM/dd literals, and both ends of the range are
        ' inclusive comparisons.
        vsql = vsql & " And M.FechaMov >= '" & Format(dpFechaIni.Value, "yyyy/MM/dd") & "'   "
        vsql = vsql & " And M.FechaMov <= '" & Format(dpFechaFin.Value, "yyyy/MM/dd") & "'   "
        vsql = vsql & " And M.Empresa     = '" & Trim(Glb_Id_Empresa) & "'       "
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            vsql = vsql & " And M.Estatus = @Estatus"
        End If
        ' The provider condition is added only for non-empty numeric text. "123" filters by
        ' provider, while "ABC" or an empty box returns all providers.
        If Len(txtProveedor.Text) >= 1 And IsNumeric(txtProveedor.Text) Then
            vsql = vsql & " And M.Proveedor=@Proveedor "
        End If
        ' Every non-aggregated column in the SELECT must appear here, or SQL Server rejects the
        ' query. Adding a selected column means adding it to this list too.
        vsql = vsql & " Group By M.Proveedor, "
        vsql = vsql & " M.TipoMov,    "
        vsql = vsql & " M.Tasa,       "
        vsql = vsql & " M.Empresa,    "
        vsql = vsql & " P.Nombre,     "
        vsql = vsql & " P.Rfc,        "
        vsql = vsql & " YEAR(M.FechaMov), "
        vsql = vsql & " MONTH(M.FechaMov),"
        vsql = vsql & " M.Estatus "

        SqlReporte = vsql
    End Function

    ''' <summary>
    ''' Builds the per-cheque query. It reads only DevolucionesIva, with no provider join, and
    ''' groups by company, cheque, year and month. All movements paid with one cheque in one month
    ''' therefore add up to a single row.
    ''' </summary>
    Private Function SqlReporteDetalle2() As String
        Dim vsql As String
        vsql = ""
        vsql = vsql & " Select Empresa,   "
        vsql = vsql & " Year  (FechaMov) As Ejercicio,    "
        vsql = vsql & " Month (FechaMov) As Periodo,      "
        vsql = vsql & " CoalEsce(Sum(Subtotal),0) As Subtotal,    "
        vsql = vsql & " CoalEsce(Sum(Iva),0) As IVA,  "
        vsql = vsql & " CoalEsce(Sum(Total),0) As Importe,        "
        vsql = vsql & " Cheque, CoalEsce(Count(*),0) As Facturas  "
        vsql = vsql & " From DevolucionesIva M        "
        vsql = vsql & " Where M.FechaMov >= '" & Format(dpFechaIni.Value, "yyyy/MM/dd") & "' "
        vsql = vsql & " And M.FechaMov   <= '" & Format(dpFechaFin.Value, "yyyy/MM/dd") & "' "
        vsql = vsql & " And M.Empresa     = '" & Trim(Glb_Id_Empresa) & "'       "
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            vsql = vsql & " And M.Estatus = @Estatus"
        End If
        If Len(txtProveedor.Text) >= 1 And IsNumeric(txtProveedor.Text) Then
            vsql = vsql & " And M.Proveedor=@Proveedor "
        End If

        ' Estatus and Proveedor can still be filtered on above but are not grouped or selected, so
        ' a cheque's totals merge across statuses and providers.
        vsql = vsql & " Group By Empresa, "
        vsql = vsql & " Cheque,           "
        vsql = vsql & " Year(FechaMov),   "
        vsql = vsql & " Month(FechaMov)   "

        SqlReporteDetalle2 = vsql
    End Function

    ''' <summary>
    ''' Builds the detailed query. It uses the same filters as SqlReporte but groups down to cheque,
    ''' invoice number and invoice date, so each invoice of a provider within a month normally gives
    ''' its own row with summed amounts.
    ''' </summary>
    Private Function SqlReporteDet() As String
        Dim vsql As String
        vsql = ""
        vsql = vsql & " Select DI.Empresa, "
        vsql = vsql & " Year(DI.FechaMov) As Ejercicio, "
        vsql = vsql & " DI.TipoMov,       "
        vsql = vsql & " DI.Proveedor,     "
        vsql = vsql & " P.Nombre,         "
        vsql = vsql & " Month(DI.FechaMov) As Periodo, "
        vsql = vsql & " CoalEsce(Sum(DI.Subtotal),0) As Subtotal, "
        vsql = vsql & " CoalEsce(Sum(DI.Iva),0) As IVA,           "
        vsql = vsql & " CoalEsce(Sum(DI.Total),0) As Importe,"
        vsql = vsql & " DI.Cheque,    "
        vsql = vsql & " P.Rfc,        "
        vsql = vsql & " DI.Factura,   "
        vsql = vsql & " DI.FechaFact  "
        vsql = vsql & " From DevolucionesIva DI, Proveedores P    "
        vsql = vsql & " Where DI.Proveedor     = P.Proveedor       "
        vsql = vsql & " And DI.FechaMov >= '" & Format(dpFechaIni.Value, "yyyy/MM/dd") & "'   "
        ' SQL Server's identifier comparison usually ignores case under a case-insensitive
        ' collation, so "Di" resolves to the DI alias here.
        vsql = vsql & " And Di.FechaMov <= '" & Format(dpFechaFin.Value, "yyyy/MM/dd") & "'   "
        vsql = vsql & " And DI.Empresa     = '" & Trim(Glb_Id_Empresa) & "'       "
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            vsql = vsql & " And DI.Estatus = @Estatus"
        End If
        If Len(txtProveedor.Text) >= 1 And IsNumeric(txtProveedor.Text) Then
            vsql = vsql & " And DI.Proveedor=@Proveedor "
        End If
        vsql = vsql & " Group By DI.Empresa,  "
        vsql = vsql & " DI.TipoMov,           "
        vsql = vsql & " DI.Cheque,            "
        vsql = vsql & " YEAR(DI.FechaMov),    "
        vsql = vsql & " MONTH(DI.FechaMov),   "
        vsql = vsql & " DI.Proveedor,         "
        vsql = vsql & " P.nombre,     "
        vsql = vsql & " P.Rfc,        "
        vsql = vsql & " DI.Factura,   "
        vsql = vsql & " DI.FechaFact  "

        SqlReporteDet = vsql
    End Function

    ''' <summary>
    ''' Uses the same data as the summary report, filled by GeneraReporteIVA, but renders it with a
    ''' different layout file. Unlike the summary handler, it does not run EvaluarAcciones
    ''' afterwards.
    ''' </summary>
    Private Sub btnReporteProv_Click(sender As Object, e As EventArgs) Handles btnReporteProv.Click
        If MsgBox("Deseas Generar El Reporte IVA de la Empresa: " & Trim(Glb_Id_Empresa), MsgBoxStyle.Question + vbYesNo, "Generar Reporte de Devoluciones de IVA") = MsgBoxResult.Yes Then
            If GeneraReporteIVA() = True Then
                Dim Frm = New FrmReporte
                NombreReporteCrystal = "rptDevolucionesIVADetGer2.rpt"
                Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
                Reporte.DataDefinition.FormulaFields("Filtro").Text = "'Reporte de : " & Trim(Glb_Id_Empresa) & " Del " & Format(dpFechaIni.Value, "dd/MM/yyy") & " Al " & Format(dpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & "'"
                Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & TraerNombreEmpresa(Glb_Id_Empresa) & "'"

                Reporte.SetDataSource(DtCuentas)
                Frm.Text = "Reporte De Devoluciones de IVA"
                Frm.Visor.ReportSource = Reporte
                Frm.WindowState = FormWindowState.Maximized
                Frm.Show()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Cheque-grouped report. It relies on GeneraReporteIVADetCheque having refilled DtCuentas, so
    ''' its layout reads the fixed TipoMov text and the month names produced there.
    ''' </summary>
    Private Sub cmdReporteSilvia_Click(sender As Object, e As EventArgs) Handles cmdReporteSilvia.Click
        If MsgBox("Deseas Generar El Reporte IVA Resumido Por Cheque de : " & Trim(Glb_Id_Empresa), MsgBoxStyle.Question + vbYesNo, "Generar Reporte de Devoluciones de IVA Resumido") = MsgBoxResult.Yes Then
            If GeneraReporteIVADetCheque() = True Then
                Dim Frm = New FrmReporte
                NombreReporteCrystal = "rptDevolucionesIVADetMarta.rpt"
                Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
                Reporte.DataDefinition.FormulaFields("Filtro").Text = "'Reporte de : " & Trim(Glb_Id_Empresa) & " Del " & Format(dpFechaIni.Value, "dd/MM/yyy") & " Al " & Format(dpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & "'"
                Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & TraerNombreEmpresa(Glb_Id_Empresa) & "'"

                Reporte.SetDataSource(DtCuentas)
                Frm.Text = "Reporte De Devoluciones de IVA Agrupado Por Cheque"
                Frm.Visor.ReportSource = Reporte
                Frm.WindowState = FormWindowState.Maximized
                Frm.Show()
            End If

        End If
    End Sub

#End Region
End Class
