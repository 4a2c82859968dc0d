Imports System.Data.SqlClient

''' <summary>
''' Elige una cuenta contable de la empresa: deja su clave en NumCuentaContable ("" si se cancela).
''' </summary>
Public Class FrmSelCuentaContable

    ''' <summary>
    ''' The result starts empty, so closing the dialog without Aceptar leaves ""; clearing the
    ''' filter raises TextChanged, which skips its refill because the form is not yet visible, so
    ''' RellenaGrid below runs the only query.
    ''' </summary>
    Private Sub FrmSelCuentaContable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NumCuentaContable = ""
        txtFiltro.Text = ""
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        Dim Dt As New DataTable
        Using Da As New SqlDataAdapter("Select Id_CuentaCtb As Cuenta, Nombre From CuentasCtb Where Id_Empresa = @Empresa " &
                                       "And (Id_CuentaCtb Like @Filtro Or Nombre Like @Filtro) Order By Id_CuentaCtb", Glb_cnnServer)
            Da.SelectCommand.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            ' The filter is wrapped in %, so it matches anywhere in the key or the name: "caja"
            ' becomes "%caja%", and an empty filter becomes "%%", which lists every account of the
            ' working company.
            Da.SelectCommand.Parameters.AddWithValue("@Filtro", "%" & Trim(txtFiltro.Text) & "%")
            Da.Fill(Dt)
        End Using
        Grid.DataSource = Dt
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        If Me.Visible Then RellenaGrid()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click, Grid.CellDoubleClick
        ' An empty grid has no current row, so the dialog stays open.
        If Grid.CurrentRow Is Nothing Then Exit Sub
        NumCuentaContable = Trim(Grid.CurrentRow.Cells("Cuenta").Value)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        NumCuentaContable = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
