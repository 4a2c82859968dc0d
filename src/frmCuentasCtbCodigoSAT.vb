' Lists the chart-of-accounts entries of the company selected in the main window whose Nivel is at
' most '2', and lets the user assign each one a SAT code. RellenaGrid loads the rows using the
' query built by EstableceSql and adds a yellow blank row at the end. Edit mode starts with
' CmdActivarEdicion, and the other handlers read its disabled state as "editing in progress".
' Codes are changed by typing into the code column, which Grid_CellEndEdit checks, or through the
' dialog opened by BuscarCuentaSAT. CmdGuardar_Click writes every row inside the one transaction
' held in Transa, then reloads the grid.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Public Class frmCuentasCtbCodigoSAT
    ''' <summary>
    ''' Opened on Glb_cnnServer by CmdGuardar_Click and set back to Nothing after commit or
    ''' rollback. Every row update receives it, so the updates succeed or fail as a group.
    ''' </summary>
    Dim Transa As SqlTransaction
    Private Sub FormateaGrid()

        Grid.Columns("ColNivel").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCodigoSAT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        ' A disabled CmdActivarEdicion means edits are in progress. Two or more rows means at
        ' least one data row besides the trailing blank row, so only then can something be lost.
        If CmdActivarEdicion.Enabled = False And Grid.Rows.Count >= 2 Then
            If MsgBox("Aun no se han guardado los cambios Realizados, Si continuas se perderan, Continuar ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Guarda los Cambios Antes de Continuar") = MsgBoxResult.No Then Exit Sub
        End If
        RellenaGrid()
    End Sub

    Private Sub frmCuentasCtbCodigoSAT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        BtnCancelar = True
    End Sub

    Private Sub frmCuentasCtbCodigoSAT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()
        CboBajaConsulta.SelectedIndex = 0
        CboNivelConsulta.SelectedIndex = 0
        CboCuentasMostrar.SelectedIndex = 0

    End Sub

    Private Sub frmCuentasCtbCodigoSAT_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Any error raised while resizing is ignored, so a layout problem never interrupts the
        ' form.
        On Error Resume Next

        SSTab.Height = Me.Height - 40

        ' The grid fills the tab below the filter frame. For example, a form height of 600 gives a
        ' tab of 560, and with a 120-high frame the grid gets 400.
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40

    End Sub

    Private Function EstableceSql() As String

        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select "
        Sql = Sql & " Id_Empresa,   "
        Sql = Sql & " id_cuentaCtb, "
        Sql = Sql & " id_mayor,     "
        Sql = Sql & " id_sucursal,  "
        Sql = Sql & " Tipo,         "
        Sql = Sql & " SubTipo,      "
        Sql = Sql & " TipoCuenta,   "
        Sql = Sql & " Orden,        "
        Sql = Sql & " nombre,       "
        Sql = Sql & " nivel,        "
        Sql = Sql & " Naturaleza,   "
        Sql = Sql & " CodigoSAT,    "
        Sql = Sql & " afectable,    "
        Sql = Sql & " Clave1,       "
        Sql = Sql & " Clave2,       "
        Sql = Sql & " Clave3,       "
        Sql = Sql & " Clave4,       "
        Sql = Sql & " Clave5,       "
        Sql = Sql & " Externa,      "
        Sql = Sql & " Baja,         "
        Sql = Sql & " Observaciones,    "
        Sql = Sql & " Estatus,          "
        Sql = Sql & " Fum,              "
        Sql = Sql & " id_Usuario,       "
        Sql = Sql & " Estatus           "
        Sql = Sql & " From Cuentasctb   "

        Sql = Sql & " Where id_CuentaCtb        "

        ' The account id in this literal never appears in the listing.
        Sql = Sql & " <> 'XXXX.XX.XXX.XXXX'     "

        Sql = Sql & " And Id_empresa = @IdEmpresa "

        If Trim(CboBajaConsulta.Text) <> "TODAS" And Trim(CboBajaConsulta.Text) <> "TODOS" And Len(Trim(CboBajaConsulta.Text)) >= 1 Then
            Sql = Sql & " And Baja = @Baja               "
        End If

        Sql = Sql & " And Nivel <= '2'    "


        If Len(Trim(txtFiltroCuenta.Text)) > 0 Then
            Sql = Sql & " And id_cuentactb like ('%' + @FiltroCuenta + '%')  "
        End If

        If Len(Trim(txtFiltroNombre.Text)) > 0 Then
            Sql = Sql & " And Nombre like ('%' + @FiltroNombre + '%')  "
        End If


        ' ASIGNADAS keeps accounts whose CodigoSat appears in CuentasCTBSAT.Cuenta. Any other
        ' specific choice keeps the accounts whose code is not there.
        If Trim(CboCuentasMostrar.Text) <> "" And Trim(CboCuentasMostrar.Text) <> "TODOS" And Trim(CboCuentasMostrar.Text) <> "TODAS" Then
            If CboCuentasMostrar.Text = "ASIGNADAS" Then
                Sql = Sql & " And CodigoSat In (Select Cuenta From CuentasCTBSAT)"
            Else
                Sql = Sql & " And CodigoSat Not In (Select Cuenta From CuentasCTBSAT)"
            End If

        End If


        ' Rows come back grouped by company, branch and ledger account, then by account id.
        Sql = Sql & " Order By id_Empresa Asc,  Id_Sucursal Asc,    "
        Sql = Sql & " id_mayor Asc, id_CuentaCtb Asc    "

        EstableceSql = Sql


    End Function

    Private Sub RellenaGrid()

        On Error GoTo L0

        Dim SQlStr As String
        SQlStr = EstableceSql()
        Dim cmd As New SqlCommand(SQlStr, Glb_cnnServer)
        ' Every parameter is added even when EstableceSql left its filter out of the text.
        cmd.Parameters.AddWithValue("@IdEmpresa", Trim(MdiPrincipal.CboEmpresas.Text))
        cmd.Parameters.AddWithValue("@Baja", Trim(CboBajaConsulta.Text))
        cmd.Parameters.AddWithValue("@FiltroCuenta", Trim(Me.txtFiltroCuenta.Text))
        cmd.Parameters.AddWithValue("@FiltroNombre", Trim(Me.txtFiltroNombre.Text))
        Dim rdr As SqlDataReader
        rdr = cmd.ExecuteReader()
        Cursor = Cursors.WaitCursor

        ' Clearing also removes the previous trailing blank row, so only one exists after the
        ' reload.
        Grid.Rows.Clear()

        Dim counter As Integer
        Dim NomCuentaSAT As String
        Barra.Value = 0
        NomCuentaSAT = ""
        If rdr.HasRows = True Then

            Do While rdr.Read

                ' Si la cuenta del SAT no existe, el fondo de la descripcion se pone rosa
                NomCuentaSAT = TraeNomCuentaCtbSAT(rdr.Item("CodigoSAT"))

                ' Values must follow the grid's column order. The sixth value, "...", fills column
                ' index 5, which Grid_CellContentClick treats as the search button.
                Grid.Rows.Add _
                    ( _
                    rdr.Item("id_Empresa"), _
                    Trim(rdr.Item("id_CuentaCtb")), _
                    Trim(rdr.Item("Nombre")), _
                    Trim(rdr.Item("Nivel")), _
                    Trim(rdr.Item("CodigoSAT")), _
                    Trim("..."), _
                    Trim(NomCuentaSAT) _
                    )

                ' The description cell turns pink when the name lookup returns the not-found
                ' marker. UCase makes the comparison case-insensitive.
                If UCase(Trim(NomCuentaSAT)) = "***CUENTA NO EXISTE***" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColDescripcion").Style.BackColor = Color.LightPink
                End If

                ' Maximum always stays one above the row count, so Value never passes it. For
                ' example, after row 3 Value is 3 and Maximum is 4, and row 4 then sets Value to 4
                ' before raising Maximum to 5.
                counter = counter + 1
                Barra.Value = counter
                Barra.Maximum = counter + 1

            Loop

        End If

        rdr.Close()
        cmd = Nothing
        rdr = Nothing

        Barra.Value = Barra.Maximum

        Text = My.Application.Info.ProductName & " ( " & counter & " Cuentas Contables Encontradas )"

        Cursor = Cursors.Default

        ' This blank yellow row closes the list. The save loop and BuscarCuentaSAT stop before the
        ' last row so it is never treated as an account.
        Grid.Rows.Add _
       ( _
       "", _
       "", _
       "", _
       "", _
       "", _
       "", _
       "" _
       )

        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Exit Sub
L0:
        Cursor = Cursors.Default
        ' rdr is still Nothing when the error happens before ExecuteReader, hence the check before
        ' closing.
        If rdr IsNot Nothing Then rdr.Close()
        rdr = Nothing
        cmd = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs)
        Text = My.Application.Info.ProductName
        RellenaGrid()

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Close()
    End Sub

    Private Sub CmdActivarEdicion_Click(sender As Object, e As EventArgs) Handles CmdActivarEdicion.Click

        ' Editing needs at least one data row in addition to the blank row.
        If Grid.Rows.Count >= 2 Then

            CmdActivarEdicion.Enabled = False
            ' Typing now edits cells directly. Saving and cancelling switch back to
            ' EditProgrammatically.
            Grid.EditMode = DataGridViewEditMode.EditOnKeystroke
            Grid.Columns("ColCodigoSAT").DefaultCellStyle.BackColor = Color.LightGreen
            CmdGuardar.Enabled = True
            CmdCancelar.Enabled = True
        Else
            MsgBox("Selecciona Columnas Para Editar en el Grid", MsgBoxStyle.Critical, "Sin Columnas Editables")
        End If

    End Sub

    Private Sub CmdGuardar_Click(sender As Object, e As EventArgs) Handles CmdGuardar.Click

        If MsgBox("Desea Actualizar los Cambios Realizados a las Cuentas Contables", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar Cambios") = MsgBoxResult.Yes Then

            Transa = Glb_cnnServer.BeginTransaction()
            Cursor = Cursors.WaitCursor

            ' The flag is reset before the loop. The commit below happens only if it is still True
            ' after every row has gone through ActualizaCodigoSATCuentaCTtb.
            ActualizaCodigoSATTodos = True 'inicializar el APPROVE del Grid
            Fila = 0

            Dim XIdEmpresa As String
            Dim XCuenta As String
            Dim XNumeroSAT As String
            Dim XNivel As String

            ' Rows.Count - 1 skips the trailing blank row.
            Do While Fila < Grid.Rows.Count - 1

                XIdEmpresa = Trim(Grid.Rows(Fila).Cells("ColId_Empresa").Value.ToString)
                XCuenta = Trim(Grid.Rows(Fila).Cells("ColId_CuentaCtb").Value.ToString)
                XNumeroSAT = Trim(Grid.Rows(Fila).Cells("ColCodigoSAT").Value.ToString)
                XNivel = Trim(Grid.Rows(Fila).Cells("ColNivel").Value.ToString)


                ' Fila moves forward before the update call, since this row's values are already
                ' captured in the X variables.
                Fila = Fila + 1

                ActualizaCodigoSATCuentaCTtb(XIdEmpresa, XCuenta, XNumeroSAT, XNivel, Transa)

            Loop

            If ActualizaCodigoSATTodos = True Then
                Transa.Commit()
                Transa = Nothing
                MsgBox("Los Codigos del SAT en las Cuentas Se Modificaron Correctemente", MsgBoxStyle.Information, "Codigos del Sat Actualizados Correctamente")
            Else
                ' Exiting here leaves edit mode on and the grid untouched, so the user can correct
                ' the codes and save again.
                Transa.Rollback()
                Transa = Nothing
                MsgBox("Error Al Actualizar Codigo del SAT, Transaccion Cancelada Por Completo", MsgBoxStyle.Critical, "Actualizacion Cancelada")
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If


        ' This point is also reached when the user answers No, so declining ends edit mode and the
        ' reload drops the unsaved edits.
        CmdActivarEdicion.Enabled = True
        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid.Columns("ColDescripcion").DefaultCellStyle.BackColor = Color.White
        Grid.Columns("ColCodigoSAT").DefaultCellStyle.BackColor = Color.White
        CmdGuardar.Enabled = False
        CmdCancelar.Enabled = False

        Cursor = Cursors.Default
        RellenaGrid()

    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        MsgBox("Edicion Cancelada", MsgBoxStyle.Information, "Edicion Cancelada")
        CmdActivarEdicion.Enabled = True
        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid.Columns("ColDescripcion").DefaultCellStyle.BackColor = Color.White
        Grid.Columns("ColCodigoSAT").DefaultCellStyle.BackColor = Color.White
        CmdGuardar.Enabled = False
        CmdCancelar.Enabled = False

        RellenaGrid()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        ' Column 5 is the "..." column. The dialog opens only while editing is in progress.
        If Grid.CurrentCell.ColumnIndex = 5 And CmdActivarEdicion.Enabled = False Then
            BuscarCuentaSAT()
        End If

    End Sub

    Private Sub BuscarCuentaSAT()

        ' Fila is shared with the other handlers and is set from the current cell before any
        ' check.
        Fila = Grid.CurrentCell.RowIndex
        ' Cleared first so that a dialog closed without a choice returns an empty value, which
        ' then clears the row's code.
        NumCuentaContableSAT = ""

        Dim XCuenta As String
        XCuenta = Grid.Rows(Fila).Cells("ColCodigoSAT").Value
        If Grid.Rows.Count > 1 Then

            ' The trailing blank row cannot receive a code.
            If Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 Then

                If Grid.CurrentCell.ColumnIndex >= 4 And Grid.CurrentCell.ColumnIndex <= 5 Then

                    ' The dialog opens filtered by the current code. Its choice comes back through
                    ' NumCuentaContableSAT.
                    FrmSelCuentaContableSAT.txtFiltro.Text = XCuenta
                    FrmSelCuentaContableSAT.ShowDialog()

                    XCuenta = NumCuentaContableSAT
                    If Trim(XCuenta) = "" Then
                        Grid.Rows(Fila).Cells("ColCodigoSAT").Value = ""
                        Grid.Rows(Fila).Cells("ColDescripcion").Value = ""

                        Grid.Rows(Fila).Cells("ColDescripcion").Style.BackColor = Color.White
                        Grid.Rows(Fila).Cells("ColCodigoSAT").Style.BackColor = Color.White

                    Else
                        Grid.Rows(Fila).Cells("ColCodigoSAT").Value = Trim(XCuenta)
                        Grid.Rows(Fila).Cells("ColDescripcion").Value = TraeNomCuentaCtbSAT(XCuenta)
                        ' A result of zero or less from ExisteCuentaCtbSAT marks the description
                        ' pink.
                        If ExisteCuentaCtbSAT(XCuenta) <= 0 Then
                            Grid.Rows(Fila).Cells("ColDescripcion").Style.BackColor = Color.LightPink
                        Else
                            Grid.Rows(Fila).Cells("ColDescripcion").Style.BackColor = Color.White
                        End If
                    End If

                End If
            End If

        End If

    End Sub

    Private Sub CmdCancelar_MouseHover(sender As Object, e As EventArgs) Handles CmdCancelar.MouseHover
        ' BtnCancelar is True while the pointer is over the Cancel button and when the form
        ' closes, and False once the pointer leaves.
        BtnCancelar = True
    End Sub

    Private Sub CmdCancelar_MouseLeave(sender As Object, e As EventArgs) Handles CmdCancelar.MouseLeave
        BtnCancelar = False
    End Sub

    Private Sub Grid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEndEdit

        Dim XNombreCol As String
        Dim XCuentaSAT As String

        ' Every edited cell passes through here, but only the code column is acted on.
        XNombreCol = Grid.Columns(e.ColumnIndex).Name
        Fila = Grid.CurrentCell.RowIndex
        XCuentaSAT = Grid.Rows(Fila).Cells("ColCodigoSAT").Value
        If XNombreCol.Equals("ColCodigoSAT") Then
            ' Non-numeric text is taken as search text and opens the selection dialog with it as
            ' the filter. For example, typing "banco" opens the dialog, while typing "102" looks
            ' the name up directly.
            If Not IsNumeric(XCuentaSAT) And Trim(XCuentaSAT) <> "" Then
                BuscarCuentaSAT()
            Else
                If Trim(XCuentaSAT) <> "" Then
                    Grid.Rows(Fila).Cells("ColDescripcion").Value = TraeNomCuentaCtbSAT(XCuentaSAT)
                Else
                    Grid.Rows(Fila).Cells("ColCodigoSAT").Value = ""
                    Grid.Rows(Fila).Cells("ColDescripcion").Value = ""

                    Grid.Rows(Fila).Cells("ColDescripcion").Style.BackColor = Color.White
                    Grid.Rows(Fila).Cells("ColCodigoSAT").Style.BackColor = Color.White
                    ' Leaving here skips the existence check, since an empty code has nothing to
                    ' look up.
                    Exit Sub

                End If

                If ExisteCuentaCtbSAT(XCuentaSAT) <= 0 Then
                    Grid.Rows(Fila).Cells("ColDescripcion").Style.BackColor = Color.LightPink
                Else
                    Grid.Rows(Fila).Cells("ColDescripcion").Style.BackColor = Color.White
                End If
            End If

        End If

    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            ' The wait cursor stays on until the export call returns.
            Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If

    End Sub

End Class
