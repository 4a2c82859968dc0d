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
