Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Forma principal: contenedor MDI con la empresa de trabajo y el menú de las formas.
''' </summary>
Public Class MdiPrincipal

    Private Sub MdiPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Las formas leen y escriben fechas con el formato de México (dd/MM/yyyy).
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("es-MX")
        Thread.CurrentThread.CurrentCulture = CultureInfo.DefaultThreadCurrentCulture
        LblUsuario.Text = "Usuario: " & Glb_Usuario & "   Perfil: " & Glb_TipoPerfil
        Conexiones.pubRellenarCboEmpresas(CboEmpresas, False)
        If CboEmpresas.Items.Count > 0 Then CboEmpresas.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' La empresa elegida es la empresa de trabajo de todas las formas.
    ''' </summary>
    Private Sub CboEmpresas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboEmpresas.SelectedIndexChanged
        Glb_Id_Empresa = Trim(CboEmpresas.Text)
        Using Cmd As New SqlCommand("Select Nombre, Rfc From Empresas Where Id_Empresa = @Id_Empresa", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                If Dr.Read() Then
                    GLb_NombreEmpresa = Trim(Dr("Nombre"))
                    Glb_Rfc_Empresa = Trim(Dr("Rfc"))
                End If
            End Using
        End Using
        LblNombreEmpresa.Text = GLb_NombreEmpresa & "   RFC: " & Glb_Rfc_Empresa
    End Sub

    Private Sub AbrirForma(Forma As Form)
        Forma.MdiParent = Me
        Forma.Show()
        Forma.BringToFront()
    End Sub

    Private Sub MnuSalir_Click(sender As Object, e As EventArgs) Handles MnuSalir.Click
        Me.Close()
    End Sub

    Private Sub MnuAuxCuentasCTB_Click(sender As Object, e As EventArgs) Handles MnuAuxCuentasCTB.Click
        AbrirForma(frmAuxCuentasCTB)
    End Sub

    Private Sub MnuAuxMayorCtb_Click(sender As Object, e As EventArgs) Handles MnuAuxMayorCtb.Click
        AbrirForma(frmAuxMayorCtb)
    End Sub

    Private Sub MnuFacturasEmitidas_Click(sender As Object, e As EventArgs) Handles MnuFacturasEmitidas.Click
        AbrirForma(frmFacturasEmitidas)
    End Sub
End Class
