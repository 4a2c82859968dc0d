Imports System.Data.SqlClient
''' <summary>
''' Regresa a captura una póliza actualizada (empresa, serie, número y fecha que deja quien la abre):
''' la copia a PolizasCaptura / PolizasCapturaDet como pendiente ('AGREGAR') y la quita de
''' PolizasDet; luego rehace CtbSaldos de la empresa en el ejercicio de la póliza. Avisa con
''' DesactualizoPoliza; con TxtAccion "CERRAR" se cierra al terminar.
''' </summary>
Public Class frmCtbCopiarPoliza

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        ' All three statements share this filter. It matches the póliza by company, series and
        ' number on the chosen day, and the half-open range from that date to the next one catches
        ' any time of day.
        Dim Donde As String = " Where P.id_empresa = @Empresa And P.Serie = @Serie And P.Numero = @Numero And P.Fecha >= @Fecha And P.Fecha < @FechaSig "
        ' Order matters: both inserts read PolizasDet before the final Delete removes the rows.
        ' The header groups the detail into one row per póliza key, counts its rows and totals
        ' Debe and Haber. Max picks a single branch when the rows span several. The detail keeps
        ' each row's renglón and takes the account name from CuentasCtb, or an empty name when the
        ' account is not there.
        Dim Sql As String =
            "Insert Into PolizasCaptura (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Periodo, Renglones, Concepto, Debe, Haber, Usuario, Estatus) " &
            "Select P.id_empresa, Max(P.id_sucursal), P.Fecha, P.Serie, P.Numero, P.Poliza, @Periodo, Count(*), @Concepto, Sum(P.Debe), Sum(P.Haber), @Usuario, 'AGREGAR' " &
            "From PolizasDet P" & Donde & "Group By P.id_empresa, P.Fecha, P.Serie, P.Numero, P.Poliza; " &
            "Insert Into PolizasCapturaDet (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Renglon, Periodo, id_cuentactb, NomCuenta, Concepto, Debe, Haber, Referencia) " &
            "Select P.id_empresa, P.id_sucursal, P.Fecha, P.Serie, P.Numero, P.Poliza, P.Renglon, @Periodo, P.id_cuentactb, Coalesce(C.nombre, ''), P.Concepto, P.Debe, P.Haber, P.Referencia " &
            "From PolizasDet P Left Join CuentasCtb C On C.id_empresa = P.id_empresa And C.id_cuentactb = P.id_cuentactb" & Donde & "; " &
            "Delete From PolizasDet Where Poliza In (Select P.Poliza From PolizasDet P" & Donde & ")"
        Dim Trans As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            Dim Cmd As New SqlCommand(Sql, Glb_cnnServer, Trans)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(CboEmpresa0.Text))
            Cmd.Parameters.AddWithValue("@Serie", Trim(CboSerie0.Text))
            Cmd.Parameters.AddWithValue("@Numero", Trim(TxtNumero0.Text))
            Cmd.Parameters.AddWithValue("@Fecha", DpFecha0.Value.Date)
            Cmd.Parameters.AddWithValue("@FechaSig", DpFecha0.Value.Date.AddDays(1))
            ' The period is the year and month of the date, so a March date gives the year
            ' followed by 03.
            Cmd.Parameters.AddWithValue("@Periodo", Format(DpFecha0.Value, "yyyyMM"))
            Cmd.Parameters.AddWithValue("@Concepto", Trim(TxtConcepto0.Text))
            Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
            ' ExecuteNonQuery adds up the rows of all three statements, so zero means nothing
            ' matched and nothing was changed; the rollback then only ends the transaction.
            If Cmd.ExecuteNonQuery() = 0 Then
                Trans.Rollback()
                MsgBox("La Poliza No Existe o No Esta Actualizada", MsgBoxStyle.Critical, "Poliza no Localizada")
                Exit Sub
            End If
            Trans.Commit()
        Catch ex As Exception
            Trans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( Desactualizar Poliza )")
            Exit Sub
        End Try
        ' Balances are rebuilt for months 1 to 12 of the póliza's year only after the commit;
        ' every failure path above has already left the method.
        SP_Reproceso_ra_SALDOSCTB(Trim(CboEmpresa0.Text), DpFecha0.Value.Year, 1, 12)
        DesactualizoPoliza = True
        MsgBox("La Poliza Se Regreso a Captura Correctamente", MsgBoxStyle.Information, "Poliza Desactualizada")
        If TxtAccion.Text = "CERRAR" Then Me.Close()
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        Me.Close()
    End Sub
End Class
