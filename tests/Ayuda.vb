Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' Ayuda de las pruebas: arranca el programa como lo hace el usuario (MdiPrincipal y su empresa),
''' contesta los MsgBox y los diálogos que abre la acción, y ejecuta SQL para los datos propios
''' de cada prueba.
''' </summary>
Public Module Ayuda
    'Textos de los MsgBox contestados, en orden.
    Public ReadOnly Mensajes As New List(Of String)
    Private ReadOnly Pendientes As New List(Of Func(Of Form, Boolean))
    Private WithEvents Reloj As New Timer With {.Interval = 50}

    ''' <summary>
    ''' MdiPrincipal (la instancia que usan las formas) abierto y con la empresa elegida; la lista
    ''' de empresas se vuelve a leer, por si la prueba dio de alta la suya.
    ''' </summary>
    Public Function Inicio(Optional Empresa As String = "EMP01") As MdiPrincipal
        Dim Mdi As MdiPrincipal = elraVia.My.MyProject.Forms.MdiPrincipal
        If Not Mdi.Visible Then Mdi.Show()
        Conexiones.pubRellenarCboEmpresas(Mdi.CboEmpresas, False)
        Mdi.CboEmpresas.Text = Empresa
        Application.DoEvents()
        Return Mdi
    End Function

    ''' <summary>
    ''' Abre una forma desde el menú de MdiPrincipal y la devuelve.
    ''' </summary>
    Public Function AbrirDesdeMenu(Of T As Form)(Opcion As ToolStripMenuItem) As T
        Opcion.PerformClick()
        Application.DoEvents()
        Return elraVia.My.MyProject.Forms.MdiPrincipal.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Contesta, en orden, los siguientes MsgBox con las respuestas dadas.
    ''' </summary>
    Public Sub Responder(ParamArray Respuestas() As DialogResult)
        For Each Respuesta In Respuestas
            Dim R = Respuesta
            Pendientes.Add(Function(F As Form)
                               If F.GetType().Name <> "MessageBoxForm" Then Return False
                               Mensajes.Add(CStr(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                               F.DialogResult = R
                               Return True
                           End Function)
        Next
        Reloj.Start()
    End Sub

    ''' <summary>
    ''' Cuando se abra una forma de tipo T (un diálogo), le aplica la acción.
    ''' </summary>
    Public Sub AlAbrir(Of T As Form)(Accion As Action(Of T))
        Pendientes.Add(Function(F As Form)
                           If Not TypeOf F Is T OrElse Not F.Visible Then Return False
                           Accion(DirectCast(F, T))
                           Return True
                       End Function)
        Reloj.Start()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        If Pendientes.Count = 0 Then Reloj.Stop() : Exit Sub
        For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Pendientes.Count > 0 AndAlso Pendientes(0)(F) Then Pendientes.RemoveAt(0) : Exit For
        Next
    End Sub

    ''' <summary>
    ''' Olvida las respuestas que no se usaron y los mensajes anteriores.
    ''' </summary>
    Public Sub Limpiar()
        Pendientes.Clear()
        Mensajes.Clear()
    End Sub

    ''' <summary>
    ''' Ejecuta SQL con parámetros (@p0, @p1, ...) y devuelve el primer valor.
    ''' </summary>
    Public Function Sql(Texto As String, ParamArray Valores() As Object) As Object
        Using Cnn As New SqlConnection(elraVia.My.MySettings.Default.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand(Texto, Cnn)
                For I As Integer = 0 To Valores.Length - 1
                    Cmd.Parameters.AddWithValue("@p" & I, Valores(I))
                Next
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
