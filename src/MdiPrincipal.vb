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
        ' DefaultThreadCurrentCulture reaches only threads created afterwards, so the UI thread,
        ' which is already running, gets the same culture directly; without this line the forms on
        ' this thread would keep the machine's culture.
        Thread.CurrentThread.CurrentCulture = CultureInfo.DefaultThreadCurrentCulture
        LblUsuario.Text = "Usuario: " & Glb_Usuario & "   Perfil: " & Glb_TipoPerfil
        Conexiones.pubRellenarCboEmpresas(CboEmpresas, False)
        ' Choosing the first company raises SelectedIndexChanged, which sets the working company
        ' before any form opens; with an empty list no company is selected and Glb_Id_Empresa
        ' keeps what it held.
        If CboEmpresas.Items.Count > 0 Then CboEmpresas.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' La empresa elegida es la empresa de trabajo de todas las formas.
    ''' </summary>
    Private Sub CboEmpresas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboEmpresas.SelectedIndexChanged
        ' The key is stored before the lookup, so forms that filter by Glb_Id_Empresa use the new
        ' company even if the lookup finds nothing. ExecuteReader needs Glb_cnnServer to be open
        ' already.
        Glb_Id_Empresa = Trim(CboEmpresas.Text)
        Using Cmd As New SqlCommand("Select Nombre, Rfc From Empresas Where Id_Empresa = @Id_Empresa", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                ' When no row matches, the name and RFC are left unchanged and the label shows
                ' whatever they held.
                If Dr.Read() Then
                    GLb_NombreEmpresa = Trim(Dr("Nombre"))
                    Glb_Rfc_Empresa = Trim(Dr("Rfc"))
                End If
            End Using
        End Using
        LblNombreEmpresa.Text = GLb_NombreEmpresa & "   RFC: " & Glb_Rfc_Empresa
    End Sub

    ''' <summary>
    ''' Menu handlers pass the default instance of each form, so a form that is still open is only
    ''' shown again and raised, while one that was closed is rebuilt on the next access.
    ''' </summary>
    Private Sub AbrirForma(Forma As Form)
        'Salir cierra su forma con el puntero encima, sin MouseLeave: la forma que se abre empieza sin Cancelar.
        BtnCancelar = False
        Forma.MdiParent = Me
        Forma.Show()
        Forma.BringToFront()
    End Sub

    ''' <summary>
    ''' Closing the MDI parent first closes every open child form.
    ''' </summary>
    Private Sub MnuSalir_Click(sender As Object, e As EventArgs) Handles MnuSalir.Click
        Me.Close()
    End Sub

    Private Sub MnuDevolucionesIva_Click(sender As Object, e As EventArgs) Handles MnuDevolucionesIva.Click
        AbrirForma(frmAbcDevoluciones)
    End Sub

    Private Sub MnuFlujoConceptos_Click(sender As Object, e As EventArgs) Handles MnuFlujoConceptos.Click
        AbrirForma(eeff_RptFlujoConceptos)
    End Sub

    Private Sub MnuAfeContableAlmacen_Click(sender As Object, e As EventArgs) Handles MnuAfeContableAlmacen.Click
        AbrirForma(frmAbcAfeContableAlmacen)
    End Sub
    Private Sub MnuPolizaNueva_Click(sender As Object, e As EventArgs) Handles MnuPolizaNueva.Click
        ' Writing TxtAccion touches the default instance before AbrirForma shows it, so the action
        ' is already set when the form first loads; TxtPoliza is not touched here.
        frmCtbPoliza.TxtAccion.Text = "ALTA"
        AbrirForma(frmCtbPoliza)
    End Sub

    Private Sub MnuPolizaModificar_Click(sender As Object, e As EventArgs) Handles MnuPolizaModificar.Click
        AbrirPolizaCaptura("MODIFICA")
    End Sub

    Private Sub MnuPolizaEliminar_Click(sender As Object, e As EventArgs) Handles MnuPolizaEliminar.Click
        AbrirPolizaCaptura("BAJA")
    End Sub

    ' Pide la clave de la póliza en captura y abre frmCtbPoliza con ella y la acción.
    Private Sub AbrirPolizaCaptura(Accion As String)
        ' InputBox returns an empty string when cancelled; with the Trim, a cancelled, empty or
        ' blank answer opens nothing, and an answer of " P-15 " reaches the form as "P-15".
        Dim Poliza As String = Trim(InputBox("Clave de la póliza en captura:", "Póliza en Captura"))
        If Poliza = "" Then Exit Sub
        frmCtbPoliza.TxtAccion.Text = Accion
        frmCtbPoliza.TxtPoliza.Text = Poliza
        AbrirForma(frmCtbPoliza)
    End Sub
    ''' <summary>
    ''' From here to the end, each handler only hands its form to AbrirForma.
    ''' </summary>
    Private Sub MnuRepPolPend_Click(sender As Object, e As EventArgs) Handles MnuRepPolPend.Click
        AbrirForma(frmRepPolPend)
    End Sub

    Private Sub MnuCtbReorgAfect_Click(sender As Object, e As EventArgs) Handles MnuCtbReorgAfect.Click
        AbrirForma(frmCtbReorgAfect)
    End Sub

    Private Sub MnuCtbReorganizarNiveles_Click(sender As Object, e As EventArgs) Handles MnuCtbReorganizarNiveles.Click
        AbrirForma(frmCtbReorganizarNiveles)
    End Sub

    Private Sub MnuCuentasCtbCodigoSAT_Click(sender As Object, e As EventArgs) Handles MnuCuentasCtbCodigoSAT.Click
        AbrirForma(frmCuentasCtbCodigoSAT)
    End Sub

    Private Sub MnuImpCuentasCtbSAT_Click(sender As Object, e As EventArgs) Handles MnuImpCuentasCtbSAT.Click
        AbrirForma(frmImpCuentasCtbSAT)
    End Sub

    Private Sub MnuBalanzaCom_Click(sender As Object, e As EventArgs) Handles MnuBalanzaCom.Click
        AbrirForma(frmBalanzaCom)
    End Sub

    Private Sub MnuBalanzaComFechas_Click(sender As Object, e As EventArgs) Handles MnuBalanzaComFechas.Click
        AbrirForma(frmBalanzaComFechas)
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
