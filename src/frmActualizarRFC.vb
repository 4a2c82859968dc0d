Imports System.Data.SqlClient

''' <summary>
''' Captura el RFC del proveedor de txtCodProveedor (que llena quien la abre) y lo guarda en
''' Proveedores. Usa su propia conexión, porque se abre con un lector abierto en la compartida.
''' </summary>
Public Class frmActualizarRFC

    Private Sub frmActualizarRFC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtRFC.Text = ""
        lblNombre.Text = TraeProveedor(txtCodProveedor.Text, "", "PROVEEDOR")
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        If Len(Trim(txtRFC.Text)) = 0 Then
            MsgBox("El RFC es Obligatorio, Verifica", MsgBoxStyle.Critical, "Falta RFC")
            Exit Sub
        End If
        Using Cnn As New SqlConnection(My.Settings.CadenaConexion)
            Cnn.Open()
            Using Cmd As New SqlCommand("Update Proveedores Set Rfc = @Rfc Where Proveedor = @Proveedor", Cnn)
                Cmd.Parameters.AddWithValue("@Rfc", UCase(Trim(txtRFC.Text)))
                Cmd.Parameters.AddWithValue("@Proveedor", Trim(txtCodProveedor.Text))
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        txtRFC.Text = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
