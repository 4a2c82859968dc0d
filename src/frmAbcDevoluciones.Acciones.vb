' Handles the form's buttons for return movements. cmdAceptar_Click checks the supplier and cheque
' fields, then acts on the mode held in AccionDevoluciones: it inserts, modifies, deletes,
' cancels, posts or reverts a movement. Each branch leaves the capture tab for the consultation
' tab only when its operation succeeds. CmdDesactualizar_Click fills the capture tab from the
' selected grid row and sets that mode, and Aceptar or Cancelar then finishes it. The BtnCancelar
' flag follows the pointer over Salir and Cancelar. Other handlers post every captured movement at
' once, pick a supplier through a dialog, or export the grid to Excel.
Option Explicit On

Partial Public Class frmAbcDevoluciones
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region
#Region "Codigo"
    ''' <summary>
    ''' Checks run in order: numeric supplier code, then supplier exists, then numeric cheque.
    ''' IsNumeric is False for blank text, so an empty field stops here, before the mode, title or
    ''' grid are touched.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Not IsNumeric(txtCodProveedor.Text) Or Len(txtCodProveedor.Text) < 0 Then
            MsgBox("El Codigo de Proveedor es Obligatorio, Verifica ", MsgBoxStyle.Critical, "Falta Codigo Proveedor")
            Exit Sub
        End If
        ' Any result of zero or less from ExisteProveedor counts as an unknown supplier.
        If ExisteProveedor(Trim(txtCodProveedor.Text)) <= 0 Then
            MsgBox("El Proveedor Con El Numero : " & Trim(txtCodProveedor.Text) & " No Existe en la Base de Datos", MsgBoxStyle.Critical, "Proveedor No Existente")
            Exit Sub
        End If
        If Not IsNumeric(txtCheque.Text) Or Len(txtCheque.Text) < 0 Then
            MsgBox("El Numero de Cheque es Obligatorio, Verifica", MsgBoxStyle.Critical, "Falta Codigo de Cheque")
            Exit Sub
        End If
        ' The mode was set before the capture tab was opened, for example to DesActualiza by
        ' CmdDesactualizar_Click. If an operation returns False, its branch leaves the form on the
        ' capture tab with the data still loaded, so the user can retry or cancel.
        Select Case AccionDevoluciones
            Case Enumerados.ENTIPOACCION.Altas
                If InsertaMovimiento() Then
                    MsgBox("El Movimiento De IVA Se Registro Correctamente", MsgBoxStyle.Information, "Movimiento Registrado")
                    Call Reset()
                    SStab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If
            ' Unlike Altas, a successful modification shows no message before returning to
            ' consultation.
            Case Enumerados.ENTIPOACCION.Modificar
                If ModificaMovimiento(Trim(txtMovimiento.Text)) Then
                    Call Reset()
                    SStab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If
            ' Consulta only displays data, so it returns to consultation without saving anything.
            Case Enumerados.ENTIPOACCION.Consulta
                Call Reset()
                SStab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()

            Case Enumerados.ENTIPOACCION.Eliminar
                ' Answering No leaves the form in capture mode with nothing deleted.
                If MsgBox("Eliminar El Movimiento ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    If EliminaMovimiento(Trim(txtMovimiento.Text)) Then
                        Call Reset()
                        SStab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()
                    End If
                End If
            Case Enumerados.ENTIPOACCION.Cancelar
                If CancelaMovimiento(Trim(txtMovimiento.Text)) Then
                    MsgBox("El Movimiento Se Cancelo Correctamente", MsgBoxStyle.Information, "Movimiento Cancelado")
                    Call Reset()
                    SStab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If

            Case Enumerados.ENTIPOACCION.Actualizar
                ' The confirmation protects posting. Answering No keeps the capture tab as it is.
                If MsgBox("Actualizar El Movimiento ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    If ActualizaMovimiento(Trim(txtMovimiento.Text)) Then
                        MsgBox("El Movimiento Se Actualizo Correctamente", MsgBoxStyle.Information, "Movimiento Actualizado")
                        Call Reset()
                        SStab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()
                    End If
                End If

            Case Enumerados.ENTIPOACCION.DesActualiza
                If DesActualizaMovimiento(Trim(txtMovimiento.Text)) Then
                    MsgBox("El Movimiento Se Revirtio Correctamente", MsgBoxStyle.Information, "Movimiento Desactualizado")
                    Call Reset()
                    SStab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If
        End Select
        ' Runs after every branch, even a failed or declined one. It drops any mode suffix from
        ' the title and reloads the grid.
        Me.Text = My.Application.Info.ProductName
        Call RellenaGrid()
    End Sub

    Private Sub cmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancela.Click

        ' Actividad acciones del Tab Captura

        Select Case AccionDevoluciones

            ' All editing modes share one message, and Consulta returns silently. Both branches
            ' enable Salir again, which CmdDesactualizar_Click disables while a reversal is
            ' pending.
            Case Enumerados.ENTIPOACCION.Altas, Enumerados.ENTIPOACCION.Modificar, Enumerados.ENTIPOACCION.Eliminar, Enumerados.ENTIPOACCION.Cancelar, Enumerados.ENTIPOACCION.Actualizar, Enumerados.ENTIPOACCION.DesActualiza
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Call Reset()
                SStab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                cmdSalir.Enabled = True
            Case Enumerados.ENTIPOACCION.Consulta
                Call Reset()
                SStab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                cmdSalir.Enabled = True
        End Select
        ' Clears a mode suffix such as " (DesActualizar Movimiento)".
        Me.Text = My.Application.Info.ProductName
        ' Cancelar is disabled under the pointer, so it gets no MouseLeave.
        BtnCancelar = False
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' BtnCancelar is True only while the pointer is over Salir or Cancelar while that button is
    ''' enabled (Mono raises MouseHover on a button disabled under the pointer), and it is cleared on
    ''' leave or once Cancelar has done its work. Cancelar also sets it on MouseMove: once it was
    ''' disabled under the pointer, Mono raises no MouseEnter (nor, after a dialog, MouseHover) when
    ''' the pointer comes back onto it.
    ''' </summary>
    Private Sub CmdSalir_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.MouseEnter
        BtnCancelar = cmdSalir.Enabled
    End Sub

    Private Sub CmdSalir_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.MouseHover
        BtnCancelar = cmdSalir.Enabled
    End Sub

    Private Sub CmdSalir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.MouseLeave
        BtnCancelar = False
    End Sub

    Private Sub CmdCancela_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancela.MouseEnter, cmdCancela.MouseMove
        BtnCancelar = cmdCancela.Enabled
    End Sub

    Private Sub CmdCancela_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancela.MouseHover
        BtnCancelar = cmdCancela.Enabled
    End Sub

    Private Sub CmdCancela_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancela.MouseLeave
        BtnCancelar = False
    End Sub

    ''' <summary>
    ''' The grid is reloaded before the empty check, so the count reflects current data. With zero
    ''' rows the handler stops before asking for confirmation.
    ''' </summary>
    Private Sub btnActualizaTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRollback.Click
        RellenaGrid()
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Sin Movimientos Para Actualizar", MsgBoxStyle.Information, "Sin Movimientos")
            Exit Sub
        End If
        If MsgBox("Actualizar Todos Los Movimientos Seleccionados En Captura", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Movimientos") = MsgBoxResult.Yes Then
            ' After a successful bulk post the grid is reloaded again to show the new statuses.
            If ActualizaTodos() Then
                MsgBox("Los Movimientos Se Actualizaron Correctamente", MsgBoxStyle.Information, "Movimientos Actualizados")
                RellenaGrid()
            End If
        End If
        Me.Text = My.Application.Info.ProductName
    End Sub

    Private Sub cmdBuscaProv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscaProv.Click
        ' With On Error Resume Next, a failure in the dialog or the lookup is skipped and the next
        ' line still runs. Glb_Proveedor is read after the dialog closes, so it holds whatever
        ' value the dialog left there.
        On Error Resume Next
        frmSelProveedor.ShowDialog()
        txtCodProveedor.Text = Glb_Proveedor
        ' The supplier name is shown with a leading space.
        txtNomProveedor.Text = " " & TraeProveedor(Trim(txtCodProveedor.Text), "", "PROVEEDOR")
        ' Calls the LostFocus logic directly, because filling the box from code does not move
        ' focus out of it.
        txtCodProveedor_LostFocus()
    End Sub

    ''' <summary>
    ''' Fills the consultation filter instead of the capture fields, using the same dialog and
    ''' global.
    ''' </summary>
    Private Sub cmdBuscaProvConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscaProvConsulta.Click
        On Error Resume Next
        frmSelProveedor.ShowDialog()
        txtProveedor.Text = Glb_Proveedor
        txtProveedorConsulta.Text = " " & TraeProveedor(Trim(txtProveedor.Text), "", "PROVEEDOR")
        txtProveedor.Text = Glb_Proveedor
        ' Focus moves to Refrescar, so the user can apply the new filter at once.
        cmdRefrescar.Focus()
    End Sub


    Private Sub CmdDesactualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDesactualizar.Click
        ' Without a movement row (or on the totals row) there is no movement number and status to read.
        If Me.Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Cells("ColEstatus").Value Is Nothing Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Setting the mode here decides which branch cmdAceptar_Click will run.
        AccionDevoluciones = Enumerados.ENTIPOACCION.DesActualiza
        ' CurrentCell.RowIndex points to the same row that was checked through CurrentRow.
        EstatusMov = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        NumMovimiento = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString
        ' UCase$ makes the match case-insensitive, so "Captura" is caught too. Any status other
        ' than these two goes on to the reversal.
        Select Case UCase$(EstatusMov)
            Case "CAPTURA"
                MsgBox("El Movimiento ya Esta En CAPTURA , No es necesario Desactualizar el Movimiento", MsgBoxStyle.Critical, "Movimiento DesActualizado")
                Exit Sub
            Case "CANCELADO"
                MsgBox("El Movimiento Esta Cancelado No es Posible DesActualizarlo", MsgBoxStyle.Critical, "Movimiento Cancelado")
                Exit Sub
        End Select

        ' On success the capture controls are disabled, so the loaded movement can only be viewed.
        ' Aceptar and Cancelar are enabled through ActivaOpciones, and Salir is disabled, so the
        ' user must confirm or cancel. The title suffix stays until one of those handlers resets
        ' it.
        If TraerDatosMov(NumMovimiento) Then
            Call DesActivaControles()
            SStab.SelectedTab = TabCaptura
            Call ActivaOpciones()
            Call DesActivaAcciones()
            cmdSalir.Enabled = False
            Me.Text = My.Application.Info.ProductName & " (DesActualizar Movimiento)"
        Else
            MsgBox("El Movimiento Seleccionado No Ha Sido Localizado, Refresca Los Datos e Intenta de Nuevo la Funcion", MsgBoxStyle.Critical, "Movimiento no Localizado")
        End If
    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim iRes As Integer

        ' MsgBox returns a MsgBoxResult, and it is compared with vbYes, which has the same value
        ' as MsgBoxResult.Yes.
        iRes = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")

        If iRes = vbYes Then
            ' The wait cursor covers the export and is switched back to the default once
            ' Exporta_a_Excel returns.
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region
End Class
