' Lists accounting entries still in capture (table PolizasCaptura) for the current company,
' filtered by branch, user, series, date range and number range, and totals their debits and
' credits. On load the filter combos are filled and the grid is styled; the refresh button runs
' RellenaGrid, which first calls EstableceSql for the query text, since that call also rebuilds
' the shared ParametrosSql list that RellenaGrid then attaches to the command. Double-clicking the
' print column of a row loads that entry's detail lines into DtPoliza through GeneraReportePoliza
' and shows them in a Crystal report. The grid contents can also be exported to Excel.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmRepPolPend

    Dim sql2 As String
    'Variables para el desarrollo del programa
    Dim SqlCriterio As String
    Dim Accion As Integer
    Dim Boton_Cancelar As Boolean

    Dim Poliza As String
    ''' <summary>
    ''' Increased by RellenaGrid for each listed row whose status is AGREGAR and whose series is not
    ''' the automatic "*".
    ''' </summary>
    Dim PolizasxActualizar As Integer
    'Objetos de Conexión
    Dim Rs As SqlDataReader
    Dim RenglonGrid As Integer
    Dim ColumnaGrid As Integer
    Dim Existe As Boolean

    Dim Empresa As String
    Dim Sucursal As String
    Dim FecInicial As String
    Dim FecFinal As String
    Dim Serie As String

    'Parametros de la consulta del Grid
    Dim ParametrosSql As New List(Of SqlParameter)

    ''' <summary>
    ''' Sets colours, alignment and font on the designer-defined columns; the column names used here
    ''' must match those in the designer.
    ''' </summary>
    Private Sub FormateaGrid()

        'Se aplica el color del encabezado (Nombre de las Columnas)
        Grid.Columns("ColImprimir").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColEmpresa").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColSerie").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNumero").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        ' This overrides the light goldenrod set just above, so ColNumero ends up yellow.
        Grid.Columns("ColNumero").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColFecha").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColFechaCap").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColEstatus").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColConcepto").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColDebe").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColHaber").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColDescuadre").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColPoliza").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColUsuario").DefaultCellStyle.BackColor = Color.Yellow

        'Alineación de las Columnas
        Grid.Columns("ColImprimir").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDebe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColHaber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDescuadre").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColNumero").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSerie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColFechaCap").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' Applies to every cell that has no font of its own, including the total row.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

    Private Sub frmRepPolPend_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        VOficina.btnMostrar(Me.cmdRefrescar)

        Conexiones.pubRellenarCboUsuarios(Me.CboUsuarioConsulta, True)
        ' The user filter starts on the logged-in user, so the first refresh shows only that
        ' user's entries.
        Me.CboUsuarioConsulta.Text = Trim(Glb_Usuario)

        FormateaGrid()

        ' The start date defaults to 30 days before today; the end picker keeps its designer
        ' value.
        dpFechaIni.Value = DateAdd(DateInterval.Day, -30, Date.Today)

        Conexiones.pubRellenarCboSeries(Me.CboSerie, Trim(MdiPrincipal.CboEmpresas.Text), True, Trim(Me.CboSerie.Text))

        Conexiones.pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Contabilidad)
        If Me.CboSucursalConsulta.Items.Count > 0 Then
            ' Value "0" is the entry that EstableceSql1 treats as "no branch filter".
            Me.CboSucursalConsulta.SelectedValue = "0"
        End If

        Me.CboSerie.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The tab grows with the form, leaving room for the action frame plus a 40-pixel margin; any
    ''' error while resizing is ignored.
    ''' </summary>
    Private Sub frmRepPolPend_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        'si hay un error se pasa por alto
        On Error Resume Next
        'REESTABLECE HEIGHT DEL TAB....
        SSTab.Height = Me.Height - FrameAcciones.Height - 40

    End Sub

    ''' <summary>
    ''' Builds the grid query from the filter controls; Descuadre is computed in SQL as Debe minus
    ''' Haber, e.g. Debe 1500.00 and Haber 1200.00 give 300.00.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sSql As String

        ' A fresh list per call keeps parameters from the previous refresh from piling up; adding
        ' the same name twice to one command makes it fail.
        ParametrosSql = New List(Of SqlParameter)

        sSql = ""
        sSql = sSql & " Select            "
        sSql = sSql & " Id_empresa,       "
        sSql = sSql & " Serie,            "
        sSql = sSql & " Numero,           "
        sSql = sSql & " Fecha,            "
        sSql = sSql & " Id_sucursal,      "
        sSql = sSql & " Fechacap,         "
        sSql = sSql & " Estatus,          "
        sSql = sSql & " Concepto,         "
        sSql = sSql & " Debe,             "
        sSql = sSql & " Haber,            "
        sSql = sSql & " (Debe - Haber ) AS Descuadre, "
        sSql = sSql & " Poliza,   "
        sSql = sSql & " Usuario   "
        sSql = sSql & " From PolizasCaptura           "
        ' Rows whose Usuario is that literal value are always left out.
        sSql = sSql & " Where Usuario <> 'XXXXXXXXXX' "
        sSql = sSql & " And Id_Empresa =  @Id_Empresa "
        ParametrosSql.Add(New SqlParameter("@Id_Empresa", Trim(MdiPrincipal.CboEmpresas.Text)))


        If Trim(Me.CboSucursalConsulta.Text) <> "" And Trim(Me.CboSucursalConsulta.Text) <> "TODOS" And Trim(Me.CboSucursalConsulta.Text) <> "TODAS" Then
            sSql = sSql & " And Id_Sucursal =  @Id_Sucursal "
            ParametrosSql.Add(New SqlParameter("@Id_Sucursal", Trim(Me.CboSucursalConsulta.Text)))
        End If
        If Trim(Me.CboUsuarioConsulta.Text) <> "" And Trim(Me.CboUsuarioConsulta.Text) <> "TODOS" And Trim(Me.CboUsuarioConsulta.Text) <> "TODAS" Then
            sSql = sSql & " And Usuario =  @Usuario "
            ParametrosSql.Add(New SqlParameter("@Usuario", Trim(Me.CboUsuarioConsulta.Text)))
        End If

        ' An unchecked box compares as 0, so automatic entries (series "*") are hidden unless the
        ' box is ticked.
        If Me.ChkAutomaticas.Checked = 0 Then
            sSql = sSql & " And Serie <>  '*' "
        End If

        If Trim(Me.CboSerie.Text) <> "" And Trim(Me.CboSerie.Text) <> "TODAS" And Trim(Me.CboSerie.Text) <> "TODOS" Then
            sSql = sSql & " And Serie = @Serie"
            ParametrosSql.Add(New SqlParameter("@Serie", Trim(Me.CboSerie.Text)))
        End If

        ' Incluye datos en la sentencia SQL *****************************************************************************************
        sSql = sSql & " And Fecha >= '" & Format(Me.dpFechaIni.Value, "yyyy/MM/dd") & "'"
        sSql = sSql & " And Fecha <= '" & Format(Me.dpFechaFin.Value, "yyyy/MM/dd") & "'"

        ' A number bound is applied only when the box holds a numeric value; anything else leaves
        ' that side of the range open.
        If IsNumeric(Me.TxtNumeroInicial.Text) = True Then
            sSql = sSql & " And Numero >= '" & Trim(Me.TxtNumeroInicial.Text) & "'"
        End If

        If IsNumeric(Me.TxtNumeroFinal.Text) = True Then
            sSql = sSql & " And Numero <= '" & Trim(Me.TxtNumeroFinal.Text) & "' "
        End If

        sSql = sSql & " Order By Id_Empresa, FechaCap , Poliza                "

        EstableceSql = sSql

    End Function

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    ''' <summary>
    ''' Runs the query, adds one grid row per entry, counts pending entries, and ends with a
    ''' grand-total row; errors jump to L0, which shows the message.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Const zSerieAuto As String = "*"
        Dim zSql As String, I As Decimal, II As Decimal, CtosReg As Integer = 0
        '
        zSql = EstableceSql()
        '
        Grid.Rows.Clear()
        Cursor = Cursors.WaitCursor
        Barra.Value = 0

        I = 0 : II = 0
        '
        Dim Cmd_grid As SqlCommand
        Cmd_grid = New SqlCommand(zSql, Conexiones.Glb_cnnServer)
        ' Attaches the parameters that the EstableceSql call just above produced.
        Cmd_grid.Parameters.AddRange(ParametrosSql.ToArray())
        Dim dr_grid As SqlDataReader
        '
        dr_grid = Cmd_grid.ExecuteReader()
        If dr_grid.HasRows Then
            While dr_grid.Read
                '
                Grid.Rows.Add("Imp", Trim(dr_grid!id_empresa), Trim(dr_grid!Serie), Trim(dr_grid!Numero),
                                Format(dr_grid!fecha, "dd/MM/yyyy"), Format(dr_grid!FechaCap, "dd/MM/yyyy"), Trim(dr_grid!Estatus), Trim(dr_grid!Concepto),
                                FormatNumber(dr_grid!Debe, 2), FormatNumber(dr_grid!Haber, 2), FormatNumber(dr_grid!descuadre, 2), Trim(dr_grid!Poliza), Trim(dr_grid!Usuario)
                )

                ' Acumula Totales *****************************************************************************************
                I = I + CDec(dr_grid!Debe)
                II = II + CDec(dr_grid!Haber)
                'LA SERIE AUTOMATICA NO IMPORTA QUE ESTE PENDIENTE
                If Trim(dr_grid!Estatus) = "AGREGAR" Then

                    ' Pending entries in the automatic series are not counted.
                    If Trim(dr_grid!Serie) <> zSerieAuto Then
                        PolizasxActualizar = PolizasxActualizar + 1
                    End If
                Else
                    ' Cell index 6 is the status column, following the argument order of Rows.Add
                    ' above; any status other than AGREGAR is shown pink.
                    Grid.Rows(Grid.Rows.Count - 1).Cells(6).Style.BackColor = Color.LightPink
                End If
                '
                CtosReg = CtosReg + 1
                ' Raising Maximum with each row before incrementing Value keeps Value within
                ' range, e.g. after three rows both are 3.
                Barra.Maximum = CtosReg
                Barra.Value = Barra.Value + 1
            End While
        End If
        '
        Barra.Value = Barra.Maximum
        dr_grid.Close()
        dr_grid = Nothing
        Cmd_grid = Nothing
        '
        Me.Cursor = Cursors.Default
        'Se agrega el Renglon de Gran Total
        Grid.Rows.Add("", "", "", "", "", "", "", "",
                                FormatNumber(I, 2), FormatNumber(II, 2), FormatNumber(I - II, 2), "", "")
        ' The total row shows Debe, Haber and their difference, e.g. totals 5000.00 and 4800.00
        ' give 200.00; because it is always added, the grid has at least one row.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
        '
        Me.Text = " Reporte de Pólizas Pendientes" & " (" & CtosReg & ")"
        ' Leaves before the handler so the normal path does not show an error box.
        Exit Sub
' The reader is closed only if ExecuteReader got far enough to create it.
L0:
        '
        Barra.Value = Barra.Maximum
        If dr_grid IsNot Nothing Then dr_grid.Close()
        dr_grid = Nothing
        Cmd_grid = Nothing

        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, , "Error ( RellenaGrid )")

    End Sub

    Private Function UbicaCelda() As Boolean

    End Function

    ''' <summary>
    ''' Builds a header-detail query joining PolizasCaptura with PolizasCapturaDet on poliza; header
    ''' columns are aliased so they do not clash with same-named detail columns brought in by the
    ''' wildcard.
    ''' </summary>
    Private Function EstableceSql1() As String
        Dim sSql As String


        sSql = ""
        sSql = sSql & " Select        "
        sSql = sSql & " PC.Fechacap,  "
        sSql = sSql & " PC.Estatus,   "
        sSql = sSql & " PC.NomCheque, "
        sSql = sSql & " PC.impcheque, "
        sSql = sSql & " PC.cifra,     "
        sSql = sSql & " PC.Concepto   As PolConcepto,                 "   'Para evitar conflicto con los nombres de Columnas
        sSql = sSql & " PC.Referencia As PolReferencia,               "
        sSql = sSql & " PC.Autonumsuc As PolAutonumsuc,               "
        sSql = sSql & " PC.Folio_aclaracion As PolFolio_Aclaracion,   "

        sSql = sSql & " PC.Usuario,                                   "
        sSql = sSql & " polizascapturadet.*                           "

        sSql = sSql & " From PolizasCaptura PC, PolizasCapturaDet PCD "
        sSql = sSql & " Where PC.poliza = PCD.poliza                  "

        sSql = sSql & " And PC.id_empresa  =  '" & Trim(Glb_Id_Empresa) & "' "


        ' Unlike EstableceSql, the branch filter here depends on the selected value, with "0"
        ' meaning all branches.
        If Trim(Me.CboSucursalConsulta.SelectedValue) <> "0" Then
            sSql = sSql & " And PC.id_sucursal =  '" & Trim(Me.CboSucursalConsulta.Text) & "'"
        End If


        If Trim(Me.CboUsuarioConsulta.Text) <> "" And Trim(Me.CboUsuarioConsulta.Text) <> "TODAS" And Trim(Me.CboUsuarioConsulta.Text) <> "TODOS" Then
            sSql = sSql & " And PC.Usuario     =  '" & Trim(Me.CboUsuarioConsulta.Text) & "' "
        End If


        If Me.ChkAutomaticas.Checked = False Then
            sSql = sSql & " And PC.Serie <>  '*'  "
        End If

        If Trim(Me.CboSerie.Text) <> "" And Trim(Me.CboSerie.Text) <> "TODAS" And Trim(Me.CboSerie.Text) <> "TODOS" Then
            sSql = sSql & " And PC.Serie = '" & Trim(Me.CboSerie.Text) & "'"
        End If

        ' Incluye datos en la sentencia SQL *****************************************************************************************
        sSql = sSql & " And PC.Fecha >= '" & Format(Me.dpFechaIni.Value, "yyyy/MM/dd") & "'"
        sSql = sSql & " And PC.Fecha >= '" & Format(Me.dpFechaFin.Value, "yyyy/MM/dd") & "'"


        If IsNumeric(TxtNumeroInicial.Text) = True Then
            sSql = sSql & " And PC.Numero >= '" & Trim(TxtNumeroInicial.Text) & "'"
        End If

        If IsNumeric(Me.TxtNumeroFinal.Text) = True Then
            sSql = sSql & " And PC.Numero <= '" & Trim(Me.TxtNumeroFinal.Text) & "'"
        End If

        ' Ordering by poliza keeps each entry's detail lines together.
        sSql = sSql & " Order By PC.poliza "

        EstableceSql1 = sSql

    End Function

    Private Sub Cmd_Detalle_Click()

    End Sub

    Private Sub Cmd_Reporte_Click()

    End Sub

    Private Sub FGrid_1_DblClick()

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports only after the user confirms; the wait cursor covers the export call.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        ' Pregunta si se continua *****************************************************************************************
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbYesNo + vbQuestion, "Exportar a Excel") = vbYes Then
            Cursor = Cursors.WaitCursor

            Call Conexiones.Exporta_a_Excel(Me.Grid)

            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CboSucursalConsulta_GotFocus(sender As Object, e As EventArgs) Handles CboSucursalConsulta.GotFocus
        ' Reloads the branch list each time the combo gets focus.
        Conexiones.pubRellenarCboSucursales(Me.CboSucursalConsulta, True, Glb_TipoSucursales_Contabilidad)
    End Sub
    ''' <summary>
    ''' Filled by GeneraReportePoliza and then handed to the report as its data source by
    ''' Grid_CellDoubleClick.
    ''' </summary>
    Dim DtPoliza As New dsContabilidad.rptPolizasDataTable
    Dim rowTemp As DataRow
    ''' <summary>
    ''' Returns True only when the entry's query yields at least one line; the return value starts
    ''' False, so an error or an empty result leaves it False.
    ''' </summary>
    Private Function GeneraReportePoliza(Poliza As String) As Boolean
        On Error GoTo L0
        GeneraReportePoliza = False
        Me.Cursor = Cursors.WaitCursor

        Dim sSql As String = VOficina.EstableceSqlPolizaCaptura(Poliza)
        Dim I As Integer = 0

        Dim Cmd_Rs As New SqlCommand(sSql, Conexiones.Glb_cnnServer)
        Dim Rs As SqlDataReader = Cmd_Rs.ExecuteReader()
        ' Cleared first so lines from a previously printed entry do not appear in the next report.
        DtPoliza.Rows.Clear()
        If Rs.HasRows = True Then
            While Rs.Read
                rowTemp = DtPoliza.NewRow
                rowTemp("Empresa") = Trim(Rs.Item("id_empresa"))
                rowTemp("Sucursal") = Trim(Rs.Item("id_Sucursal"))
                ' The date is stored as yyyy/MM/dd text.
                rowTemp("Fecha") = Format(Rs.Item("Fecha"), "yyyy/MM/dd")
                rowTemp("Poliza") = Trim(Rs.Item("Poliza"))
                rowTemp("Serie") = Rs.Item("Serie")
                rowTemp("Numero") = Rs.Item("Numero")
                rowTemp("Usuario") = Rs.Item("Usuario")
                rowTemp("ConceptoPoliza") = Rs.Item("Concepto")
                rowTemp("Referencia") = Rs.Item("Referencia")
                rowTemp("Renglon") = Rs.Item("Renglon")
                rowTemp("id_cuentaCtb") = Trim(Rs.Item("id_cuentaCtb"))
                rowTemp("Nombre") = Trim(Rs.Item("NomCuentactb"))
                rowTemp("ConceptoDet") = Trim(Rs.Item("concepto"))
                ' Amounts are stored as text with two decimals, e.g. 1234.5 becomes 1,234.50 under
                ' a US-style regional setting.
                rowTemp("Debe") = FormatNumber(Rs.Item("Debe"), 2)
                rowTemp("Haber") = FormatNumber(Rs.Item("Haber"), 2)
                DtPoliza.Rows.Add(rowTemp)
            End While
            ' Set only after every line has been copied.
            GeneraReportePoliza = True
        End If

        Rs.Close()
        Rs = Nothing
        Cmd_Rs = Nothing
        '
        Me.Cursor = Cursors.Default
        Exit Function
L0:

        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        Cmd_Rs = Nothing
        '
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, , "Error ( GeneraReportePoliza )")
    End Function

    ''' <summary>
    ''' Opens the printed report of the entry in the clicked row.
    ''' </summary>
    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        'Selecciona la Poliza
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' At least two rows means at least one entry plus the total row.
        If Trim(UCase(Grid.Columns(e.ColumnIndex).Name)) = "COLIMPRIMIR" And Grid.Rows.Count >= 2 Then
            ' Reads the entry key from the current row, which the double-click made current.
            Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
            If GeneraReportePoliza(Poliza) = True Then
                Dim frm_Reporte As New FrmReporte
                NombreReporteCrystal = "rptPolizaContable.rpt"

                ' The report file is looked up under the report root, in a folder named after the
                ' application title.
                Reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & NombreReporteCrystal)
                ' The formula text is wrapped in single quotes so Crystal treats it as a string
                ' literal.
                Reporte.DataDefinition.FormulaFields("EstatusPoliza").Text = "'" & Trim("La Poliza se encuentra en estatus de CAPTURA") & "'"
                ' The report reads the rows just loaded into DtPoliza.
                Reporte.SetDataSource(DtPoliza)
                frm_Reporte.Text = "'Reporte de Poliza Contable (" & Conexiones.sPoliza(Poliza) & ")'"
                frm_Reporte.Visor.ReportSource = Reporte
                frm_Reporte.WindowState = FormWindowState.Maximized
                frm_Reporte.Show()
            End If
        End If

    End Sub
End Class
