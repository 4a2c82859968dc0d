Imports System.Data.SqlClient

''' <summary>
''' Rutinas de apoyo de las formas: botones, consultas de catálogo y permisos.
''' </summary>
Public Module VOficina

    ''' <summary>
    ''' Muestra y habilita el botón de refrescar de una forma de consulta.
    ''' </summary>
    Public Sub btnMostrar(Boton As Button)
        Boton.Visible = True
        Boton.Enabled = True
    End Sub

    ''' <summary>
    ''' Habilita cada botón de acción según los permisos del perfil del usuario en la forma
    ''' (tabla Permisos); un botón que no se pasa no se toca.
    ''' </summary>
    Public Sub EvaluarAcciones(Forma As String, Optional Nuevo As Button = Nothing, Optional Modificar As Button = Nothing,
                               Optional Consultar As Button = Nothing, Optional Eliminar As Button = Nothing)
        Dim Sql As String = "Select P.Nuevo, P.Modificar, P.Consultar, P.Eliminar From Permisos P Inner Join Usuarios U On U.Id_Perfil = P.Id_Perfil " &
                            "Where U.Id_Usuario = @Usuario And P.Forma = @Forma"
        Dim Permisos() As Boolean = {False, False, False, False}
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand(Sql, Cnn)
                Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                Cmd.Parameters.AddWithValue("@Forma", Forma)
                Using Dr As SqlDataReader = Cmd.ExecuteReader()
                    If Dr.Read() Then
                        For I As Integer = 0 To 3
                            Permisos(I) = CInt(Dr(I)) = 1
                        Next
                    End If
                End Using
            End Using
        End Using
        Dim Botones() As Button = {Nuevo, Modificar, Consultar, Eliminar}
        For I As Integer = 0 To 3
            If Botones(I) IsNot Nothing Then Botones(I).Enabled = Permisos(I)
        Next
    End Sub

    ''' <summary>
    ''' Nombre de la cuenta contable de la empresa ("" si no existe). Usa su propia conexión,
    ''' porque se llama con lectores abiertos.
    ''' </summary>
    Public Function TraeNomCuentaCtb(Empresa As String, Cuenta As String) As String
        TraeNomCuentaCtb = ""
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Nombre From CuentasCtb Where Id_Empresa = @Empresa And Id_CuentaCtb = @Cuenta", Cnn)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                Cmd.Parameters.AddWithValue("@Cuenta", Trim(Cuenta))
                Dim Nombre As Object = Cmd.ExecuteScalar()
                If Nombre IsNot Nothing AndAlso Not IsDBNull(Nombre) Then TraeNomCuentaCtb = Trim(Nombre)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Nombre del mes ("01".."12" o 1..12) en español.
    ''' </summary>
    Public Function NombreMes(Mes As Object) As String
        Return UCase(New Globalization.CultureInfo("es-MX").DateTimeFormat.GetMonthName(CInt(Mes)))
    End Function

    ''' <summary>
    ''' Abreviatura del mes con que se nombran las columnas de CtbSaldos (Saldo_Ene, Debe_Ene, ...).
    ''' </summary>
    Public Function pubMesCorto(Mes As Integer) As String
        Return Choose(Mes, "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic")
    End Function

    ''' <summary>
    ''' Último día del mes de la fecha.
    ''' </summary>
    Public Function pubUltDiaMes(Fecha As Date) As Integer
        Return Date.DaysInMonth(Fecha.Year, Fecha.Month)
    End Function

    ''' <summary>
    ''' Descripción del código agrupador del SAT, o "***CUENTA NO EXISTE***". Usa su propia
    ''' conexión, porque se llama con lectores abiertos.
    ''' </summary>
    Public Function TraeNomCuentaCtbSAT(Codigo As Object) As String
        TraeNomCuentaCtbSAT = "***CUENTA NO EXISTE***"
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Nombre From CuentasCtbSAT Where Cuenta = @Cuenta", Cnn)
                Cmd.Parameters.AddWithValue("@Cuenta", Trim(Codigo & ""))
                Dim Nombre As Object = Cmd.ExecuteScalar()
                If Nombre IsNot Nothing AndAlso Not IsDBNull(Nombre) Then TraeNomCuentaCtbSAT = Trim(Nombre)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Resalta el texto de la caja al recibir el foco (lo deja seleccionado para reescribirlo).
    ''' </summary>
    Public Sub pubResalta(Caja As TextBox)
        Caja.SelectionStart = 0
        Caja.SelectionLength = Len(Caja.Text)
    End Sub

    ''' <summary>
    ''' Nombre del proveedor ("" si no existe). El segundo y el tercer argumento ("" y "PROVEEDOR" en
    ''' las llamadas) no cambian la búsqueda: todos están en Proveedores. Usa su propia conexión.
    ''' </summary>
    Public Function TraeProveedor(Proveedor As String, Extra As String, Tipo As String) As String
        TraeProveedor = ""
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Nombre From Proveedores Where Proveedor = @Proveedor", Cnn)
                Cmd.Parameters.AddWithValue("@Proveedor", Trim(Proveedor))
                Dim Nombre As Object = Cmd.ExecuteScalar()
                If Nombre IsNot Nothing AndAlso Not IsDBNull(Nombre) Then TraeProveedor = Trim(Nombre)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Cuántos proveedores tienen la clave dada (0 si no existe). Usa su propia conexión.
    ''' </summary>
    Public Function ExisteProveedor(Proveedor As String) As Integer
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Count(*) From Proveedores Where Proveedor = @Proveedor", Cnn)
                Cmd.Parameters.AddWithValue("@Proveedor", Trim(Proveedor))
                Return CInt(Cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Nombre de la empresa ("" si no existe). Usa su propia conexión.
    ''' </summary>
    Public Function TraerNombreEmpresa(Empresa As String) As String
        TraerNombreEmpresa = ""
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Nombre From Empresas Where Id_Empresa = @Empresa", Cnn)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                Dim Nombre As Object = Cmd.ExecuteScalar()
                If Nombre IsNot Nothing AndAlso Not IsDBNull(Nombre) Then TraerNombreEmpresa = Trim(Nombre)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Cuántas afectaciones contables de almacén hay con esa empresa, división, departamento,
    ''' familia y artículo.
    ''' </summary>
    Public Function ExisteAfeContable_Almacen(Empresa As String, Division As String, Depto As String, Familia As String, Articulo As String) As Integer
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select count(*) From AfContable_Almacen Where Id_Empresa = @Empresa And Division = @Division And Depto = @Depto And Familia = @Familia And Articulo = @Articulo", Cnn)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                Cmd.Parameters.AddWithValue("@Division", Trim(Division))
                Cmd.Parameters.AddWithValue("@Depto", Trim(Depto))
                Cmd.Parameters.AddWithValue("@Familia", Trim(Familia))
                Cmd.Parameters.AddWithValue("@Articulo", Trim(Articulo))
                Return CInt(Cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Busca la cuenta en el catálogo (CuentasCtb) de la empresa; si existe deja su nombre, si es
    ''' afectable y si está de baja en NetVariables.NomCuenta, Afe y Baja, y devuelve True.
    ''' </summary>
    Public Function DatosCuentaCtb(Empresa As String, Cuenta As String) As Boolean
        NomCuenta = "" : Afe = "" : Baja = ""
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Nombre, Afectable, Baja From CuentasCtb Where Id_Empresa = @Empresa And Id_CuentaCtb = @Cuenta", Cnn)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                Cmd.Parameters.AddWithValue("@Cuenta", Trim(Cuenta))
                Using Dr As SqlDataReader = Cmd.ExecuteReader()
                    If Not Dr.Read() Then Return False
                    NomCuenta = Trim(Dr("Nombre"))
                    Afe = Trim(Dr("Afectable"))
                    Baja = Trim(Dr("Baja"))
                End Using
            End Using
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Consulta de una póliza en captura para imprimirla: un renglón por asiento con los datos del
    ''' encabezado; "Concepto" es el del encabezado y "concepto" el del renglón. Quien la llama la
    ''' ejecuta sin parámetros, así que la clave va escrita en el texto (con sus comillas dobladas).
    ''' </summary>
    Public Function EstableceSqlPolizaCaptura(Poliza As String) As String
        Return "Select PC.id_empresa, PCD.id_Sucursal, PC.Fecha, PC.Poliza, PC.Serie, PC.Numero, PC.Usuario, PC.Concepto, " &
               "PCD.Referencia, PCD.Renglon, PCD.id_cuentaCtb, PCD.NomCuenta As NomCuentactb, PCD.Concepto As concepto, PCD.Debe, PCD.Haber " &
               "From PolizasCaptura PC Inner Join PolizasCapturaDet PCD On PCD.Poliza = PC.Poliza " &
               "Where PC.Poliza = '" & Replace(Trim(Poliza), "'", "''") & "' Order By PCD.Renglon"
    End Function

    ''' <summary>
    ''' True si la cuenta es afectable: la empresa no tiene subcuentas de ella (cuentas cuyo código
    ''' empieza con el de la cuenta y un punto). Usa su propia conexión, porque se llama con lectores abiertos.
    ''' </summary>
    Public Function pub_CtbAfectable(Empresa As String, Cuenta As Object) As Boolean
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Select Count(*) From CuentasCtb Where Id_Empresa = @Empresa And Id_CuentaCtb Like @Cuenta", Cnn)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                Cmd.Parameters.AddWithValue("@Cuenta", Trim(Cuenta & "") & ".%")
                Return CInt(Cmd.ExecuteScalar()) = 0
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Nivel de la cuenta según su código: el número de segmentos separados por el separador
    ''' ("1101" = 1, "1101.01" = 2, "1101.01.001" = 3).
    ''' </summary>
    Public Function CuentaNiveles(Cuenta As Object, Separador As String) As Integer
        Return Split(Trim(Cuenta & ""), Separador).Length
    End Function

    ''' <summary>
    ''' Cuántas cuentas tiene el catálogo de códigos agrupadores del SAT (CuentasCtbSAT).
    ''' </summary>
    Public Function NumeroCuentasCatalogoSAT() As Integer
        Using Cmd As New SqlCommand("Select Count(*) From CuentasCtbSAT", Glb_cnnServer)
            Return CInt(Cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Cuántas veces está el código agrupador en el catálogo del SAT (0 si no existe).
    ''' </summary>
    Public Function ExisteCuentaCtbSAT(Codigo As String) As Integer
        Using Cmd As New SqlCommand("Select Count(*) From CuentasCtbSAT Where Cuenta = @Cuenta", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Cuenta", Trim(Codigo))
            Return CInt(Cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Valor numérico del dato, como Val; 0 si está en blanco, es Nothing o nulo.
    ''' </summary>
    Public Function Valor(Texto As Object) As Double
        Return Val(Trim(Texto & ""))
    End Function

    ''' <summary>
    ''' Fecha como texto para una literal de SQL: modo 1 el inicio del día (00:00:00), modo 2 su
    ''' final (23:59:59). Formato ISO (yyyy-MM-ddTHH:mm:ss), que SQL Server lee igual con cualquier idioma.
    ''' </summary>
    Public Function Pub_FechayHora_Str(Fecha As Date, Modo As Integer) As String
        Return Format(Fecha, "yyyy-MM-dd") & IIf(Modo = 2, "T23:59:59", "T00:00:00")
    End Function

    ''' <summary>
    ''' Suma del Debe o del Haber (Tipo "DEBE"/"HABER") de PolizasDet entre las fechas (ambas incluidas)
    ''' de las subcuentas afectables de la cuenta (las que empiezan con su clave) hasta la cuenta final
    ''' del rango; sucursal "" = todas. Usa su propia conexión, porque se llama con lectores abiertos.
    ''' </summary>
    Public Function DebeOHaberAcumulado(Empresa As String, Sucursal As String, Cuenta As String, CuentaFinal As String,
                                        FechaInicial As String, FechaFinal As String, Nivel As Object, Tipo As String) As Decimal
        Dim Sql As String = "Select CoalEsce(Sum(P." & IIf(UCase(Tipo) = "HABER", "Haber", "Debe") & "), 0) From PolizasDet P Inner Join CuentasCtb C " &
                            "On C.id_empresa = P.id_empresa And C.id_cuentactb = P.id_cuentactb " &
                            "Where P.id_empresa = @Empresa And C.Afectable = 'SI' And P.id_cuentactb Like @Cuenta " &
                            "And P.Fecha >= @FechaInicial And P.Fecha < @FechaFinal"
        If Trim(Sucursal) <> "" Then Sql &= " And P.id_sucursal = @Sucursal"
        If Trim(CuentaFinal) <> "" Then Sql &= IIf(InStr(CuentaFinal, "%") > 0, " And P.id_cuentactb Like @CuentaFinal", " And P.id_cuentactb <= @CuentaFinal")
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand(Sql, Cnn)
                Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
                Cmd.Parameters.AddWithValue("@Cuenta", Trim(Cuenta) & "%")
                Cmd.Parameters.AddWithValue("@FechaInicial", CDate(FechaInicial).Date)
                Cmd.Parameters.AddWithValue("@FechaFinal", CDate(FechaFinal).Date.AddDays(1))
                Cmd.Parameters.AddWithValue("@Sucursal", Trim(Sucursal))
                Cmd.Parameters.AddWithValue("@CuentaFinal", Trim(CuentaFinal))
                Return CDec(Cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Llena el combo con los RFC de las empresas; con Todos agrega primero "TODOS".
    ''' </summary>
    Public Sub CargaRFCEmpresas(Cbo As ComboBox, Todos As Boolean)
        Cbo.Items.Clear()
        If Todos Then Cbo.Items.Add("TODOS")
        Using Cmd As New SqlCommand("Select Distinct Rfc From Empresas Where Rfc <> '' Order By Rfc", Glb_cnnServer)
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                While Dr.Read()
                    Cbo.Items.Add(Trim(Dr("Rfc")))
                End While
            End Using
        End Using
    End Sub
End Module
