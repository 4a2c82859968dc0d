' Handles capture and maintenance of IVA return movements stored in DevolucionesIVA, enabling and
' disabling buttons and fields as the form moves between the query grid and the capture tab. New
' and Modify set the shared AccionDevoluciones mode, switch to the capture tab and enable its
' fields; Modify first rejects rows whose status is ACTUALIZAD or CANCELADO, then reloads the
' record through TraerDatosMov. Focus handlers validate the amounts and recompute IVA and total
' from subtotal and rate, and leaving the supplier code looks the supplier up, which in Altas or
' Modificar mode also fills RFC and Email and may ask for a missing RFC. ActualizaTodos bulk-marks
' the CAPTURA movements matching the query filters as ACTUALIZAD, the status Modify then refuses.
' The three SQL methods here run on the shared Glb_cnnServer connection, which must already be
' open.
Partial Public Class frmAbcDevoluciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each name must match a grid column: Grid.Columns(name) returns Nothing for an unknown name,
    ''' and the property access on it would then throw.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColFactura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColProveedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaCobro").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaFact").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaMovto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEmpresa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColMovto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCheque").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        Grid.Columns("ColTasa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColUsuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        Grid.Columns("ColSubTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporteTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColIvaTrasl").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Pairs with DesActivaAcciones, which turns these grid actions off while a movement is open on
    ''' the capture tab so no second action can start.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdCancelar.Enabled = True
        CmdActualizar.Enabled = True
        cmdEliminar.Enabled = True
    End Sub

    ''' <summary>
    ''' Accept and cancel are enabled only during capture, the opposite of the grid actions.
    ''' </summary>
    Private Sub ActivaOpciones()
        cmdAceptar.Enabled = True
        cmdCancela.Enabled = True
    End Sub

    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = False
        CmdActualizar.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        cmdAceptar.Enabled = False
        cmdCancela.Enabled = False
        ' Back on the query tab, so cmdSalir (disabled while a movement is open) is enabled again.
        cmdSalir.Enabled = True
    End Sub

    ''' <summary>
    ''' Only user-editable fields are toggled; fields filled by code (movement number, supplier
    ''' name, status, Fum, user, RFC, Curp) keep whatever state the designer gave them.
    ''' </summary>
    Private Sub ActivaControles()
        DpFechaMov.Enabled = True
        dpFechaFact.Enabled = True
        cmbEmpresa.Enabled = True
        txtCodProveedor.Enabled = True
        cmdBuscaProv.Enabled = True
        txtFactura.Enabled = True
        txtTasa.Enabled = True
        txtSubtotal.Enabled = True
        txtIVA.Enabled = True
        txtTotal.Enabled = True
        cmbTipoMov.Enabled = True
        txtCheque.Enabled = True
        dpFechaCob.Enabled = True
        txtObservaciones.Enabled = True
    End Sub

    Private Sub DesActivaControles()
        DpFechaMov.Enabled = False
        dpFechaFact.Enabled = False
        cmbEmpresa.Enabled = False
        txtCodProveedor.Enabled = False
        cmdBuscaProv.Enabled = False
        txtFactura.Enabled = False
        txtTasa.Enabled = False
        txtSubtotal.Enabled = False
        txtIVA.Enabled = False
        txtTotal.Enabled = False
        cmbTipoMov.Enabled = False
        txtCheque.Enabled = False
        dpFechaCob.Enabled = False
        txtObservaciones.Enabled = False
    End Sub


    ''' <summary>
    ''' Makes the same assignments as Reset, in the same order.
    ''' </summary>
    Private Sub Reset2()
        txtMovimiento.Text = ""
        DpFechaMov.Value = Format(Date.Today, "dd/MM/yyyy")
        dpFechaFact.Value = Format(Date.Today, "dd/MM/yyyy")
        dpFechaCob.Value = Format(Date.Today, "dd/MM/yyyy")
        txtCodProveedor.Text = ""
        txtNomProveedor.Text = ""
        txtFactura.Text = ""
        txtSubtotal.Text = "0"
        txtIVA.Text = "0"
        txtTotal.Text = "0"
        ' Index 0 picks the first entry of each list (type, rate, company); any of these lists
        ' being empty makes the assignment throw.
        cmbTipoMov.SelectedIndex = 0
        txtTasa.SelectedIndex = 0
        cmbEmpresa.SelectedIndex = 0
        txtCheque.Text = ""
        txtEstatus.Text = ""
        txtFum.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
        txtUsuario.Text = Glb_Usuario
        txtObservaciones.Text = ""
        txtCurp.Text = ""
        txtRFC.Text = ""
    End Sub

    ''' <summary>
    ''' Restores capture defaults: empty texts, zero amounts, today's dates, first list entries, the
    ''' current user and a timestamp.
    ''' </summary>
    Private Sub Reset()
        txtMovimiento.Text = ""
        DpFechaMov.Value = Format(Date.Today, "dd/MM/yyyy")
        dpFechaFact.Value = Format(Date.Today, "dd/MM/yyyy")
        dpFechaCob.Value = Format(Date.Today, "dd/MM/yyyy")
        txtCodProveedor.Text = ""
        txtNomProveedor.Text = ""
        txtFactura.Text = ""
        txtSubtotal.Text = "0"
        txtIVA.Text = "0"
        txtTotal.Text = "0"
        cmbTipoMov.SelectedIndex = 0
        txtTasa.SelectedIndex = 0
        cmbEmpresa.SelectedIndex = 0
        txtCheque.Text = ""
        txtEstatus.Text = ""
        ' Fum gets date and time here; cmdNuevo later overwrites it with the date only.
        txtFum.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
        txtUsuario.Text = Glb_Usuario
        txtObservaciones.Text = ""
        txtCurp.Text = ""
        txtRFC.Text = ""
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the value instead of appending to it.
    ''' </summary>
    Private Sub txtCheque_GotFocus() Handles txtCheque.GotFocus
        With txtCheque
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub txtChequeConsulta_GotFocus() Handles txtChequeConsulta.GotFocus
        With txtChequeConsulta
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub txtCodProveedor_GotFocus(sender As Object, e As EventArgs) Handles txtCodProveedor.GotFocus
        pubResalta(txtCodProveedor)
    End Sub

    ''' <summary>
    ''' Runs the supplier lookup whenever the code field is left.
    ''' </summary>
    Private Sub txtCodProveedor_LostFocus() Handles txtCodProveedor.LostFocus
        ' While the BtnCancelar flag is True the field is left as typed and no lookup or RFC
        ' dialog runs.
        If BtnCancelar = True Then Exit Sub
        ' A non-numeric code clears both code and name; a numeric one shows the name, "NO
        ' LOCALIZADO" or "ERROR" as returned below.
        If Not IsNumeric(txtCodProveedor.Text) Then
            txtCodProveedor.Text = ""
            txtNomProveedor.Text = ""
        Else
            txtNomProveedor.Text = DatosProveedorRfc(Trim(txtCodProveedor.Text))
        End If
    End Sub

    ''' <summary>
    ''' Returns the supplier's name, "NO LOCALIZADO" when no row matches, or "ERROR" after showing
    ''' the error text; errors are caught here and never reach the caller.
    ''' </summary>
    Private Function DatosProveedorRfc(ByVal Num As String) As String
        On Error GoTo L0
        Dim cmm As SqlClient.SqlCommand
        Dim rsT As SqlClient.SqlDataReader
        Dim StrSql As String = ""
        StrSql = StrSql & " Select Nombre,Rfc,Email "
        StrSql = StrSql & " From Proveedores Where Proveedor = @Proveedor"
        cmm = New SqlClient.SqlCommand(StrSql, Glb_cnnServer)
        cmm.Parameters.AddWithValue("@Proveedor", UCase(Num))
        rsT = cmm.ExecuteReader
        ' Set only after the reader opens, so a failure before this point returns "ERROR" from the
        ' handler, never this default.
        DatosProveedorRfc = "NO LOCALIZADO"
        If rsT.HasRows Then
            While rsT.Read
                DatosProveedorRfc = Trim(rsT.Item("Nombre"))
                ' Only in Altas or Modificar mode are RFC and Curp filled, so a lookup in any
                ' other mode changes the name only.
                If AccionDevoluciones = Enumerados.ENTIPOACCION.Altas Or AccionDevoluciones = Enumerados.ENTIPOACCION.Modificar Then
                    ' With an empty RFC, frmActualizarRFC opens modally while this reader is still
                    ' open; the RFC shown is then the one captured in the dialog.
                    txtRFC.Text = Trim(rsT.Item("RFC"))
                    If Len(Trim(rsT.Item("RFC"))) = 0 Then
                        My.Forms.frmActualizarRFC.txtCodProveedor.Text = txtCodProveedor.Text
                        My.Forms.frmActualizarRFC.ShowDialog()
                        txtRFC.Text = Trim(My.Forms.frmActualizarRFC.txtRFC.Text)
                        txtCodProveedor.Focus()
                    End If
                    ' The Email column is shown in txtCurp, the same mapping TraerDatosMov uses
                    ' through its Curp alias.
                    txtCurp.Text = Trim(rsT.Item("Email"))
                End If
            End While
        End If
        ' Closing the reader frees the connection; ADO.NET allows one open reader per connection
        ' unless MARS is enabled, so later commands on Glb_cnnServer depend on this.
        rsT.Close()
        rsT = Nothing
        cmm = Nothing
        Exit Function
L0:
        DatosProveedorRfc = "ERROR"
        ' rsT is still Nothing when the failure happened before ExecuteReader returned.
        If Not rsT Is Nothing Then rsT.Close()
        rsT = Nothing
        cmm = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DatosProveedorRfc )")
    End Function

    Private Sub txtFactura_GotFocus() Handles txtFactura.GotFocus
        pubResalta(txtFactura)
    End Sub


    Private Sub txtIVA_GotFocus() Handles txtIVA.GotFocus
        pubResalta(txtIVA)
    End Sub

    ''' <summary>
    ''' A non-numeric IVA zeroes subtotal and total too; a numeric IVA is kept as typed and the
    ''' total is not recomputed from it.
    ''' </summary>
    Private Sub txtIVA_LostFocus() Handles txtIVA.LostFocus
        If Not IsNumeric(txtIVA.Text) Then
            txtIVA.Text = "0"
            txtSubtotal.Text = "0"
            txtTotal.Text = "0"
        End If
    End Sub

    Private Sub txtObservaciones_GotFocus() Handles txtObservaciones.GotFocus
        pubResalta(txtObservaciones)
    End Sub

    ''' <summary>
    ''' Leaving observations, the last capture field, sends focus to the accept button.
    ''' </summary>
    Private Sub txtObservaciones_LostFocus() Handles txtObservaciones.LostFocus
        cmdAceptar.Focus()
    End Sub

    Private Sub txtProveedor_GotFocus() Handles txtProveedor.GotFocus
        pubResalta(txtProveedor)
    End Sub

    ''' <summary>
    ''' Fills the query-tab supplier filter; with On Error Resume Next a failing TraeProveedor call
    ''' leaves txtProveedorConsulta unchanged.
    ''' </summary>
    Private Sub txtProveedor_LostFocus() Handles txtProveedor.LostFocus
        On Error Resume Next
        If Not IsNumeric(txtProveedor.Text) Then
            txtProveedor.Text = ""
            txtProveedorConsulta.Text = ""
        Else
            txtProveedorConsulta.Text = TraeProveedor(Trim(txtProveedor.Text), "", "PROVEEDOR")
        End If
    End Sub

    Private Sub txtSubtotal_GotFocus() Handles txtSubtotal.GotFocus
        pubResalta(txtSubtotal)
    End Sub

    ''' <summary>
    ''' The rate is a percentage: subtotal 1000.5 with rate 16 gives Tasa 0.16, IVA "160.08" and
    ''' total "1,160.58".
    ''' </summary>
    Private Sub txtSubtotal_LostFocus() Handles txtSubtotal.LostFocus
        On Error Resume Next
        ' A non-numeric rate zeroes the amounts; the CDbl below then fails, On Error Resume Next
        ' skips it, Tasa stays 0, and IVA and total come out "0".
        If Not IsNumeric(txtTasa.Text) Then
            txtSubtotal.Text = "0"
            txtIVA.Text = "0"
            txtTotal.Text = "0"
        End If
        If Not IsNumeric(txtSubtotal.Text) Then
            txtSubtotal.Text = "0"
            txtIVA.Text = "0"
            txtTotal.Text = "0"
        End If
        Dim Tasa As Double = CDbl(txtTasa.Text) / 100
        ' The format rounds to at most two decimals and drops trailing zeros; the total re-reads
        ' the formatted IVA, so it adds the rounded value.
        txtIVA.Text = Format(CDbl(txtSubtotal.Text) * Tasa, "###,##0.##")
        txtTotal.Text = Format(CDbl(txtSubtotal.Text) + CDbl(txtIVA.Text), "###,##0.##")
    End Sub

    Private Sub txtTotal_GotFocus() Handles txtTotal.GotFocus
        pubResalta(txtTotal)
    End Sub

    ''' <summary>
    ''' A non-numeric total zeroes all three amounts; a numeric one is kept without checking it
    ''' against subtotal plus IVA.
    ''' </summary>
    Private Sub txtTotal_LostFocus() Handles txtTotal.LostFocus
        If Not IsNumeric(txtTotal.Text) Then
            txtIVA.Text = "0"
            txtSubtotal.Text = "0"
            txtTotal.Text = "0"
        End If
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click


        ' The mode is set first because DatosProveedorRfc reads it when the supplier code is left.
        AccionDevoluciones = Enumerados.ENTIPOACCION.Altas
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        SStab.SelectedTab = TabCaptura
        txtUsuario.Text = Glb_Usuario
        ' Both dates default to the query's end date, overriding the today value Reset gave them.
        dpFechaFact.Value = dpFechaFin.Value
        DpFechaMov.Value = dpFechaFin.Value
        ' Company comes from Glb_Id_Empresa, the same company ActualizaTodos filters on.
        cmbEmpresa.Text = Glb_Id_Empresa

        ' CAPTURA is the only status ActualizaTodos moves to ACTUALIZAD.
        txtFum.Text = Format(Date.Today, "dd/MM/yyyy")
        txtEstatus.Text = "CAPTURA"
        cmbEmpresa.Text = Glb_Id_Empresa
        Me.Text = My.Application.Info.ProductName & " ( Nuevo Movimiento )"
        DpFechaMov.Focus()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        ' Guards an empty grid and the totals row. The rows below are reached through CurrentCell.
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Cells("ColEstatus").Value Is Nothing Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' Status is compared after UCase, so the check ignores letter case.
        AccionDevoluciones = Enumerados.ENTIPOACCION.Modificar
        EstatusMov = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        Select Case UCase(EstatusMov)
            Case "ACTUALIZAD"
                MsgBox("El Movimiento Seleccionado ya Ha Sido Actualizado, No Es Posible Modificarlo", MsgBoxStyle.Critical, "Movimiento Actualizado")
                Exit Sub
            Case "CANCELADO"
                MsgBox("El Movimiento Esta Cancelado, No es Posible Modificarlo", MsgBoxStyle.Critical, "Movimiento Cancelado")
                Exit Sub
            Case Else
                ' The movement is reloaded from the database rather than copied from the grid, so
                ' a row deleted since the last refresh is reported as not found.
                NumMovimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString
                If TraerDatosMov(NumMovimiento) Then
                    ActivaControles()
                    SStab.SelectedTab = TabCaptura
                    ActivaOpciones()
                    DesActivaAcciones()
                    Me.Text = My.Application.Info.ProductName & " ( Modificar Movimiento )"
                Else
                    MsgBox("El Movimiento Seleccionado No Ha Sido Localizado, Refresca Los Datos e Intenta de Nuevo la Funcion", MsgBoxStyle.Critical, "Movimiento no Localizado")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Loads one movement into the capture fields and returns True when a row was found; the inner
    ''' join on Proveedores means a movement whose supplier is absent there is not found.
    ''' </summary>
    Public Function TraerDatosMov(ByVal Movto As String) As Boolean
        Dim cmm As SqlClient.SqlCommand
        Dim rsT As SqlClient.SqlDataReader
        Dim StrSql As String = ""
        StrSql = StrSql & " Select M.Movimiento,          "
        StrSql = StrSql & " M.Empresa,                    "
        StrSql = StrSql & " M.FechaMov,                   "
        StrSql = StrSql & " M.FechaFact,                  "
        StrSql = StrSql & " M.Factura,                    "
        StrSql = StrSql & " M.Proveedor,                  "
        StrSql = StrSql & " P.Nombre as NomProveedor,     "
        StrSql = StrSql & " M.Tasa,                       "
        StrSql = StrSql & " M.Subtotal,                   "
        StrSql = StrSql & " M.IVA,                        "
        StrSql = StrSql & " M.Total,                      "
        StrSql = StrSql & " M.Cheque,                     "
        StrSql = StrSql & " M.FechaCob,                   "
        StrSql = StrSql & " M.TipoMov,                    "
        StrSql = StrSql & " P.Email as Curp,              "
        StrSql = StrSql & " P.RFC,                        "
        StrSql = StrSql & " M.Observaciones,              "
        StrSql = StrSql & " M.Estatus,                    "
        StrSql = StrSql & " M.Fum,                        "
        StrSql = StrSql & " M.id_Usuario                  "
        StrSql = StrSql & " From DevolucionesIVA M,       "
        StrSql = StrSql & " Proveedores P                 "
        StrSql = StrSql & " Where M.Proveedor = P.Proveedor       "
        StrSql = StrSql & " And Movimiento    = @Movimiento   "
        cmm = New SqlClient.SqlCommand(StrSql, Glb_cnnServer)
        ' A Nothing argument is sent as an empty string, so the parameter always carries a value.
        cmm.Parameters.AddWithValue("@Movimiento", If(Movto, ""))
        rsT = cmm.ExecuteReader
        ' Stays False when no row matches; there is no error handler, so database errors reach the
        ' caller as exceptions.
        TraerDatosMov = False
        If rsT.HasRows Then
            While rsT.Read
                txtMovimiento.Text = Trim(rsT.Item("Movimiento"))
                cmbEmpresa.Text = Trim(rsT.Item("Empresa"))
                DpFechaMov.Value = Trim(rsT.Item("FechaMov"))
                dpFechaFact.Value = Trim(rsT.Item("FechaFact"))
                txtFactura.Text = rsT.Item("Factura")
                txtCodProveedor.Text = rsT.Item("Proveedor")
                txtNomProveedor.Text = Trim(rsT.Item("NomProveedor"))
                txtCurp.Text = Trim(rsT.Item("Curp"))
                txtRFC.Text = Trim(rsT.Item("RFC"))
                ' The rate goes through CDbl before being shown as text in txtTasa.
                txtTasa.Text = CDbl(rsT.Item("Tasa"))
                txtSubtotal.Text = rsT.Item("SubTotal")
                txtIVA.Text = Trim(rsT.Item("IVA"))
                txtTotal.Text = Trim(rsT.Item("Total"))
                txtCheque.Text = Trim(rsT.Item("Cheque"))
                cmbTipoMov.Text = Trim(rsT.Item("TipoMov"))
                ' FechaCob and Fum are formatted as dd/MM/yyyy; the other date fields are assigned
                ' from the trimmed column value.
                dpFechaCob.Value = Format(rsT.Item("FechaCob"), "dd/MM/yyyy")
                txtObservaciones.Text = Trim(rsT.Item("Observaciones"))
                txtEstatus.Text = rsT.Item("Estatus")
                txtFum.Text = Format(rsT.Item("Fum"), "dd/MM/yyyy")
                txtUsuario.Text = rsT.Item("id_Usuario")
                ' If several rows matched, the fields and result would reflect the last one read.
                TraerDatosMov = True
            End While
        End If
        rsT.Close()
        rsT = Nothing
        cmm = Nothing
    End Function

    ''' <summary>
    ''' Marks every CAPTURA movement matching the query-tab filters as ACTUALIZAD and returns True;
    ''' exceptions from the update propagate to the caller.
    ''' </summary>
    Private Function ActualizaTodos() As Boolean
        Dim StrSql As String = ""
        StrSql = StrSql & " Update DevolucionesIva        "
        StrSql = StrSql & " Set Estatus = 'ACTUALIZAD'    "
        ' Movimiento >= 1 leaves rows numbered zero or below untouched.
        StrSql = StrSql & " Where Movimiento >=1          "
        ' The date range from the query tab is embedded as yyyy/MM/dd literals, both ends
        ' inclusive.
        StrSql = StrSql & " And FechaMov >= '" & Format(dpFechaIni.Value, "yyyy/MM/dd") & "' "
        StrSql = StrSql & " And FechaMov <= '" & Format(dpFechaFin.Value, "yyyy/MM/dd") & "' "
        If Len(txtProveedor.Text) >= 1 And IsNumeric(txtProveedor.Text) Then StrSql = StrSql & " And Proveedor=@Proveedor "
        If Len(txtFacturaConsulta.Text) >= 1 Then StrSql = StrSql & " And Factura=@Factura "
        If Len(txtChequeConsulta.Text) >= 1 Then StrSql = StrSql & " And Cheque=@Cheque "
        ' Only CAPTURA rows change, so movements already updated or cancelled are left alone.
        StrSql = StrSql & " And Estatus ='CAPTURA' "

        If UCase(Trim(CboTipoConsulta.Text)) <> "TODOS" Then StrSql = StrSql & " And TipoMov = @TipoMov"
        ' The company filter always uses Glb_Id_Empresa, regardless of the query fields.
        StrSql = StrSql & " And Empresa = @Empresa"
        Dim cmm As New SqlClient.SqlCommand(StrSql, Glb_cnnServer)
        ' All five parameters are added every time; the SQL only references those whose conditions
        ' were appended above.
        cmm.Parameters.AddWithValue("@Proveedor", Trim(txtProveedor.Text))
        cmm.Parameters.AddWithValue("@Factura", Trim(txtFacturaConsulta.Text))
        cmm.Parameters.AddWithValue("@Cheque", Trim(txtChequeConsulta.Text))
        cmm.Parameters.AddWithValue("@TipoMov", Trim(CboTipoConsulta.Text))
        cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        cmm.ExecuteNonQuery()
        cmm = Nothing
        ' Returns True whenever ExecuteNonQuery completes, even if no row changed.
        Return True
    End Function

End Class
