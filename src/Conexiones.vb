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
    ''' Reconstruye CtbSaldos de la empresa y el ejercicio desde PolizasDet: una fila por sucursal y
    ''' cuenta de todo nivel (la cuenta padre suma sus subcuentas, las que empiezan con su clave),
    ''' importes deudor menos acreedor. Saldo_ant = movimientos anteriores al ejercicio; Debe_/Haber_
    ''' de cada mes sin la póliza de cierre (Cierre = 1), que va en Debe_Cie/Haber_Cie; Saldo_ de cada
    ''' mes = saldo del mes anterior + Debe - Haber. Se rehace el ejercicio completo (los saldos son
    ''' acumulados; las formas piden los meses 1 a 12). Si falla, avisa y devuelve False.
    ''' </summary>
    Public Function SP_Reproceso_ra_SALDOSCTB(Empresa As String, Ejercicio As Integer, MesInicial As Integer, MesFinal As Integer) As Boolean
        Dim Campos As String = "id_empresa, id_sucursal, id_cuentactb, ejercicio, saldo_ant"
        Dim Sumas As String = "C.id_empresa, P.id_sucursal, C.id_cuentactb, Cast(@Ejercicio As int), Sum(Case When P.Fecha < @Inicio Then P.Debe - P.Haber Else 0 End)"
        Dim Saldos As String = ""
        Dim Acumulado As String = "saldo_ant"
        For M As Integer = 1 To 12
            Dim Mes As String = LCase(pubMesCorto(M))
            Campos &= ", debe_" & Mes & ", haber_" & Mes
            Sumas &= ", Sum(Case When P.Fecha >= @Inicio And month(P.Fecha) = " & M & " And P.Cierre = 0 Then P.Debe Else 0 End)" &
                     ", Sum(Case When P.Fecha >= @Inicio And month(P.Fecha) = " & M & " And P.Cierre = 0 Then P.Haber Else 0 End)"
            Acumulado &= " + debe_" & Mes & " - haber_" & Mes
            Saldos &= IIf(M = 1, "", ", ") & "saldo_" & Mes & " = " & Acumulado
        Next
        Campos &= ", debe_cie, haber_cie"
        Sumas &= ", Sum(Case When P.Fecha >= @Inicio And P.Cierre <> 0 Then P.Debe Else 0 End)" &
                 ", Sum(Case When P.Fecha >= @Inicio And P.Cierre <> 0 Then P.Haber Else 0 End)"
        Dim Sqls() As String = {
            "Delete From CtbSaldos Where id_empresa = @Empresa And ejercicio = @Ejercicio",
            "Insert Into CtbSaldos (" & Campos & ") Select " & Sumas &
            " From CuentasCtb C Inner Join PolizasDet P On P.id_empresa = C.id_empresa And P.id_cuentactb Like Concat(C.id_cuentactb, '%')" &
            " Where C.id_empresa = @Empresa And P.Fecha < @Fin Group By C.id_empresa, P.id_sucursal, C.id_cuentactb",
            "Update CtbSaldos Set " & Saldos & " Where id_empresa = @Empresa And ejercicio = @Ejercicio"}
        Try
            Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
                Cnn.Open()
                Using Tran As SqlTransaction = Cnn.BeginTransaction()
                    For Each Texto As String In Sqls
                        Using Cmd As New SqlCommand(Texto, Cnn, Tran)
                            Cmd.CommandTimeout = 0
                            Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                            Cmd.Parameters.AddWithValue("@Ejercicio", Ejercicio)
                            Cmd.Parameters.AddWithValue("@Inicio", New Date(Ejercicio, 1, 1))
                            Cmd.Parameters.AddWithValue("@Fin", New Date(Ejercicio + 1, 1, 1))
                            Cmd.ExecuteNonQuery()
                        End Using
                    Next
                    Tran.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al regenerar los saldos contables")
            Return False
        End Try
    End Function
End Module
