' Lists, inspects and changes IVA refund movements stored in the DevolucionesIva table for the
' current company. RellenaGrid builds a filtered query from the consultation controls and fills
' Grid with one row per movement, coloured by status, followed by a yellow totals row. Each button
' handler reads the selected row's status and movement number into the form-level fields
' EstatusMov, NumMovimiento and AccionDevoluciones, rejects statuses that do not allow the action,
' then loads the movement with TraerDatosMov and switches to the capture tab. The data functions
' each run one parameterized command on Glb_cnnServer() and report failure by showing the error
' and returning False. The statuses used are CAPTURA, ACTUALIZAD and CANCELADO.
Partial Public Class frmAbcDevoluciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from scratch: the base query joins each movement to its supplier and
    ''' limits it to the date range, optional filters are appended only when their control has a
    ''' value, and the rows are read one by one while the subtotal, IVA and total sums are
    ''' accumulated for the final totals row.
    ''' </summary>
    Private Sub RellenaGrid()
        ' Any failure jumps to Problemas, which closes the reader, restores the cursor and shows
        ' the error, so the grid can be left partly filled with no totals row.
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Select M.Movimiento,      "
        SqlStr += " M.Empresa,    "
        SqlStr += " M.FechaMov,   "
        SqlStr += " M.FechaFact,  "
        SqlStr += " M.Factura,    "
        SqlStr += " P.Proveedor,              "
        SqlStr += " P.Nombre as NomProveedor, "
        SqlStr += " Tasa,                     "
        SqlStr += " Convert(Float,M.Subtotal,2) As SubTotal, "
        SqlStr += " M.IVA,        "
        SqlStr += " M.Total,      "
        SqlStr += " M.Cheque,     "
        SqlStr += " M.FechaCob,   "
        SqlStr += " M.TipoMov,                "
        SqlStr += " P.Email As Curp,          "
        SqlStr += " P.RFC,                    "
        SqlStr += " M.Observaciones,          "
        SqlStr += " M.Estatus,                "
        SqlStr += " M.Fum,                    "
        SqlStr += " M.id_Usuario              "
        SqlStr += " From DevolucionesIVA M,   "
        SqlStr += " Proveedores P             "
        SqlStr += " Where M.Proveedor = P.Proveedor   "
        SqlStr += " And M.FechaMov >= @FechaIni "
        SqlStr += " And M.FechaMov <= @FechaFin "
        ' The supplier filter is added only for numeric input, so "12" filters by supplier 12
        ' while "AB" or an empty box is ignored and all suppliers are listed.
        If Len(txtProveedor.Text) >= 1 And IsNumeric(txtProveedor.Text) Then
            SqlStr += " And M.Proveedor=@Proveedor "
        End If
        If Not Len(txtFacturaConsulta.Text) < 1 Then
            SqlStr += " And M.Factura=@Factura "
        End If
        If Not Len(txtChequeConsulta.Text) < 1 Then
            SqlStr += " And M.Cheque=@Cheque "
        End If
        If UCase(Trim(CboEstatusConsulta.Text)) <> "TODOS" Then
            SqlStr += " And M.Estatus =@Estatus "
        End If
        If UCase(Trim(CboTipoConsulta.Text)) <> "TODOS" Then
            SqlStr += " And M.TipoMov = @TipoMov"
        End If
        ' The company filter is always applied, using the global company id rather than anything
        ' typed on this form.
        SqlStr += " And M.Empresa = @Empresa"
        SqlStr += " Order By M.FechaMov Asc"

        ' The grid must start empty so that Fila, counted from zero, is always the index of the
        ' row just added and can be used to colour it.
        Grid.Rows.Clear()
        Dim SubTT As Decimal = 0.0
        Dim IvaTT As Decimal = 0.0
        Dim TotTT As Decimal = 0.0
        Dim Fila As Integer = 0
        Cursor = Cursors.WaitCursor
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        ' All eight parameters are added below whatever filters were appended; those the SQL text
        ' does not reference simply go unused. Dates are sent as yyyy/MM/dd strings for the server
        ' to convert.
        cmd.Parameters.AddWithValue("@FechaIni", Format(dpFechaIni.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@FechaFin", Format(dpFechaFin.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@Proveedor", Trim(txtProveedor.Text))
        cmd.Parameters.AddWithValue("@Factura", Trim(txtFacturaConsulta.Text))
        cmd.Parameters.AddWithValue("@Cheque", Trim(txtChequeConsulta.Text))
        cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        cmd.Parameters.AddWithValue("@TipoMov", Trim(CboTipoConsulta.Text))
        cmd.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            Do While dr.Read
                Grid.Rows.Add(dr("Movimiento"), Trim(dr("Empresa")), Format(dr("FechaMov"), "dd/MM/yyyy"), Format(dr("FechaFact"), "dd/MM/yyyy"),
                              Trim(dr("Factura")), Trim(dr("Proveedor")), Trim(dr("NomProveedor")), Trim(dr("Rfc")),
                              Trim(dr("Cheque")), FormatNumber(dr("Tasa"), 0), FormatNumber(dr("SubTotal"), 2), FormatNumber(dr("IVA"), 2),
                              FormatNumber(dr("Total"), 2), Trim(dr("TipoMov")), Format(dr("FechaCob"), "dd/MM/yyyy"), Trim(dr("Curp")),
                              Trim(dr("Observaciones")), Trim(dr("Estatus")), Format(dr("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(dr("id_Usuario")))
                ' Only two statuses are coloured; any other status, such as ACTUALIZAD, keeps the
                ' default background.
                Select Case Trim(dr("Estatus"))
                    Case "CAPTURA"
                        Grid.Rows(Fila).DefaultCellStyle.BackColor = System.Drawing.Color.LawnGreen
                    Case "CANCELADO"
                        Grid.Rows(Fila).DefaultCellStyle.BackColor = System.Drawing.Color.LightPink
                End Select
                ' The sums use the raw column values, not the formatted strings shown in the grid,
                ' so thousand separators do not affect the totals.
                SubTT += dr("SubTotal")
                IvaTT += dr("Iva")
                TotTT += dr("Total")
                ' The bar's maximum grows with each row so the value stays within range: after the
                ' third row Value is 2 and Maximum is 3.
                Barra.Value = +Fila
                Fila += 1
                Barra.Maximum = Fila
            Loop
        End If
        Barra.Value = Barra.Maximum
        dr.Close() : dr = Nothing : cmd = Nothing
        ' The count excludes the totals row, so three movements give "( 3 Registros Encontrados
        ' )".
        Text = My.Application.Info.ProductName & " ( " & Fila & " Registros Encontrados )"
        Cursor = Cursors.Default
        ' The totals row fills only the first thirteen cells, placing the sums under the subtotal,
        ' IVA and total columns; its status cell stays empty, which is what the button handlers
        ' test for to refuse it.
        Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", FormatNumber(SubTT, 2), FormatNumber(IvaTT, 2), FormatNumber(TotTT, 2))
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Exit Sub
Problemas:
        If Not dr Is Nothing Then dr.Close()
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    ''' <summary>
    ''' Loads the selected movement for viewing. TraerDatosMov runs before the status check, so for
    ''' ACTUALIZAD or CANCELADO the data is loaded but only a message is shown and the capture tab
    ''' is not opened.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        ' The totals row has no status, so it is refused here like an empty grid.
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Cells("ColEstatus").Value Is Nothing Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionDevoluciones = Enumerados.ENTIPOACCION.Consulta
        ' CurrentCell.RowIndex points to the same row as CurrentRow, which was checked above.
        EstatusMov = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        NumMovimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString

        If TraerDatosMov(NumMovimiento) Then
            Select Case UCase(EstatusMov)
                Case "ACTUALIZAD"
                    MsgBox("El Movimiento Seleccionado ya Ha Sido Actualizado, No Es Posible Modificarlo", MsgBoxStyle.Critical, "Movimiento Actualizado")
                Case "CANCELADO"
                    MsgBox("El Movimiento Esta Cancelado, No es Posible Modificarlo", MsgBoxStyle.Critical, "Movimiento Cancelado")
                Case Else
                    DesActivaControles()
                    SStab.SelectedTab = TabCaptura
                    ActivaOpciones()
                    DesActivaAcciones()
                    Text = My.Application.Info.ProductName & " ( Consultando Movimiento )"
            End Select
        Else
            MsgBox("El Movimiento Seleccionado No Ha Sido Localizado, Refresca Los Datos e Intenta de Nuevo la Funcion", MsgBoxStyle.Critical, "Movimiento no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new movement from the capture controls; the Movimiento column is not supplied.
    ''' Text values are trimmed and upper-cased, Fum is stamped with the current time and the user
    ''' comes from Glb_Usuario. A non-numeric amount makes CDbl raise an error, which lands in
    ''' Problemas and returns False.
    ''' </summary>
    Public Function InsertaMovimiento() As Boolean
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Insert Into       "
        SqlStr += " DevolucionesIva   "
        SqlStr += " (FechaMov,        "
        SqlStr += " FechaFact,        "
        SqlStr += " Empresa,          "
        SqlStr += " Proveedor,        "
        SqlStr += " Factura,          "
        SqlStr += " Tasa,             "
        SqlStr += " SubTotal,         "
        SqlStr += " Iva,              "
        SqlStr += " Total,            "
        SqlStr += " TipoMov,          "
        SqlStr += " Cheque,           "
        SqlStr += " FechaCob,         "
        SqlStr += " Observaciones,    "
        SqlStr += " Estatus,          "
        SqlStr += " Fum,              "
        SqlStr += " Id_Usuario)       "
        SqlStr += " Values            "
        SqlStr += " (@FechaMov,"
        SqlStr += " @FechaFact,"
        SqlStr += " @Empresa,"
        SqlStr += " @Proveedor,"
        SqlStr += " @Factura,"
        SqlStr += " @Tasa,"
        SqlStr += " @SubTotal,"
        SqlStr += " @Iva,"
        SqlStr += " @Total,"
        SqlStr += " @TipoMov,"
        SqlStr += " @Cheque,"
        SqlStr += " @FechaCob,"
        SqlStr += " @Observaciones,"
        SqlStr += " @Estatus,"
        SqlStr += " @Fum,"
        SqlStr += " @Id_Usuario)"
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@FechaMov", Format(DpFechaMov.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@FechaFact", Format(dpFechaFact.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@Empresa", UCase(Trim(cmbEmpresa.Text)))
        cmd.Parameters.AddWithValue("@Proveedor", Trim(txtCodProveedor.Text))
        cmd.Parameters.AddWithValue("@Factura", Trim(txtFactura.Text))
        cmd.Parameters.AddWithValue("@Tasa", CDbl(txtTasa.Text))
        cmd.Parameters.AddWithValue("@SubTotal", CDbl(txtSubtotal.Text))
        cmd.Parameters.AddWithValue("@Iva", CDbl(txtIVA.Text))
        cmd.Parameters.AddWithValue("@Total", CDbl(txtTotal.Text))
        cmd.Parameters.AddWithValue("@TipoMov", UCase(Trim(cmbTipoMov.Text)))
        cmd.Parameters.AddWithValue("@Cheque", Trim(txtCheque.Text))
        cmd.Parameters.AddWithValue("@FechaCob", Format(dpFechaCob.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@Observaciones", UCase(Trim(txtObservaciones.Text)))
        cmd.Parameters.AddWithValue("@Estatus", Trim(UCase(txtEstatus.Text)))
        cmd.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        cmd.ExecuteNonQuery() : cmd = Nothing
        ' Returning here keeps the error block below from running after a successful insert.
        Return True
Problemas:
        cmd = Nothing
        InsertaMovimiento = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (InsertaMovimiento)")
    End Function

    ''' <summary>
    ''' Overwrites every stored column of the movement with the given number from the capture
    ''' controls. Unlike InsertaMovimiento, TipoMov, Observaciones and Estatus are trimmed but kept
    ''' in the case typed. An update that matches no row still returns True.
    ''' </summary>
    Private Function ModificaMovimiento(ByVal Movimiento As String) As Boolean
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Update DevolucionesIva Set "
        SqlStr += " FechaMov      = @FechaMov,     "
        SqlStr += " FechaFact     = @FechaFact,    "
        SqlStr += " Empresa       = @Empresa,   "
        SqlStr += " Proveedor     = @Proveedor,     "
        SqlStr += " Factura       = @Factura,          "
        SqlStr += " Tasa          = @Tasa,             "
        SqlStr += " Subtotal      = @Subtotal,         "
        SqlStr += " IVA           = @IVA,              "
        SqlStr += " Total         = @Total,            "
        SqlStr += " TipoMov       = @TipoMov,          "
        SqlStr += " Cheque        = @Cheque,           "
        SqlStr += " FechaCob      = @FechaCob, "
        SqlStr += " Observaciones = @Observaciones,    "
        SqlStr += " Estatus       = @Estatus,          "
        SqlStr += " Fum           = @Fum,"
        SqlStr += " id_Usuario    = @id_Usuario"
        SqlStr += " Where Movimiento   = @Movimiento"
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@FechaMov", Format(DpFechaMov.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@FechaFact", Format(dpFechaFact.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@Empresa", UCase(Trim(cmbEmpresa.Text)))
        cmd.Parameters.AddWithValue("@Proveedor", Trim(txtCodProveedor.Text))
        cmd.Parameters.AddWithValue("@Factura", Trim(txtFactura.Text))
        cmd.Parameters.AddWithValue("@Tasa", CDbl(txtTasa.Text))
        cmd.Parameters.AddWithValue("@Subtotal", CDbl(txtSubtotal.Text))
        cmd.Parameters.AddWithValue("@IVA", CDbl(txtIVA.Text))
        cmd.Parameters.AddWithValue("@Total", CDbl(txtTotal.Text))
        cmd.Parameters.AddWithValue("@TipoMov", Trim(cmbTipoMov.Text))
        cmd.Parameters.AddWithValue("@Cheque", Trim(txtCheque.Text))
        cmd.Parameters.AddWithValue("@FechaCob", Format(dpFechaCob.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@Observaciones", Trim(txtObservaciones.Text))
        cmd.Parameters.AddWithValue("@Estatus", Trim(txtEstatus.Text))
        cmd.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        cmd.Parameters.AddWithValue("@id_Usuario", Trim(Glb_Usuario))
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        cmd.ExecuteNonQuery() : cmd = Nothing
        Return True
Problemas:
        cmd = Nothing
        ModificaMovimiento = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ModificaMovimiento )")
    End Function

    ''' <summary>
    ''' Marks the movement as ACTUALIZAD, the exact ten-letter value the button handlers compare
    ''' against; True is returned even when no row matches the number.
    ''' </summary>
    Private Function ActualizaMovimiento(ByVal Movimiento As String) As Boolean
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Update DevolucionesIva        "
        SqlStr += " Set Estatus = 'ACTUALIZAD'    "
        SqlStr += " Where Movimiento = @Movimiento"
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        cmd.ExecuteNonQuery() : cmd = Nothing
        Return True
Problemas:
        cmd = Nothing
        ActualizaMovimiento = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (ActualizaMovimiento)")
    End Function

    ''' <summary>
    ''' Removes the movement row permanently; cmdEliminar_Click only reaches the capture tab for
    ''' movements already CANCELADO.
    ''' </summary>
    Private Function EliminaMovimiento(ByVal Movimiento As String) As Boolean
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Delete DevolucionesIva "
        SqlStr += " Where Movimiento = @Movimiento"
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        cmd.ExecuteNonQuery() : cmd = Nothing
        Return True
Problemas:
        cmd = Nothing
        EliminaMovimiento = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (EliminaMovimiento)")
    End Function

    ''' <summary>
    ''' Returns the movement to CAPTURA, the status RellenaGrid shows in green, reversing
    ''' ActualizaMovimiento.
    ''' </summary>
    Private Function DesActualizaMovimiento(ByVal Movimiento As String) As Boolean
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Update DevolucionesIva    "
        SqlStr += " Set Estatus = 'CAPTURA'   "
        SqlStr += " Where Movimiento = @Movimiento"
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        cmd.ExecuteNonQuery() : cmd = Nothing
        Return True
Problemas:
        cmd = Nothing
        DesActualizaMovimiento = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (DesActualizaMovimiento)")
    End Function

    ''' <summary>
    ''' Sets the movement to CANCELADO, after which cmdConsultar_Click and cmdActualizar_Click
    ''' refuse it and cmdEliminar_Click accepts it.
    ''' </summary>
    Private Function CancelaMovimiento(ByVal Movimiento As String) As Boolean
        On Error GoTo Problemas
        Dim SqlStr As String = ""
        SqlStr += " Update DevolucionesIva    "
        SqlStr += " Set Estatus = 'CANCELADO' "
        SqlStr += " Where Movimiento = @Movimiento"
        Dim cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        cmd.ExecuteNonQuery() : cmd = Nothing
        Return True
Problemas:
        cmd = Nothing
        CancelaMovimiento = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (CancelaMovimiento)")
    End Function

    ''' <summary>
    ''' Reruns the query with the filters currently set on the form.
    ''' </summary>
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Prepares deletion of the selected movement; only cancelled movements pass, and unlike the
    ''' consult path the exit button is disabled while the capture tab is shown.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Cells("ColEstatus").Value Is Nothing Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionDevoluciones = Enumerados.ENTIPOACCION.Eliminar
        EstatusMov = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        NumMovimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString

        ' The grid's status text was trimmed when loaded, so an exact comparison with CANCELADO is
        ' enough here.
        If Not UCase(EstatusMov) = "CANCELADO" Then
            MsgBox("El Movimiento No Presenta Un Estatus CANCELADO No Es Posible Eliminarlo", MsgBoxStyle.Critical, "Movimiento Cancelado")
            Exit Sub
        End If

        If TraerDatosMov(NumMovimiento) Then
            DesActivaControles()
            SStab.SelectedTab = TabCaptura
            ActivaOpciones()
            DesActivaAcciones()
            cmdSalir.Enabled = False
            Text = My.Application.Info.ProductName & " ( Eliminando Movimiento )"
        Else
            MsgBox("El Movimiento Seleccionado No Ha Sido Localizado, Refresca Los Datos e Intenta de Nuevo la Funcion", MsgBoxStyle.Critical, "Movimiento no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Prepares cancellation; every status except CANCELADO passes, including ACTUALIZAD, before
    ''' the movement is reloaded and the capture tab is shown with exit disabled.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Cells("ColEstatus").Value Is Nothing Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionDevoluciones = Enumerados.ENTIPOACCION.Cancelar
        EstatusMov = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        NumMovimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString

        If Trim(UCase(EstatusMov)) = "CANCELADO" Then
            MsgBox("El Movimiento Ya Ha Sido Cancelado", MsgBoxStyle.Critical, "Movimiento Cancelado")
            Exit Sub
        End If

        If TraerDatosMov(NumMovimiento) Then
            DesActivaControles()
            SStab.SelectedTab = TabCaptura
            ActivaOpciones()
            DesActivaAcciones()
            cmdSalir.Enabled = False
            Text = My.Application.Info.ProductName & " (Cancelando Movimiento)"
        Else
            MsgBox("El Movimiento Seleccionado No Ha Sido Localizado, Refresca Los Datos e Intenta de Nuevo la Funcion", MsgBoxStyle.Critical, "Movimiento no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Prepares marking the movement as ACTUALIZAD; both ACTUALIZAD and CANCELADO are refused, so
    ''' in practice a CAPTURA movement passes on to TraerDatosMov.
    ''' </summary>
    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles CmdActualizar.Click
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Cells("ColEstatus").Value Is Nothing Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionDevoluciones = Enumerados.ENTIPOACCION.Actualizar
        EstatusMov = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString
        NumMovimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovto").Value.ToString

        Select Case UCase(EstatusMov)
            Case "ACTUALIZAD"
                MsgBox("El Movimiento ya Esta Actualizado", MsgBoxStyle.Critical, "Movimiento Actualizado")
                Exit Sub
            Case "CANCELADO"
                MsgBox("El Movimiento Esta Cancelado No es Posible Actualizarlo", MsgBoxStyle.Critical, "Movimiento Cancelado")
                Exit Sub
        End Select
        ' Reloading from the database rather than trusting the grid catches a movement deleted
        ' since the last refresh, which shows the not-found message instead.
        If TraerDatosMov(NumMovimiento) Then
            DesActivaControles()
            SStab.SelectedTab = TabCaptura
            ActivaOpciones()
            DesActivaAcciones()
            cmdSalir.Enabled = False
            Text = My.Application.Info.ProductName & " (Actualizar Movimiento)"
        Else
            MsgBox("El Movimiento Seleccionado No Ha Sido Localizado, Refresca Los Datos e Intenta de Nuevo la Funcion", MsgBoxStyle.Critical, "Movimiento no Localizado")
        End If
    End Sub
End Class
