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
    End Sub

    Private Sub AbrirForma(Forma As Form)
        Forma.MdiParent = Me
        Forma.Show()
        Forma.BringToFront()
    End Sub

    Private Sub MnuSalir_Click(sender As Object, e As EventArgs) Handles MnuSalir.Click
        Me.Close()
    End Sub
End Class
