Imports System.Data.SqlClient

''' <summary>
''' Elige un proveedor: deja su clave en Glb_Proveedor ("" si se cancela).
''' </summary>
Public Class frmSelProveedor

    Private Sub frmSelProveedor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing first means closing the form any other way also leaves "" for the caller.
        Glb_Proveedor = ""
        txtFiltro.Text = ""
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        Dim Dt As New DataTable
        ' Matches the text anywhere in the key (cast to text) or in the name. An empty filter
        ' becomes %% and lists every supplier.
        Using Da As New SqlDataAdapter("Select Proveedor, Nombre, Rfc From Proveedores " &
                                       "Where Cast(Proveedor As varchar(10)) Like @Filtro Or Nombre Like @Filtro Order By Nombre", Glb_cnnServer)
            Da.SelectCommand.Parameters.AddWithValue("@Filtro", "%" & Trim(txtFiltro.Text) & "%")
            Da.Fill(Dt)
        End Using
        Grid.DataSource = Dt
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        ' Each keystroke requeries, but only while the form is visible.
        If Me.Visible Then RellenaGrid()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click, Grid.CellDoubleClick
        ' An empty grid has no current row, so nothing is chosen.
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Glb_Proveedor = Trim(Grid.CurrentRow.Cells("Proveedor").Value)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        Glb_Proveedor = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
