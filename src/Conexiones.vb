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
        Dim Caja As Form = Nothing
        ' La caja se crea y atiende sus mensajes dentro de un Finally, donde el aborto espera: así cae
        ' en el Sleep y no dentro del manejo de un mensaje, donde Windows Forms de Mono lo trataría como
        ' excepción del hilo y cerraría la aplicación.
        Try
            Do
                Try
                Finally
                    If Caja Is Nothing Then
                        Caja = New Form With {.Text = "Procesando", .Size = New Size(320, 100), .StartPosition = FormStartPosition.CenterScreen,
                                              .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ControlBox = False, .TopMost = True}
                        Caja.Controls.Add(New Label With {.Text = "Procesando, espere por favor...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
                        Caja.Show()
                    End If
                    Application.DoEvents()
                End Try
                Threading.Thread.Sleep(50)
            Loop
        Catch ex As Threading.ThreadAbortException
            Threading.Thread.ResetAbort()
        Finally
            If Caja IsNot Nothing Then Caja.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clave de la forma (origen de los movimientos) con que se guardan las cuentas de un concepto
    ''' de flujo: 1 (y 0, sin forma elegida) cobranza de clientes, 2 pagos, 3 otros movimientos y
    ''' 4 traspasos de tesorería.
    ''' </summary>
    Private Function FormaFlujo(Forma As Integer) As String
        Select Case Forma
            Case 2 : Return "SolPago"
            Case 3 : Return "SolOtrosMovtos"
            Case 4 : Return "TrasCtaBancos"
            Case Else : Return "RegistroCobranza"
        End Select
    End Function

    ''' <summary>
    ''' Alta (4) = 1, cambio (4) = 2 o baja (4) = 3 de un concepto de flujo de efectivo de la empresa.
    ''' Parámetros: (0) Id_Concepto (vacío en el alta, que toma el siguiente), (1) Concepto,
    ''' (2) Clasificacion, (3) Orden en el cambio y, en el alta, 1 si el orden va en blanco (queda
    ''' al final) o 0 si se da en (5). Si el orden dado ya lo tiene otro concepto, los de orden igual
    ''' o mayor se recorren uno. La baja quita también sus cuentas asignadas.
    ''' Resultado (0) = "0" si se hizo, "1" si no ((1) trae el error).
    ''' </summary>
    Public Function EEFF_SPR_Flujo_ABCConceptos(sParams() As String) As String()
        Dim Resultado(4) As String
        Dim Tx As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            Dim Cmd As New SqlCommand("", Glb_cnnServer, Tx)
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Dim Id_Concepto As String = Trim(sParams(0))
            Select Case Val(sParams(4))
                Case 1, 2
                    Dim Orden As Integer
                    If Val(sParams(4)) = 1 Then
                        Cmd.CommandText = "Select Coalesce(Max(Id_Concepto), 0) + 1 From eeff.Flujo_Rpt_Conceptos Where Id_Empresa = @Id_Empresa"
                        Id_Concepto = CStr(Cmd.ExecuteScalar())
                        If Trim(sParams(3)) = "1" Then
                            Cmd.CommandText = "Select Coalesce(Max(Orden), 0) + 1 From eeff.Flujo_Rpt_Conceptos Where Id_Empresa = @Id_Empresa"
                            Orden = CInt(Cmd.ExecuteScalar())
                        Else
                            Orden = Val(sParams(5))
                        End If
                    Else
                        Orden = Val(sParams(3))
                    End If
                    Cmd.Parameters.AddWithValue("@Id_Concepto", Id_Concepto)
                    Cmd.Parameters.AddWithValue("@Orden", Orden)
                    Cmd.Parameters.AddWithValue("@Concepto", Trim(sParams(1)))
                    Cmd.Parameters.AddWithValue("@Clasificacion", Trim(sParams(2)))
                    Cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
                    Cmd.CommandText = "Update eeff.Flujo_Rpt_Conceptos Set Orden = Orden + 1 Where Id_Empresa = @Id_Empresa And Orden >= @Orden And Id_Concepto <> @Id_Concepto " &
                                      "And Exists (Select 1 From eeff.Flujo_Rpt_Conceptos X Where X.Id_Empresa = @Id_Empresa And X.Orden = @Orden And X.Id_Concepto <> @Id_Concepto)"
                    Cmd.ExecuteNonQuery()
                    If Val(sParams(4)) = 1 Then
                        Cmd.CommandText = "Insert Into eeff.Flujo_Rpt_Conceptos (Id_Empresa, Id_Concepto, Concepto, Clasificacion, Orden, Id_Usuario, Fum) " &
                                          "Values (@Id_Empresa, @Id_Concepto, @Concepto, @Clasificacion, @Orden, @Id_Usuario, CURRENT_TIMESTAMP)"
                    Else
                        Cmd.CommandText = "Update eeff.Flujo_Rpt_Conceptos Set Concepto = @Concepto, Clasificacion = @Clasificacion, Orden = @Orden, " &
                                          "Id_Usuario = @Id_Usuario, Fum = CURRENT_TIMESTAMP Where Id_Empresa = @Id_Empresa And Id_Concepto = @Id_Concepto"
                    End If
                    If Cmd.ExecuteNonQuery() <> 1 Then Throw New Exception("No existe el concepto " & Id_Concepto)
                Case 3
                    Cmd.Parameters.AddWithValue("@Id_Concepto", Id_Concepto)
                    Cmd.CommandText = "Delete From eeff.Flujo_Rpt_ConceptosDet Where Id_Empresa = @Id_Empresa And Id_Concepto = @Id_Concepto"
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = "Delete From eeff.Flujo_Rpt_Conceptos Where Id_Empresa = @Id_Empresa And Id_Concepto = @Id_Concepto"
                    If Cmd.ExecuteNonQuery() <> 1 Then Throw New Exception("No existe el concepto " & Id_Concepto)
            End Select
            Tx.Commit()
            Resultado(0) = "0"
            Resultado(1) = Id_Concepto
        Catch ex As Exception
            Tx.Rollback()
            Resultado(0) = "1"
            Resultado(1) = ex.Message
        End Try
        Return Resultado
    End Function

    ''' <summary>
    ''' Cuentas contables de la empresa para un concepto de flujo y una forma (ver FormaFlujo):
    ''' Tables(0) las no asignadas y Tables(1) las asignadas, con Id_Cuenta, Cuenta y Nombre.
    ''' </summary>
    Public Function EEFF_SPR_Flujo_ListarConceptosDet(Id_Concepto As String, Forma As Integer) As DataSet
        Dim Ds As New DataSet
        Dim Asignadas As String = "Select D.Id_Cuenta From eeff.Flujo_Rpt_ConceptosDet D Where D.Id_Empresa = @Id_Empresa And D.Id_Concepto = @Id_Concepto And D.Forma = @Forma"
        Dim Cadenas() As String = {
            "Select Id_Cuenta, Id_CuentaCtb As Cuenta, Nombre From CuentasCtb Where Id_Empresa = @Id_Empresa And Id_Cuenta Not In (" & Asignadas & ") Order By Id_CuentaCtb",
            "Select Id_Cuenta, Id_CuentaCtb As Cuenta, Nombre From CuentasCtb Where Id_Empresa = @Id_Empresa And Id_Cuenta In (" & Asignadas & ") Order By Id_CuentaCtb"}
        For Each Cadena As String In Cadenas
            Using Cmd As New SqlCommand(Cadena, Glb_cnnServer)
                Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
                Cmd.Parameters.AddWithValue("@Id_Concepto", Trim(Id_Concepto))
                Cmd.Parameters.AddWithValue("@Forma", FormaFlujo(Forma))
                Dim Dt As New DataTable
                Using Da As New SqlDataAdapter(Cmd)
                    Da.Fill(Dt)
                End Using
                Ds.Tables.Add(Dt)
            End Using
        Next
        Return Ds
    End Function

    ''' <summary>
    ''' Deja como cuentas del concepto de flujo en la forma dada exactamente las Id_Cuenta de la
    ''' tabla, en una transacción. False (y avisa) si no se pudo.
    ''' </summary>
    Public Function EEFF_SPR_Flujo_ActualizaConceptosDet(Dt As DataTable, Id_Concepto As String, Forma As Integer) As Boolean
        Dim Tx As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            Dim Cmd As New SqlCommand("Delete From eeff.Flujo_Rpt_ConceptosDet Where Id_Empresa = @Id_Empresa And Id_Concepto = @Id_Concepto And Forma = @Forma", Glb_cnnServer, Tx)
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Cmd.Parameters.AddWithValue("@Id_Concepto", Trim(Id_Concepto))
            Cmd.Parameters.AddWithValue("@Forma", FormaFlujo(Forma))
            Cmd.ExecuteNonQuery()
            Cmd.CommandText = "Insert Into eeff.Flujo_Rpt_ConceptosDet (Id_Empresa, Id_Concepto, Forma, Id_Cuenta) Values (@Id_Empresa, @Id_Concepto, @Forma, @Id_Cuenta)"
            Cmd.Parameters.Add("@Id_Cuenta", SqlDbType.Int)
            For Each R As DataRow In Dt.Rows
                Cmd.Parameters("@Id_Cuenta").Value = R("Id_Cuenta")
                Cmd.ExecuteNonQuery()
            Next
            Tx.Commit()
            Return True
        Catch ex As Exception
            Tx.Rollback()
            MsgBox(ex.Message, vbCritical, "Error ( EEFF_SPR_Flujo_ActualizaConceptosDet )")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Llena el combo con las divisiones del almacén (alm.Divisiones); el valor es la clave y con
    ''' Todas va primero "TODAS", cuyo valor es "0".
    ''' </summary>
    Public Sub CargaDivisiones(Cbo As ComboBox, Todas As Boolean)
        LlenaCboClaves(Cbo, New SqlCommand("Select Division As Clave, Nombre From alm.Divisiones Order By Division", Glb_cnnServer), Todas)
    End Sub

    ''' <summary>
    ''' Llena el combo con los departamentos del almacén de la división dada ("" o "0": todos); el
    ''' valor es la clave y con Todas va primero "TODAS", cuyo valor es "0".
    ''' </summary>
    Public Sub CargaDepartamentos(Cbo As ComboBox, Division As String, Todas As Boolean)
        Dim Cmd As New SqlCommand("Select Depto As Clave, Nombre From alm.Departamentos Where (@Division In ('', '0') Or Division = @Division) Order By Depto", Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Division", Trim(Division & ""))
        LlenaCboClaves(Cbo, Cmd, Todas)
    End Sub

    ''' <summary>
    ''' Llena el combo con las familias del almacén de la división y el departamento dados ("" o
    ''' "0": todos); el valor es la clave y con Todas va primero "TODAS", cuyo valor es "0".
    ''' </summary>
    Public Sub CargaFamilias(Cbo As ComboBox, Division As Object, Depto As Object, Todas As Boolean)
        Dim Cmd As New SqlCommand("Select Familia As Clave, Nombre From alm.Familias Where (@Division In ('', '0') Or Division = @Division) And (@Depto In ('', '0') Or Depto = @Depto) Order By Familia", Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Division", Trim(Division & ""))
        Cmd.Parameters.AddWithValue("@Depto", Trim(Depto & ""))
        LlenaCboClaves(Cbo, Cmd, Todas)
    End Sub

    ''' <summary>
    ''' Liga el combo a las claves que da la consulta (Clave, Nombre): se ve "clave - nombre" y el
    ''' valor es la clave.
    ''' </summary>
    Private Sub LlenaCboClaves(Cbo As ComboBox, Cmd As SqlCommand, Todas As Boolean)
        Dim Dt As New DataTable
        Dt.Columns.Add("Nombre")
        Dt.Columns.Add("Valor")
        If Todas Then Dt.Rows.Add("TODAS", "0")
        Using Cmd
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                While Dr.Read()
                    Dt.Rows.Add(Trim(Dr("Clave")) & " - " & Trim(Dr("Nombre")), Trim(Dr("Clave")))
                End While
            End Using
        End Using
        Cbo.DataSource = Nothing
        Cbo.DisplayMember = "Nombre"
        Cbo.ValueMember = "Valor"
        Cbo.DataSource = Dt
    End Sub
    ''' <summary>
    ''' Cuántas empresas hay con esa clave (0 si no existe).
    ''' </summary>
    Public Function ExisteEmpresa(Empresa As String) As Integer
        Using Cmd As New SqlCommand("Select Count(*) From Empresas Where Id_Empresa = @Empresa", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
            Return CInt(Cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Cuántas series de pólizas hay con esa clave en la empresa (0 si no existe).
    ''' </summary>
    Public Function ExisteSeriePolizas(Empresa As String, Serie As String) As Integer
        Using Cmd As New SqlCommand("Select Count(*) From Series Where id_empresa = @Empresa And Serie = @Serie", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
            Cmd.Parameters.AddWithValue("@Serie", Trim(Serie))
            Return CInt(Cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' El folio que tomará la siguiente póliza de la serie (el último usado más uno), sin
    ''' apartarlo; 0 si la serie no existe.
    ''' </summary>
    Public Function TraerNumPoliza(Empresa As String, Serie As String) As Integer
        Using Cmd As New SqlCommand("Select Folio From Series Where id_empresa = @Empresa And Serie = @Serie", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
            Cmd.Parameters.AddWithValue("@Serie", Trim(Serie))
            Dim Folio As Object = Cmd.ExecuteScalar()
            If Folio Is Nothing OrElse IsDBNull(Folio) Then Return 0
            Return CInt(Folio) + 1
        End Using
    End Function

    ''' <summary>
    ''' Clave de la póliza: empresa, sucursal, fecha (yyyyMMdd), serie y folio a seis dígitos,
    ''' separados por "-"; p.ej. "EMP01--20240131-D-000042".
    ''' </summary>
    Public Function FormaPoliza(Empresa As String, Sucursal As String, Fecha As String, Serie As String, Folio As String) As String
        Return Trim(Empresa) & "-" & Trim(Sucursal) & "-" & Trim(Fecha) & "-" & Trim(Serie) & "-" & String.Format("{0:000000}", CInt(Val(Folio)))
    End Function

    ''' <summary>
    ''' La póliza como se lee: serie, folio y fecha; p.ej. "D-000042 del 31/01/2024".
    ''' </summary>
    Public Function sPoliza(Poliza As String) As String
        Dim Partes() As String = Split(Trim(Poliza), "-")
        If UBound(Partes) < 4 Then Return Trim(Poliza)
        Dim N As Integer = UBound(Partes)
        Return Partes(N - 1) & "-" & Partes(N) & " del " & Mid(Partes(N - 2), 7, 2) & "/" & Mid(Partes(N - 2), 5, 2) & "/" & Left(Partes(N - 2), 4)
    End Function

    ''' <summary>
    ''' Da de alta el encabezado de una póliza en captura (estatus AGREGAR) en una transacción:
    ''' toma el folio de la serie y lo aparta (con la serie automática "*", el folio es AutoNumSuc
    ''' sin sus cuatro primeros caracteres). vDatos: 0 empresa, 1 sucursal, 2 fecha yyyy/MM/dd,
    ''' 3 serie, 4 concepto, 5 beneficiario, 6 importe del cheque, 7 cifra de control,
    ''' 8 referencia, 9 AutoNumSuc, 10 MovOrigen, 11 TablaOrigen. Devuelve (0) la clave nueva y
    ''' (1) "0", o (1) "1" si se deshizo.
    ''' </summary>
    Public Function CONTA_Insertar_Poliza_Captura(vDatos() As String) As String()
        Dim Resultado() As String = {"", "1", "", "", ""}
        Dim Transa As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            Dim Fecha As Date = CDate(vDatos(2))
            Dim Folio As Long
            If Trim(vDatos(3)) = "*" Then
                Folio = Val(Mid(vDatos(9), 5))
            Else
                Folio = frmCtbPoliza.TraerFolio(vDatos(0), vDatos(3), Transa)
                If Folio = 0 Then Throw New Exception("La serie '" & vDatos(3) & "' no tiene folio.")
            End If
            Dim Poliza As String = FormaPoliza(vDatos(0), vDatos(1), Format(Fecha, "yyyyMMdd"), vDatos(3), Folio)
            Using Cmd As New SqlCommand("Insert Into PolizasCaptura (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Periodo, Concepto, " &
                                        "Usuario, FechaCap, Estatus, NomCheque, ImpCheque, Cifra, FUM, Referencia, AutoNumSuc, MovOrigen, TablaOrigen) " &
                                        "Values (@Empresa, @Sucursal, @Fecha, @Serie, @Numero, @Poliza, @Periodo, @Concepto, @Usuario, @FechaCap, " &
                                        "'AGREGAR', @NomCheque, @ImpCheque, @Cifra, @FechaCap, @Referencia, @AutoNumSuc, @MovOrigen, @TablaOrigen)", Glb_cnnServer, Transa)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(vDatos(0)))
                Cmd.Parameters.AddWithValue("@Sucursal", Trim(vDatos(1)))
                Cmd.Parameters.AddWithValue("@Fecha", vDatos(2))
                Cmd.Parameters.AddWithValue("@Serie", Trim(vDatos(3)))
                Cmd.Parameters.AddWithValue("@Numero", Folio)
                Cmd.Parameters.AddWithValue("@Poliza", Poliza)
                Cmd.Parameters.AddWithValue("@Periodo", Format(Fecha, "yyyyMM"))
                Cmd.Parameters.AddWithValue("@Concepto", vDatos(4))
                Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                Cmd.Parameters.AddWithValue("@FechaCap", Format(Now, "yyyy/MM/dd HH:mm:ss"))
                Cmd.Parameters.AddWithValue("@NomCheque", vDatos(5))
                Cmd.Parameters.AddWithValue("@ImpCheque", CStr(CDbl(vDatos(6))))
                Cmd.Parameters.AddWithValue("@Cifra", CStr(CDbl(vDatos(7))))
                Cmd.Parameters.AddWithValue("@Referencia", vDatos(8))
                Cmd.Parameters.AddWithValue("@AutoNumSuc", Trim(vDatos(9)))
                Cmd.Parameters.AddWithValue("@MovOrigen", Trim(vDatos(10)))
                Cmd.Parameters.AddWithValue("@TablaOrigen", Trim(vDatos(11)))
                Cmd.ExecuteNonQuery()
            End Using
            Transa.Commit()
            Resultado(0) = Poliza : Resultado(1) = "0"
        Catch ex As Exception
            Transa.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al Grabar la Póliza")
        End Try
        Return Resultado
    End Function

    ''' <summary>
    ''' Modifica el encabezado de la póliza en captura vDatos(0) con los datos de frmCtbPoliza,
    ''' en una transacción. Si la fecha, la serie o el folio cambian la clave (frmCtbPoliza.TxtPoliza),
    ''' la póliza y sus renglones pasan a la clave nueva (frmCtbPoliza.Modifica_Poliza) y, salvo en la
    ''' serie "*", su folio queda apartado en Series; si no, se
    ''' actualiza en su lugar. vDatos: 0 clave anterior, 1 fecha yyyy/MM/dd, 2 serie, 3 concepto,
    ''' 4 beneficiario, 5 importe del cheque, 6 "0", 7 cifra de control, 8 referencia, 9 AutoNumSuc.
    ''' Devuelve (0) la clave y (1) "0", o (1) "1" si se deshizo.
    ''' </summary>
    Public Function CONTA_Modificar_Poliza_Captura(vDatos() As String) As String()
        Dim Resultado() As String = {"", "1", "", "", ""}
        Dim Poliza As String = Trim(frmCtbPoliza.TxtPoliza.Text)
        Dim Transa As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            If Poliza <> Trim(vDatos(0)) Then
                If Not frmCtbPoliza.Modifica_Poliza(Trim(vDatos(0)), Poliza, Transa) Then Throw New Exception("No se cambió la clave de la póliza.")
                If Trim(vDatos(2)) <> "*" Then
                    Using Cmd As New SqlCommand("Update Series Set Folio = @Folio Where id_empresa = @Empresa And Serie = @Serie And Folio < @Folio", Glb_cnnServer, Transa)
                        Cmd.Parameters.AddWithValue("@Folio", CInt(Val(frmCtbPoliza.TxtFolioPoliza.Text)))
                        Cmd.Parameters.AddWithValue("@Empresa", Trim(frmCtbPoliza.CmbEmpresa.Text))
                        Cmd.Parameters.AddWithValue("@Serie", Trim(vDatos(2)))
                        Cmd.ExecuteNonQuery()
                    End Using
                End If
            Else
                Using Cmd As New SqlCommand("Update PolizasCaptura Set Concepto = @Concepto, NomCheque = @NomCheque, ImpCheque = @ImpCheque, " &
                                            "Cifra = @Cifra, Referencia = @Referencia, Usuario = @Usuario, FUM = @Fum Where Poliza = @Poliza", Glb_cnnServer, Transa)
                    Cmd.Parameters.AddWithValue("@Concepto", vDatos(3))
                    Cmd.Parameters.AddWithValue("@NomCheque", vDatos(4))
                    Cmd.Parameters.AddWithValue("@ImpCheque", CStr(CDbl(vDatos(5))))
                    Cmd.Parameters.AddWithValue("@Cifra", CStr(CDbl(vDatos(7))))
                    Cmd.Parameters.AddWithValue("@Referencia", vDatos(8))
                    Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                    Cmd.Parameters.AddWithValue("@Fum", Format(Now, "yyyy/MM/dd HH:mm:ss"))
                    Cmd.Parameters.AddWithValue("@Poliza", Poliza)
                    If Cmd.ExecuteNonQuery() <= 0 Then Throw New Exception("La póliza '" & Poliza & "' no existe en captura.")
                End Using
            End If
            Transa.Commit()
            Resultado(0) = Poliza : Resultado(1) = "0"
        Catch ex As Exception
            Transa.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al Modificar la Póliza")
        End Try
        Return Resultado
    End Function

    ''' <summary>
    ''' Borra una póliza en captura (renglones y encabezado) en una transacción; False si falla.
    ''' </summary>
    Public Function SP_EliminarPolizaCaptura(Empresa As String, Poliza As String) As Boolean
        Dim Transa As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            For Each Tabla As String In {"PolizasCapturaDet", "PolizasCaptura"}
                Using Cmd As New SqlCommand("Delete From " & Tabla & " Where Id_Empresa = @Empresa And Poliza = @Poliza", Glb_cnnServer, Transa)
                    Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                    Cmd.Parameters.AddWithValue("@Poliza", Trim(Poliza))
                    Cmd.ExecuteNonQuery()
                End Using
            Next
            Transa.Commit()
            Return True
        Catch ex As Exception
            Transa.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al Eliminar la Póliza")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Guarda el código agrupador del SAT de la cuenta de la empresa dentro de la transacción;
    ''' si falla o no encuentra la cuenta, pone ActualizaCodigoSATTodos en False (sin error).
    ''' </summary>
    Public Sub ActualizaCodigoSATCuentaCTtb(XIdEmpresa As String, XCuenta As String, XNumeroSAT As String, XNivel As String, Transa As SqlTransaction)
        Try
            Using Cmd As New SqlCommand("Update CuentasCtb Set CodigoSAT = @CodigoSAT Where Id_Empresa = @Empresa And Id_CuentaCtb = @Cuenta", Glb_cnnServer, Transa)
                Cmd.Parameters.AddWithValue("@CodigoSAT", Trim(XNumeroSAT))
                Cmd.Parameters.AddWithValue("@Empresa", Trim(XIdEmpresa))
                Cmd.Parameters.AddWithValue("@Cuenta", Trim(XCuenta))
                If Cmd.ExecuteNonQuery() <= 0 Then ActualizaCodigoSATTodos = False
            End Using
        Catch ex As Exception
            ActualizaCodigoSATTodos = False
        End Try
    End Sub

    ''' <summary>
    ''' Borra el catálogo de códigos agrupadores del SAT, dentro de la transacción de la importación.
    ''' </summary>
    Public Sub EliminaCatalogoSatAnterior(Transa As SqlTransaction)
        Using Cmd As New SqlCommand("Delete From CuentasCtbSAT", Glb_cnnServer, Transa)
            Cmd.ExecuteNonQuery()
        End Using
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
