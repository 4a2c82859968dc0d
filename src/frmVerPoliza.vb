Imports System.Data.SqlClient
''' <summary>
''' Consulta de una póliza actualizada: su clave llega en Txt_Poliza; muestra el encabezado y los
''' renglones de PolizasDet.
''' </summary>
Public Class frmVerPoliza

    Private Sub frmVerPoliza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Dt As New DataTable
        ' The left join keeps rows whose account is missing from CuentasCtb, showing a blank name.
        ' Fecha, Serie and Numero are read only to fill the header, taken from the first row.
        Using Da As New SqlDataAdapter("Select P.Renglon, P.id_cuentactb As Cuenta, C.Nombre, P.Concepto, P.Referencia, P.Debe, P.Haber, P.Fecha, P.Serie, P.Numero " &
                                       "From PolizasDet P Left Join CuentasCtb C On C.id_empresa = P.id_empresa And C.id_cuentactb = P.id_cuentactb " &
                                       "Where P.Poliza = @Poliza Order By P.Renglon", Glb_cnnServer)
            Da.SelectCommand.Parameters.AddWithValue("@Poliza", Trim(Txt_Poliza.Text))
            Da.Fill(Dt)
        End Using
        If Dt.Rows.Count > 0 Then
            TxtFecha.Text = Format(Dt.Rows(0)("Fecha"), "dd/MM/yyyy")
            TxtSerie.Text = Trim(Dt.Rows(0)("Serie"))
            TxtNumero.Text = Dt.Rows(0)("Numero").ToString
        End If
        ' The header columns are dropped even when no row came back, so the grid shows the same
        ' detail columns either way.
        Dt.Columns.Remove("Fecha")
        Dt.Columns.Remove("Serie")
        Dt.Columns.Remove("Numero")
        Grid.DataSource = Dt
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
End Class
