Imports System.Data.SqlClient

''' <summary>
''' Conexión al servidor SQL y rutinas de datos compartidas por las formas.
''' </summary>
Public Module Conexiones
    Private cnnServer As SqlConnection

    ''' <summary>
    ''' La conexión compartida, abierta; si la anterior se cerró o se desechó, abre otra.
    ''' </summary>
    Public ReadOnly Property Glb_cnnServer() As SqlConnection
        Get
            If cnnServer Is Nothing OrElse cnnServer.State <> ConnectionState.Open Then
                cnnServer = New SqlConnection(My.Settings.CadenaConexion)
                cnnServer.Open()
            End If
            Return cnnServer
        End Get
    End Property

    ''' <summary>
    ''' Llena el combo con las claves de las empresas; con Todas agrega primero "TODAS".
    ''' </summary>
    Public Sub pubRellenarCboEmpresas(Cbo As ComboBox, Todas As Boolean)
        Cbo.Items.Clear()
        If Todas Then Cbo.Items.Add("TODAS")
        Using Cmd As New SqlCommand("Select Id_Empresa From Empresas Order By Id_Empresa", Glb_cnnServer)
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                While Dr.Read()
                    Cbo.Items.Add(Trim(Dr("Id_Empresa")))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Llena el combo con las sucursales de la empresa del tipo dado; el texto es la clave de la
    ''' sucursal y el valor también, salvo "TODAS" (con Todas), cuyo valor es "0".
    ''' </summary>
    Public Sub pubRellenarCboSucursales(Cbo As ComboBox, Todas As Boolean, Tipo As String)
        Dim Dt As New DataTable
        Dt.Columns.Add("Id_Sucursal")
        Dt.Columns.Add("Valor")
        If Todas Then Dt.Rows.Add("TODAS", "0")
        Using Cmd As New SqlCommand("Select Id_Sucursal From Sucursales Where Id_Empresa = @Empresa And Tipo = @Tipo Order By Id_Sucursal", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            Cmd.Parameters.AddWithValue("@Tipo", Tipo)
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                While Dr.Read()
                    Dt.Rows.Add(Trim(Dr("Id_Sucursal")), Trim(Dr("Id_Sucursal")))
                End While
            End Using
        End Using
        Cbo.DataSource = Nothing
        Cbo.DisplayMember = "Id_Sucursal"
        Cbo.ValueMember = "Valor"
        Cbo.DataSource = Dt
    End Sub

    ''' <summary>
    ''' Llena el combo con las series de pólizas de la empresa ("TODAS" primero con Todas) y deja
    ''' escrito el texto que tenía.
    ''' </summary>
    Public Sub pubRellenarCboSeries(Cbo As ComboBox, Empresa As String, Todas As Boolean, Actual As String)
        Cbo.Items.Clear()
        If Todas Then Cbo.Items.Add("TODAS")
        Using Cmd As New SqlCommand("Select Serie From Series Where Id_Empresa = @Empresa Order By Serie", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                While Dr.Read()
                    Cbo.Items.Add(Trim(Dr("Serie")))
                End While
            End Using
        End Using
        Cbo.Text = Actual
    End Sub

    ''' <summary>
    ''' Llena el combo con las claves de los usuarios ("TODOS" primero con Todos).
    ''' </summary>
    Public Sub pubRellenarCboUsuarios(Cbo As ComboBox, Todos As Boolean)
        Cbo.Items.Clear()
        If Todos Then Cbo.Items.Add("TODOS")
        Using Cmd As New SqlCommand("Select Id_Usuario From Usuarios Order By Id_Usuario", Glb_cnnServer)
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                While Dr.Read()
                    Cbo.Items.Add(Trim(Dr("Id_Usuario")))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Escribe el grid (encabezados y valores de las columnas visibles) en un libro .xlsx nuevo
    ''' en la carpeta de exportación de la configuración, y avisa dónde quedó.
    ''' </summary>
    Public Sub Exporta_a_Excel(Grid As DataGridView)
        Dim Columnas = Grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        Dim Carpeta As String = IO.Path.GetFullPath(My.Settings.RutaExportar)
        IO.Directory.CreateDirectory(Carpeta)
        Dim Archivo As String = IO.Path.Combine(Carpeta, Grid.FindForm().Name & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".xlsx")
        Using Libro As New ClosedXML.Excel.XLWorkbook()
            Dim Hoja = Libro.Worksheets.Add("Hoja1")
            For C As Integer = 0 To Columnas.Count - 1
                Hoja.Cell(1, C + 1).Value = Columnas(C).HeaderText
                For R As Integer = 0 To Grid.Rows.Count - 1
                    If Not Grid.Rows(R).IsNewRow Then
                        Hoja.Cell(R + 2, C + 1).Value = ClosedXML.Excel.XLCellValue.FromObject(Grid.Rows(R).Cells(Columnas(C).Index).Value)
                    End If
                Next
            Next
            Libro.SaveAs(Archivo)
        End Using
        MsgBox("Se Exporto el Grid al Archivo: " & Archivo, vbInformation, "Exportar a Excel")
    End Sub

    ''' <summary>
    ''' Caja de "procesando" en su propio hilo; queda a la vista hasta que quien inició el hilo lo aborta.
    ''' </summary>
    Public Sub MostrarBoxLoading()
        Dim Caja As New Form With {.Text = "Procesando", .Size = New Size(320, 100), .StartPosition = FormStartPosition.CenterScreen,
                                   .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ControlBox = False, .TopMost = True}
        Caja.Controls.Add(New Label With {.Text = "Procesando, espere por favor...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Try
            Application.Run(Caja)
        Catch ex As Threading.ThreadAbortException
            Threading.Thread.ResetAbort()
        Finally
            Caja.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Auxiliar de cuentas (frmAuxCuentasCTB): por cada cuenta afectable del rango con saldo o
    ''' movimientos, un renglón de saldo inicial (orden 0), sus movimientos de PolizasDet entre las
    ''' fechas con el saldo acumulado (orden 1) y uno de totales (orden 2). Saldos según la naturaleza
    ''' de la cuenta; sucursal "" o "TODAS" = todas. Usa su propia conexión, que se cierra con el lector.
    ''' </summary>
    Public Function CONTA_SP_AUX_CONTABLE(Empresa As String, Sucursal As String, FechaIni As String, FechaFin As String,
                                          CtaInicial As String, CtaFinal As String) As SqlDataReader
        Dim Inicio As Date = CDate(FechaIni)
        Dim Mes As Integer = Month(Inicio)
        Dim MesAnt As String = If(Mes = 1, "ant", LCase(pubMesCorto(Mes - 1)))
        Dim FiltroS As String = "", FiltroP As String = "", FiltroM As String = ""
        If Trim(Sucursal) <> "" And Trim(Sucursal) <> "TODAS" And Trim(Sucursal) <> "TODOS" Then
            FiltroS = " And S.id_sucursal = @Sucursal"
            FiltroP = " And P.id_sucursal = @Sucursal"
            FiltroM = " And M.id_sucursal = @Sucursal"
        End If
        Dim Sql As String =
            "With Cuentas As (Select C.id_cuentactb, C.nombre, Case When Upper(C.naturaleza) Like 'D%' Then 1 Else -1 End As Signo, " &
            " (Select Coalesce(Sum(S.saldo_" & MesAnt & "), 0) From CtbSaldos S Where S.id_empresa = C.id_empresa And S.id_cuentactb = C.id_cuentactb And S.ejercicio = @Ejercicio" & FiltroS & ")" &
            " + (Select Coalesce(Sum(P.Debe - P.Haber), 0) From PolizasDet P Where P.id_empresa = C.id_empresa And P.id_cuentactb = C.id_cuentactb And P.Fecha >= @FechaMes And P.Fecha < @FechaIni" & FiltroP & ") As Inicial" &
            " From CuentasCtb C Where C.id_empresa = @Empresa And Upper(C.afectable) Like 'S%' And C.id_cuentactb >= @CtaIni And C.id_cuentactb <= @CtaFin)," &
            " Movtos As (Select M.*, Cu.nombre, Cu.Signo, Cu.Inicial From PolizasDet M, Cuentas Cu Where M.id_empresa = @Empresa And M.id_cuentactb = Cu.id_cuentactb" &
            " And M.Fecha >= @FechaIni And M.Fecha < @FechaSig" & FiltroM & ")," &
            " Lista As (Select * From Cuentas Cu Where Cu.Inicial <> 0 Or Exists (Select 1 From Movtos M Where M.id_cuentactb = Cu.id_cuentactb))" &
            " Select 0 As orden, L.id_cuentactb, L.id_cuentactb As cuentactb, L.nombre As Nombre, '' As Sucursal, '' As Fecha, Null As FechaOrden, '' As Serie, Null As Numero," &
            " '' As Referencia, 'SALDO INICIAL' As Concepto, L.Inicial * L.Signo As SaldoInicial, 0 As Debe, 0 As Haber, L.Inicial * L.Signo As SaldoActual, 0 As Renglon, '' As Poliza From Lista L" &
            " Union All Select 1, M.id_cuentactb, M.id_cuentactb, M.nombre, M.id_sucursal, Convert(varchar(10), M.Fecha, 103), M.Fecha, M.Serie, M.Numero, M.Referencia, M.Concepto," &
            " M.Inicial * M.Signo, M.Debe, M.Haber, (M.Inicial + Sum(M.Debe - M.Haber) Over (Partition By M.id_cuentactb Order By M.Fecha, M.Serie, M.Numero, M.Renglon Rows Unbounded Preceding)) * M.Signo," &
            " M.Renglon, M.Poliza From Movtos M" &
            " Union All Select 2, L.id_cuentactb, L.id_cuentactb, L.nombre, '', '', Null, '', Null, '', 'TOTAL', L.Inicial * L.Signo," &
            " (Select Coalesce(Sum(M.Debe), 0) From Movtos M Where M.id_cuentactb = L.id_cuentactb), (Select Coalesce(Sum(M.Haber), 0) From Movtos M Where M.id_cuentactb = L.id_cuentactb)," &
            " (L.Inicial + (Select Coalesce(Sum(M.Debe - M.Haber), 0) From Movtos M Where M.id_cuentactb = L.id_cuentactb)) * L.Signo, 0, '' From Lista L" &
            " Order By cuentactb, orden, FechaOrden, Serie, Numero, Renglon"
        Dim Cnn As New SqlConnection(My.Settings.CadenaConexion)
        Cnn.Open()
        Dim Cmd As New SqlCommand(Sql, Cnn)
        Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        Cmd.Parameters.AddWithValue("@Sucursal", Trim(Sucursal))
        Cmd.Parameters.AddWithValue("@Ejercicio", Year(Inicio))
        Cmd.Parameters.AddWithValue("@FechaMes", DateSerial(Year(Inicio), Mes, 1))
        Cmd.Parameters.AddWithValue("@FechaIni", Inicio)
        Cmd.Parameters.AddWithValue("@FechaSig", CDate(FechaFin).AddDays(1))
        Cmd.Parameters.AddWithValue("@CtaIni", Trim(CtaInicial))
        Cmd.Parameters.AddWithValue("@CtaFin", Mid(Trim(CtaFinal) & "9999999999999999999", 1, 20))
        Return Cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
End Module
