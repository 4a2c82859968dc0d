Imports System.Data.SqlClient

''' <summary>
''' Elige un código agrupador del catálogo del SAT (CuentasCtbSAT), buscado por el texto de
''' txtFiltro que deja quien la abre: deja el código en NumCuentaContableSAT ("" si se cancela).
''' </summary>
Public Class FrmSelCuentaContableSAT

    Private Sub FrmSelCuentaContableSAT_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        NumCuentaContableSAT = ""
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        Dim Dt As New DataTable
        Using Da As New SqlDataAdapter("Select Cuenta, Nombre From CuentasCtbSAT Where Cuenta Like @Filtro Or Nombre Like @Filtro Order By Cuenta", Glb_cnnServer)
            Da.SelectCommand.Parameters.AddWithValue("@Filtro", "%" & Trim(txtFiltro.Text) & "%")
            Da.Fill(Dt)
        End Using
        Grid.DataSource = Dt
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        If Me.Visible Then RellenaGrid()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click, Grid.CellDoubleClick
        If Grid.CurrentRow Is Nothing Then Exit Sub
        NumCuentaContableSAT = Trim(Grid.CurrentRow.Cells("Cuenta").Value)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        NumCuentaContableSAT = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
