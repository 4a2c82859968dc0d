Imports System.Data.SqlClient

''' <summary>
''' Movimientos (PolizasDet) de una cuenta entre dos fechas (ambas incluidas), de la sucursal
''' ("" = todas). La forma que la abre llena los campos; consulta al activarse y con Refrescar.
''' </summary>
Public Class frmAnalisisAuxiliarFechas

    Private Sub frmAnalisisAuxiliarFechas_Activated(sender As Object, e As EventArgs) Handles Me.Activated, cmdRefrescar.Click
        Dim Sql As String = "Select Fecha, id_sucursal As Sucursal, Poliza, Concepto, Referencia, Debe, Haber From PolizasDet " &
                            "Where id_empresa = @Empresa And id_cuentactb = @Cuenta And Fecha >= @Inicio And Fecha < @Fin"
        If Trim(CboSucursal.Text) <> "" Then Sql &= " And id_sucursal = @Sucursal"
        Dim Dt As New DataTable
        Using Da As New SqlDataAdapter(Sql & " Order By Fecha, Poliza, Renglon", Glb_cnnServer)
            Da.SelectCommand.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            Da.SelectCommand.Parameters.AddWithValue("@Cuenta", Trim(TxtCuentaInicial.Text))
            Da.SelectCommand.Parameters.AddWithValue("@Inicio", dpFechaIni.Value.Date)
            Da.SelectCommand.Parameters.AddWithValue("@Fin", dpFechaFin.Value.Date.AddDays(1))
            Da.SelectCommand.Parameters.AddWithValue("@Sucursal", Trim(CboSucursal.Text))
            Da.Fill(Dt)
        End Using
        Grid.DataSource = Dt
        Me.Text = "Análisis Auxiliar de la Cuenta " & Trim(TxtCuentaInicial.Text) & " por Rango de Fechas (" & Dt.Rows.Count & ")"
    End Sub
End Class
