Imports System.Data.SqlClient

''' <summary>
''' Movimientos (PolizasDet) de una cuenta en el mes y el ejercicio, de la sucursal ("" = todas).
''' La forma que la abre llena los campos; consulta al activarse y con Refrescar.
''' </summary>
Public Class FrmAnalisisAuxiliar

    Private Sub FrmAnalisisAuxiliar_Activated(sender As Object, e As EventArgs) Handles Me.Activated, cmdRefrescar.Click
        If Not IsNumeric(CboEjercicioConsulta.Text) Or Not IsNumeric(CboMesConsulta.Text) Then Exit Sub
        Dim Inicio As New Date(CInt(CboEjercicioConsulta.Text), CInt(CboMesConsulta.Text), 1)
        Dim Sql As String = "Select Fecha, id_sucursal As Sucursal, Poliza, Concepto, Referencia, Debe, Haber From PolizasDet " &
                            "Where id_empresa = @Empresa And id_cuentactb = @Cuenta And Fecha >= @Inicio And Fecha < @Fin"
        If Trim(CboSucursal.Text) <> "" Then Sql &= " And id_sucursal = @Sucursal"
        Dim Dt As New DataTable
        Using Da As New SqlDataAdapter(Sql & " Order By Fecha, Poliza, Renglon", Glb_cnnServer)
            Da.SelectCommand.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            Da.SelectCommand.Parameters.AddWithValue("@Cuenta", Trim(TxtCuentaInicial.Text))
            Da.SelectCommand.Parameters.AddWithValue("@Inicio", Inicio)
            Da.SelectCommand.Parameters.AddWithValue("@Fin", Inicio.AddMonths(1))
            Da.SelectCommand.Parameters.AddWithValue("@Sucursal", Trim(CboSucursal.Text))
            Da.Fill(Dt)
        End Using
        Grid.DataSource = Dt
        Me.Text = "Análisis Auxiliar de la Cuenta " & Trim(TxtCuentaInicial.Text) & " (" & Dt.Rows.Count & ")"
    End Sub
End Class
