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
End Module
