Imports System.Data.SqlClient

''' <summary>
''' Un renglón (asiento) de una póliza en captura (PolizasCapturaDet). frmCtbPoliza deja la
''' acción (ALTA, MODIFICA, CONSULTA, BAJA), la póliza con su empresa, serie, folio y fecha, el
''' concepto (ALTA) o el renglón, y la abre con ShowDialog.
''' </summary>
Public Class frmCtbPolizaDet

    ''' <summary>
    ''' Cada vez que se muestra: renglón en blanco para ALTA, o el renglón guardado.
    ''' </summary>
    Private Sub frmCtbPolizaDet_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form hides, and only showing it reloads the fields.
        If Not Visible Then Exit Sub
        Conexiones.pubRellenarCboSucursales(CboSucursal, False, Glb_TipoSucursales_Contabilidad)
        ' ALTA leaves TxtConcepto as the opening form set it and blanks the rest. The amounts
        ' start at zero so the numeric check passes if they are left untouched.
        If Trim(TxtAccion.Text) = "ALTA" Then
            TxtRenglon.Text = "" : TxtCuenta.Text = "" : TxtNombre.Text = ""
            TxtDebe.Text = "0" : TxtHaber.Text = "0" : TxtReferencia.Text = ""
        Else
            ' Other actions read the saved row by póliza key and renglón. When no row matches, the
            ' fields keep whatever they held before.
            Dim Cmd As New SqlCommand("Select * From PolizasCapturaDet Where Poliza = @Poliza And Renglon = @Renglon", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
            Cmd.Parameters.AddWithValue("@Renglon", Val(TxtRenglon.Text))
            Dim Dr As SqlDataReader = Cmd.ExecuteReader()
            If Dr.Read() Then
                TxtCuenta.Text = Trim(Dr("id_cuentactb"))
                TxtNombre.Text = Trim(Dr("NomCuenta"))
                CboSucursal.Text = Trim(Dr("Id_Sucursal"))
                TxtDebe.Text = Dr("Debe")
                TxtHaber.Text = Dr("Haber")
                TxtConcepto.Text = Trim(Dr("Concepto"))
                TxtReferencia.Text = Trim(Dr("Referencia"))
            End If
            Dr.Close()
        End If
        ' Only ALTA and MODIFICA may edit; CONSULTA and BAJA show the row read-only.
        Dim Editar As Boolean = Trim(TxtAccion.Text) = "ALTA" Or Trim(TxtAccion.Text) = "MODIFICA"
        TxtCuenta.Enabled = Editar : CboSucursal.Enabled = Editar : TxtDebe.Enabled = Editar
        TxtHaber.Enabled = Editar : TxtConcepto.Enabled = Editar : TxtReferencia.Enabled = Editar
    End Sub

    Private Sub TxtCuenta_LostFocus(sender As Object, e As EventArgs) Handles TxtCuenta.LostFocus
        ' An empty name means the account was not found, and CmdAceptar relies on the same rule.
        TxtNombre.Text = VOficina.TraeNomCuentaCtb(TxtEmpresa.Text, TxtCuenta.Text)
    End Sub

    ''' <summary>
    ''' Graba el renglón según la acción y deja en el encabezado de la póliza el número de
    ''' renglones y las sumas de Debe y Haber, todo en una transacción.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        Dim Accion As String = Trim(TxtAccion.Text)
        ' CONSULTA only closes and writes nothing.
        If Accion = "CONSULTA" Then Me.Close() : Exit Sub

        If Accion = "BAJA" Then
            ' Answering No keeps the form open. BAJA skips the account and amount checks because
            ' it only deletes.
            If MsgBox("Desea eliminar el renglón " & TxtRenglon.Text & " de la póliza?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Renglón") = MsgBoxResult.No Then Exit Sub
        Else
            ' The name is looked up again here because the account may have been typed without the
            ' field ever losing focus.
            TxtNombre.Text = VOficina.TraeNomCuentaCtb(TxtEmpresa.Text, TxtCuenta.Text)
            If TxtNombre.Text = "" Then
                MsgBox("La cuenta contable '" & Trim(TxtCuenta.Text) & "' no existe.", MsgBoxStyle.Critical, "Cuenta no Existe")
                TxtCuenta.Focus() : Exit Sub
            End If
            ' Both amounts must be numeric before CDec converts them below.
            If Not IsNumeric(TxtDebe.Text) Or Not IsNumeric(TxtHaber.Text) Then
                MsgBox("El Debe y el Haber deben ser importes válidos.", MsgBoxStyle.Critical, "Importe Inválido")
                TxtDebe.Focus() : Exit Sub
            End If
        End If

        ' The row change and the header totals commit together.
        Dim Transa As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            Dim Cmd As New SqlCommand("", Glb_cnnServer, Transa)
            Select Case Accion
                Case "ALTA"
                    ' The new renglón is one past the highest in the póliza, worked out inside the
                    ' transaction: rows 1, 2 and 5 give 6, and an empty póliza gives 1. Storing it
                    ' in TxtRenglon lets the shared @Renglon parameter below carry it.
                    Cmd.CommandText = "Select Coalesce(Max(Renglon), 0) + 1 From PolizasCapturaDet Where Poliza = @Poliza"
                    Cmd.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
                    TxtRenglon.Text = Cmd.ExecuteScalar()
                    Cmd.CommandText = "Insert Into PolizasCapturaDet (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Renglon, Periodo, " &
                                      "id_cuentactb, NomCuenta, Concepto, Debe, Haber, Referencia) Values (@Empresa, @Sucursal, @Fecha, @Serie, " &
                                      "@Numero, @Poliza, @Renglon, @Periodo, @Cuenta, @Nombre, @Concepto, @Debe, @Haber, @Referencia)"
                Case "MODIFICA"
                    Cmd.CommandText = "Update PolizasCapturaDet Set Id_Sucursal = @Sucursal, id_cuentactb = @Cuenta, NomCuenta = @Nombre, " &
                                      "Concepto = @Concepto, Debe = @Debe, Haber = @Haber, Referencia = @Referencia " &
                                      "Where Poliza = @Poliza And Renglon = @Renglon"
                    Cmd.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
                Case "BAJA"
                    Cmd.CommandText = "Delete From PolizasCapturaDet Where Poliza = @Poliza And Renglon = @Renglon"
                    Cmd.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
            End Select
            ' Every parameter is added whatever the action, and each statement uses only the ones
            ' it names. @Poliza is added per case, before this point, so it appears once.
            Cmd.Parameters.AddWithValue("@Renglon", Val(TxtRenglon.Text))
            Cmd.Parameters.AddWithValue("@Empresa", Trim(TxtEmpresa.Text))
            Cmd.Parameters.AddWithValue("@Sucursal", Trim(CboSucursal.Text))
            ' The date goes as yyyy/MM/dd text and the folio goes through Val, so a non-numeric
            ' folio becomes 0.
            Cmd.Parameters.AddWithValue("@Fecha", Format(DpFecha.Value, "yyyy/MM/dd"))
            Cmd.Parameters.AddWithValue("@Serie", Trim(TxtSerie.Text))
            Cmd.Parameters.AddWithValue("@Numero", Val(TxtFolioPoliza.Text))
            Cmd.Parameters.AddWithValue("@Periodo", Format(DpFecha.Value, "yyyyMM"))
            Cmd.Parameters.AddWithValue("@Cuenta", Trim(TxtCuenta.Text))
            Cmd.Parameters.AddWithValue("@Nombre", Trim(TxtNombre.Text))
            Cmd.Parameters.AddWithValue("@Concepto", Trim(TxtConcepto.Text))
            Cmd.Parameters.AddWithValue("@Debe", CDec(TxtDebe.Text))
            Cmd.Parameters.AddWithValue("@Haber", CDec(TxtHaber.Text))
            Cmd.Parameters.AddWithValue("@Referencia", Trim(TxtReferencia.Text))
            Cmd.ExecuteNonQuery()

            ' The header totals are recounted from the detail rather than adjusted, so the same
            ' statement serves ALTA, MODIFICA and BAJA. After the last row is deleted, Renglones
            ' is 0 and Coalesce leaves Debe and Haber at 0.
            Dim CmdTot As New SqlCommand("Update PolizasCaptura Set " &
                "Renglones = (Select Count(*) From PolizasCapturaDet D Where D.Poliza = @Poliza), " &
                "Debe = (Select Coalesce(Sum(D.Debe), 0) From PolizasCapturaDet D Where D.Poliza = @Poliza), " &
                "Haber = (Select Coalesce(Sum(D.Haber), 0) From PolizasCapturaDet D Where D.Poliza = @Poliza) " &
                "Where Poliza = @Poliza", Glb_cnnServer, Transa)
            CmdTot.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
            CmdTot.ExecuteNonQuery()
            Transa.Commit()
        Catch ex As Exception
            ' Any failure undoes both the row change and the totals, and the form stays open so
            ' the entry can be corrected.
            Transa.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al Grabar el Renglón")
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        Me.Close()
    End Sub
End Class
