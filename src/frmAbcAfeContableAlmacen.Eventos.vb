' Maintains the accounting accounts assigned to warehouse records in table AfContable_Almacen,
' keyed by company, division, department, family and article. The grid buttons copy the key of the
' chosen row into form fields, load that record into the capture tab and store the pending action
' in NetVariables.AccionAfeContables. CmdAceptar then dispatches on that shared action to insert,
' update or delete. Each account is typed as a prefix box and a suffix box, which btn_ joins into
' the full box that gets saved. A suffix is checked when it loses focus, unless
' NetVariables.BtnCancelar shows the pointer is over Cancel or Exit.
Partial Public Class frmAbcAfeContableAlmacen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates the thirteen account columns, the PorArticulo flag, the timestamp and the user for
    ''' the row matching the five-part key, and returns True on success. The account values come
    ''' from the full boxes that btn_ fills, so edits made only in the prefix or suffix boxes reach
    ''' the table only after btn_ has joined them. Any error jumps to ErrHandler, which shows the
    ''' message and returns False.
    ''' </summary>
    Private Function ModificaAfeContable() As Boolean
        On Error GoTo ErrHandler
        Dim stSql As String = ""

        'Modifica el registro
        stSql = stSql & " Update AfContable_Almacen     "
        stSql = stSql & " Set "
        stSql = stSql & "ctactb_Almacen = @ctactb_Almacen,  "
        stSql = stSql & "ctactb_Ventas = @ctactb_Ventas,  "
        stSql = stSql & "ctactb_Canc = @ctactb_Canc,  "
        stSql = stSql & "ctactb_Devo = @ctactb_Devo,  "
        stSql = stSql & "ctactb_DevoReFact =@ctactb_DevoReFact,  "
        stSql = stSql & "ctactb_TransferOri =@ctactb_TransferOri,  "
        stSql = stSql & "ctactb_TransferDes = @ctactb_TransferDes,  "
        stSql = stSql & "ctactb_GtiaNoReem = @ctactb_GtiaNoReem,  "
        stSql = stSql & "ctactb_GtiaReem = @ctactb_GtiaReem,  "
        stSql = stSql & "ctactb_Costos =@ctactb_Costos,  "
        stSql = stSql & "ctactb_CostoRemision =@ctactb_CostoRemision,  "
        stSql = stSql & "ctactb_AlmRemision =@ctactb_AlmRemision,  "
        stSql = stSql & "ctactb_VOR =@ctactb_VOR,  "
        ' PorArticulo is written as a literal taken from chkPorArtiE, not as a parameter. It is
        ' the only column set outside the parameter list.
        If chkPorArtiE.Checked Then
            stSql = stSql & "PorArticulo =1,"
        Else
            stSql = stSql & "PorArticulo=0,"
        End If

        stSql = stSql & " Fum         = @Fum,"
        stSql = stSql & " id_Usuario  = @id_Usuario"
        ' The key combines the logged-in company from NetVariables with the division, department,
        ' family and article now in the capture boxes, not the values stored from the grid row. A
        ' key that matches no row updates nothing, and the function still returns True.
        stSql = stSql & " Where id_empresa = @id_empresa"
        stSql = stSql & " And Division= @Division"
        stSql = stSql & " And Depto = @Depto"
        stSql = stSql & " And Familia = @Familia"
        stSql = stSql & " And Articulo = @Articulo"

        ' The command runs on the shared connection Conexiones.Glb_cnnServer without opening it,
        ' so that connection must already be open; otherwise ExecuteNonQuery raises an error that
        ' lands in ErrHandler.
        Dim cmdGraba As New SqlClient.SqlCommand(stSql, Conexiones.Glb_cnnServer)
        cmdGraba.Parameters.AddWithValue("@ctactb_Almacen", Trim(Txt_Almacen.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_Ventas", Trim(Txt_Ventas.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_Canc", Trim(Txt_Canc.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_Devo", Trim(txt_Devo.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_DevoReFact", Trim(txt_DevoRefact.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_TransferOri", Trim(txt_TransferOri.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_TransferDes", Trim(txt_TransferDes.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_GtiaNoReem", Trim(txt_GtiaNoReem.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_GtiaReem", Trim(txt_GtiaReem.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_Costos", Trim(txt_Costos.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_CostoRemision", Trim(txt_CostoRemision.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_AlmRemision", Trim(txt_AlmRemision.Text))
        cmdGraba.Parameters.AddWithValue("@ctactb_VOR", Trim(txt_VOR.Text))
        ' Fum is sent as text rather than as a date value, formatted as four-digit year, month and
        ' day, then 24-hour time.
        cmdGraba.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        cmdGraba.Parameters.AddWithValue("@id_Usuario", Trim(NetVariables.Glb_Usuario))
        cmdGraba.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))
        cmdGraba.Parameters.AddWithValue("@Division", Trim(txtDiv.Text))
        cmdGraba.Parameters.AddWithValue("@Depto", Trim(txtDep.Text))
        cmdGraba.Parameters.AddWithValue("@Familia", Trim(txtFam.Text))
        cmdGraba.Parameters.AddWithValue("@Articulo", Trim(txt_Articulo.Text))
        cmdGraba.ExecuteNonQuery()
        cmdGraba = Nothing

        ' Returning here keeps the success path from falling through into ErrHandler.
        Return True

ErrHandler:
        cmdGraba = Nothing
        ModificaAfeContable = False
        Call MsgBox(Err.Description, vbCritical, "Error ( ModificaAfeContable )")
    End Function

    ''' <summary>
    ''' Deletes the rows that match the same five-part key ModificaAfeContable uses. It returns True
    ''' on success, even when nothing matched, and returns False after showing the error message.
    ''' </summary>
    Private Function EliminaAfeContable() As Boolean
        On Error GoTo ErrHandler
        Dim stSql As String = ""

        'Elimina el registro
        stSql = stSql & " Delete AfContable_Almacen "
        stSql = stSql & " Where id_empresa = @id_empresa"
        stSql = stSql & " And Division= @Division"
        stSql = stSql & " And Depto = @Depto"
        stSql = stSql & " And Familia = @Familia"
        stSql = stSql & " And Articulo = @Articulo"

        Dim cmdGraba As New SqlClient.SqlCommand(stSql, Conexiones.Glb_cnnServer)
        cmdGraba.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))
        cmdGraba.Parameters.AddWithValue("@Division", Trim(txtDiv.Text))
        cmdGraba.Parameters.AddWithValue("@Depto", Trim(txtDep.Text))
        cmdGraba.Parameters.AddWithValue("@Familia", Trim(txtFam.Text))
        cmdGraba.Parameters.AddWithValue("@Articulo", Trim(txt_Articulo.Text))
        cmdGraba.ExecuteNonQuery()

        Return True

ErrHandler:
        cmdGraba = Nothing
        EliminaAfeContable = False
        Call MsgBox(Err.Description, vbOKOnly, "Error ( EliminaAfeContable )")
    End Function
    ''' <summary>
    ''' The order of the combo loads matters: families are filtered by the division and department
    ''' values the two earlier loads selected, so CargaFamilias must run after them.
    ''' </summary>
    Private Sub frmAbcAfeContableAlmacen_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call VOficina.btnMostrar(CmdRefrescar)
        Call FormateaGrid()
        Call Conexiones.CargaDivisiones(CboDivisionConsulta, True)
        Call Conexiones.CargaDepartamentos(CboDeptoConsulta, "", True)
        Call Conexiones.CargaFamilias(CboFamiliaConsulta, CboDivisionConsulta.SelectedValue, CboDeptoConsulta.SelectedValue, True)

        ' Only a profile whose trimmed type equals INCLUYENTE, compared case-insensitively through
        ' UCase, passes the modify, consult and delete buttons to VOficina.EvaluarAcciones with
        ' this form's name. Other profiles leave those buttons as designed.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call VOficina.EvaluarAcciones(Me.Name, , CmdModificar, CmdConsultar, CmdEliminar)
        End If
    End Sub

    ''' <summary>
    ''' Copies the key of the current grid row into the form's key fields and sets the shared action
    ''' to Modificar. If TraerDatosAfContable finds the record, it opens the record on the capture
    ''' tab with editable controls.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As System.EventArgs) Handles CmdModificar.Click
        If Grid.Rows.Count < 1 Then
            Call MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        Call Reset()
        NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Modificar

        ' These reads use the row under CurrentCell, so the cell the user last focused decides the
        ' key. iPorArt below takes the raw cell value without ToString.
        Empresa = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpresa").Value.ToString)
        sDiv = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDivision").Value.ToString)
        sDep = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDepto").Value.ToString)
        sFam = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFamilia").Value.ToString)
        sArt = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString)
        iPorArt = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPorArt").Value)

        ' Modify and consult both call TraerCtasCliTipoDoctos after a successful load; the delete
        ' handler does not.
        If TraerDatosAfContable() Then
            Call TraerCtasCliTipoDoctos()
            Call ActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
        Else
            Call MsgBox("El Registro Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", vbCritical, "Informacion no Localizada")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as CmdModificar_Click but with Consulta and read-only controls. Its
    ''' guard turns away a grid with a single row as well as an empty one.
    ''' </summary>
    Private Sub CmdConsultar_Click(sender As Object, e As System.EventArgs) Handles CmdConsultar.Click
        If Grid.Rows.Count <= 1 Then
            Call MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Consulta

        Empresa = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpresa").Value.ToString)
        sDiv = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDivision").Value.ToString)
        sDep = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDepto").Value.ToString)
        sFam = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFamilia").Value.ToString)
        sArt = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString)
        iPorArt = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPorArt").Value)

        If TraerDatosAfContable() Then
            Call TraerCtasCliTipoDoctos()
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
        Else
            Call MsgBox("La Serie Contable Seleccionada No Se Localizo, Refresca Los Datos e Intenta de Nuevo", vbCritical, "Serie no Localizada")
        End If
    End Sub

    ''' <summary>
    ''' Loads the record read-only under the Eliminar action; the delete itself waits for CmdAceptar
    ''' and its confirmation.
    ''' </summary>
    Private Sub CmdEliminar_Click(sender As Object, e As System.EventArgs) Handles CmdEliminar.Click
        If Grid.Rows.Count < 1 Then
            Call MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Eliminar

        Empresa = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpresa").Value.ToString)
        sDiv = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDivision").Value.ToString)
        sDep = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDepto").Value.ToString)
        sFam = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFamilia").Value.ToString)
        sArt = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColArticulo").Value.ToString)
        iPorArt = (Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPorArt").Value)

        If TraerDatosAfContable() Then
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
        Else
            Call MsgBox("La Afectacion Seleccionada No Se Localizo, Refresca Los Datos e Intenta de Nuevo", vbCritical, "Serie no Localizada")
        End If
    End Sub

    ''' <summary>
    ''' Carries out the pending action stored in NetVariables.AccionAfeContables, then returns to
    ''' the consult tab when that action succeeds.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles CmdAceptar.Click

        ' For insert and modify, the real action depends on whether the key in the capture boxes
        ' already exists: a count of 1 or more makes it an update, and 0 makes it an insert. So an
        ' Altas on an existing key asks for confirmation and updates, while a Modificar whose key
        ' boxes now hold an unused key inserts instead.
        If NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Altas Or NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Modificar Then
            If VOficina.ExisteAfeContable_Almacen(Trim(NetVariables.Glb_Id_Empresa), Trim(txtDiv.Text), Trim(txtDep.Text), Trim(txtFam.Text), Trim(txt_Articulo.Text)) >= 1 Then
                NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Modificar 'se modificara
            Else
                NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Altas
            End If
        End If

        Select Case NetVariables.AccionAfeContables
            Case Enumerados.ENTIPOACCION.Altas
                ' When InsertaAfeContable returns False, the form stays on the capture tab with
                ' its data intact and the grid is not refreshed.
                If InsertaAfeContable() Then
                    Call MsgBox("El Registro Se Inserto Correctamente", vbInformation, "Afectacion Contable Almacen")
                    Call Reset()
                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                    Call RellenaGrid()
                End If

            Case Enumerados.ENTIPOACCION.Modificar
                If MsgBox("Modificar La Afectacion Contable  ?", vbYesNo + vbQuestion, "Confirmar") = vbYes Then
                    If ModificaAfeContable() Then
                        Call Reset()
                        SSTab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()
                    End If

                    ' The grid is refreshed whenever the user confirms, even if the update failed
                    ' and the form stayed on the capture tab.
                    Call RellenaGrid()
                End If

            ' Consult writes nothing; accepting only leaves the view.
            Case Enumerados.ENTIPOACCION.Consulta
                Call Reset()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()

            Case Enumerados.ENTIPOACCION.Eliminar
                If MsgBox("Deseas Eliminar la Afectacion Contable ?", vbYesNo + vbQuestion, "Confirmar") = vbYes Then
                    If EliminaAfeContable() Then
                        Call Reset()
                        SSTab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()
                    End If

                    ' As with Modificar, the refresh follows every confirmed delete, whether or
                    ' not it succeeded.
                    Call RellenaGrid()
                End If
        End Select

        ' The caption is reset to the product name on every path, including when a confirmation
        ' was declined.
        Me.Text = My.Application.Info.ProductName
    End Sub

    ''' <summary>
    ''' BtnCancelar is raised while the pointer is over Cancel or Exit. A suffix box loses focus
    ''' before the button's Click runs, and MuestraValidaCuenta checks this flag to skip validation,
    ''' so cancelling or closing does not first pop up an account warning.
    ''' </summary>
    Private Sub CmdCancela_MouseEnter(sender As Object, e As System.EventArgs) Handles CmdCancela.MouseEnter
        NetVariables.BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseHover(sender As Object, e As System.EventArgs) Handles CmdCancela.MouseHover
        NetVariables.BtnCancelar = True
    End Sub

    ''' <summary>
    ''' Leaving clears the flag, so validation resumes once the pointer moves off the button.
    ''' </summary>
    Private Sub CmdCancela_MouseLeave(sender As Object, e As System.EventArgs) Handles CmdCancela.MouseLeave
        NetVariables.BtnCancelar = False
    End Sub

    Private Sub CmdSalir_MouseEnter(sender As Object, e As System.EventArgs) Handles CmdSalir.MouseEnter
        NetVariables.BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseHover(sender As Object, e As System.EventArgs) Handles CmdSalir.MouseHover
        NetVariables.BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseLeave(sender As Object, e As System.EventArgs) Handles CmdSalir.MouseLeave
        NetVariables.BtnCancelar = False
    End Sub

    ''' <summary>
    ''' Edit-type actions show a cancellation notice before resetting, and Consulta resets without
    ''' one. Any other action value changes nothing except the tab selected at the end.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As System.Object, e As System.EventArgs) Handles CmdCancela.Click
        Select Case NetVariables.AccionAfeContables
            Case Enumerados.ENTIPOACCION.Altas, Enumerados.ENTIPOACCION.Modificar, Enumerados.ENTIPOACCION.Eliminar, Enumerados.ENTIPOACCION.Cancelar, Enumerados.ENTIPOACCION.Actualizar, Enumerados.ENTIPOACCION.DesActualiza
                Call MsgBox("Accion Cancelada", vbExclamation, "Cancelar")
                Call Reset()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()
            Case Enumerados.ENTIPOACCION.Consulta
                Call Reset()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()
        End Select
        SSTab.SelectedTab = TabConsulta
    End Sub

    ''' <summary>
    ''' Sizes the tab control to the form height minus the options frame and a 40-pixel margin, then
    ''' sizes the grid to the tab minus the query frame and the same margin. For example, a form
    ''' height of 600, an options frame of 80 and a query frame of 100 give the tab 480 and the grid
    ''' 340. Any error raised while assigning the heights is ignored.
    ''' </summary>
    Private Sub frmAbcAfeContableAlmacen_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameOpciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
    End Sub

    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles CmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
#Region "DETALLES CUENTAS"
    ''' <summary>
    ''' Returns the message to show for an account, or an empty or Nothing result when there is
    ''' nothing to report. Nothing comes back for a blank account, for one containing @, and for any
    ''' action other than Altas or Modificar, because the function exits before assigning its
    ''' result. Otherwise VOficina.DatosCuentaCtb looks the account up for the current company and
    ''' the checks run in order: a missing account gives No Existe, then a non-afectable account and
    ''' a logically deleted one each give their own text, and a valid account gives an empty string.
    ''' </summary>
    Public Function ValidaCuenta(ByVal sCuenta) As String
        ' Haciendo validacion de existencia de cuenta(provisional)
        If Trim(sCuenta) = "" Then
            Exit Function
        End If

        If NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Altas Or NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Modificar Then
            If InStr(Trim(sCuenta), "@", CompareMethod.Text) >= 1 Or Trim(sCuenta) = "" Then
                Exit Function
            End If

            If Trim(sCuenta) <> "" Then
                If VOficina.DatosCuentaCtb(Trim(NetVariables.Glb_Id_Empresa), Trim(sCuenta)) Then
                    ' Afe and Baja are read from NetVariables after the lookup, and every branch
                    ' below overwrites this name, so a found account never returns its name.
                    ValidaCuenta = NetVariables.NomCuenta
                Else
                    ValidaCuenta = "No Existe"
                    Exit Function
                End If

                If Trim(NetVariables.Afe) <> "SI" Then
                    ValidaCuenta = "La cuenta digitada, no es un nivel afectable"
                    Exit Function
                Else
                    If Trim(NetVariables.Baja) <> "NO" Then
                        ValidaCuenta = "La cuenta digitada se encuentra dada de baja (logica)"
                    Else
                        ValidaCuenta = ""
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Validates the account formed by the prefix followed by the suffix and shows any non-empty
    ''' result as a warning; for example, prefix 1105 and suffix 20 are checked as 110520. It does
    ''' nothing while BtnCancelar is set or when the suffix is blank, so a prefix on its own is
    ''' never checked.
    ''' </summary>
    Private Sub MuestraValidaCuenta(ByVal txtIni As System.Windows.Forms.Control, ByVal txtFin As System.Windows.Forms.Control)
        If NetVariables.BtnCancelar Or Trim(txtFin.Text) = "" Then
            Exit Sub
        End If
        Dim sMsg As String = ValidaCuenta(txtIni.Text & txtFin.Text)
        If Not String.IsNullOrEmpty(sMsg) Then
            Call MsgBox(sMsg, vbExclamation, "Cuenta Contable")
        End If
    End Sub

    ''' <summary>
    ''' Validates the prefix followed by the suffix, when focus leaves the suffix box.
    ''' </summary>
    Private Sub Txt_Almacen_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Almacen_Fin.LostFocus
        Call MuestraValidaCuenta(Txt_Almacen_Ini, Txt_Almacen_Fin)
    End Sub

    Private Sub Txt_Ventas_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Ventas_Fin.LostFocus
        Call MuestraValidaCuenta(Txt_Ventas_Ini, Txt_Ventas_Fin)
    End Sub

    Private Sub Txt_Canc_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_Canc_Fin.LostFocus
        Call MuestraValidaCuenta(Txt_Canc_Ini, Txt_Canc_Fin)
    End Sub

    Private Sub txt_Devo_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_Devo_Fin.LostFocus
        Call MuestraValidaCuenta(txt_Devo_Ini, txt_Devo_Fin)
    End Sub

    Private Sub txt_DevoRefact_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_DevoRefact_Fin.LostFocus
        Call MuestraValidaCuenta(txt_DevoRefact_Ini, txt_DevoRefact_Fin)
    End Sub

    Private Sub txt_TransferOri_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_TransferOri_Fin.LostFocus
        Call MuestraValidaCuenta(txt_TransferOri_Ini, txt_TransferOri_Fin)
    End Sub

    Private Sub txt_TransferDes_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_TransferDes_Fin.LostFocus
        Call MuestraValidaCuenta(txt_TransferDes_Ini, txt_TransferDes_Fin)
    End Sub

    Private Sub txt_GtiaNoReem_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_GtiaNoReem_Fin.LostFocus
        Call MuestraValidaCuenta(txt_GtiaNoReem_Ini, txt_GtiaNoReem_Fin)
    End Sub

    Private Sub txt_GtiaReem_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_GtiaReem_Fin.LostFocus
        Call MuestraValidaCuenta(txt_GtiaReem_Ini, txt_GtiaReem_Fin)
    End Sub

    ''' <summary>
    ''' Costos is the last pair checked on losing focus. The remission, cost-of-remission and VOR
    ''' suffixes have no LostFocus handler here, so they are not checked when focus leaves them.
    ''' </summary>
    Private Sub txt_Costos_Fin_LostFocus(sender As Object, e As System.EventArgs) Handles txt_Costos_Fin.LostFocus
        Call MuestraValidaCuenta(txt_Costos_Ini, txt_Costos_Fin)
    End Sub

#End Region
    Private Sub Grid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    ''' <summary>
    ''' Unticking per-article assignment during an insert or modify is refused when
    ''' ValidaAfContableNivelInferior reports lower-level records. Re-ticking the box raises this
    ''' event again, but with the box checked the inner test is skipped, so it does not loop.
    ''' </summary>
    Private Sub chkPorArtiE_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPorArtiE.CheckedChanged
        If NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Altas Or NetVariables.AccionAfeContables = Enumerados.ENTIPOACCION.Modificar Then
            If Not chkPorArtiE.Checked Then
                If ValidaAfContableNivelInferior() Then
                    MsgBox("No es posible quitar la afectacion por Articulo ya que ahi configurados registros de nuvel inferior")
                    chkPorArtiE.Checked = True
                    Exit Sub    ''se rompe la ejecucion del sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the general prefix into the warehouse, remission, cost, cost-of-remission and both
    ''' transfer prefix boxes. Setting Txt_Almacen_Ini also fires its own handler, which writes the
    ''' cost and transfer prefixes first. The sales, cancellation, return, guarantee and VOR
    ''' prefixes keep their current text.
    ''' </summary>
    Private Sub txtCtaini_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCtaini.TextChanged
        Dim Valor As String
        Valor = txtCtaini.Text

        Txt_Almacen_Ini.Text = Valor
        txt_AlmRemision_Ini.Text = Valor
        txt_Costos_Ini.Text = Valor
        txt_CostoRemision_Ini.Text = Valor
        txt_TransferOri_Ini.Text = Valor
        txt_TransferDes_Ini.Text = Valor

        txt_AlmRemision_Ini.Text = Valor
    End Sub
    Private Sub txtCtaFin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCtaFin.TextChanged
        Dim Valor As String
        Valor = txtCtaFin.Text

        ' This fires Txt_Almacen_Fin_TextChanged, which copies the value into the cost, delivery-note
        ' cost and transfer suffixes before the assignments below repeat them. Unlike txtCtaini,
        ' this fills every suffix box, including VOR.
        Txt_Almacen_Fin.Text = Valor
        txt_AlmRemision_Fin.Text = Valor
        txt_Costos_Fin.Text = Valor
        txt_CostoRemision_Fin.Text = Valor
        txt_GtiaNoReem_Fin.Text = Valor
        txt_GtiaReem_Fin.Text = Valor
        Txt_Ventas_Fin.Text = Valor
        Txt_Canc_Fin.Text = Valor
        txt_Devo_Fin.Text = Valor
        txt_DevoRefact_Fin.Text = Valor
        txt_TransferOri_Fin.Text = Valor
        txt_TransferDes_Fin.Text = Valor
        txt_VOR_Fin.Text = Valor

    End Sub
    ''' <summary>
    ''' Passes the warehouse prefix on to the cost, cost-of-remission and transfer origin and
    ''' destination prefixes, so typing a warehouse prefix overwrites those four even if they were
    ''' edited before.
    ''' </summary>
    Private Sub Txt_Almacen_Ini_TextChanged(sender As Object, e As System.EventArgs) Handles Txt_Almacen_Ini.TextChanged
        Dim Valor As String
        Valor = Txt_Almacen_Ini.Text

        txt_Costos_Ini.Text = Valor
        txt_CostoRemision_Ini.Text = Valor
        txt_TransferOri_Ini.Text = Valor
        txt_TransferDes_Ini.Text = Valor

    End Sub

    ''' <summary>
    ''' Mirrors the prefix handler for suffixes: the cost, cost-of-remission and both transfer
    ''' suffixes follow every change to the warehouse suffix, overwriting earlier edits there. Text
    ''' set this way does not raise LostFocus, so those suffixes are not validated as they change.
    ''' </summary>
    Private Sub Txt_Almacen_Fin_TextChanged(sender As Object, e As System.EventArgs) Handles Txt_Almacen_Fin.TextChanged
        Dim Valor As String
        Valor = Txt_Almacen_Fin.Text

        txt_Costos_Fin.Text = Valor
        txt_CostoRemision_Fin.Text = Valor
        txt_TransferOri_Fin.Text = Valor
        txt_TransferDes_Fin.Text = Valor

    End Sub


    ''' <summary>
    ''' Joins each prefix and suffix into the full account box that ModificaAfeContable reads, for
    ''' all thirteen accounts; for example, prefix 5101 and suffix 003 give 5101003. Nothing here
    ''' validates the joined value, and until this runs the full boxes keep their previous text.
    ''' </summary>
    Private Sub btn__Click(sender As System.Object, e As System.EventArgs) Handles btn_.Click
        Txt_Almacen.Text = Txt_Almacen_Ini.Text & Txt_Almacen_Fin.Text
        txt_Costos.Text = txt_Costos_Ini.Text & txt_Costos_Fin.Text
        txt_CostoRemision.Text = txt_CostoRemision_Ini.Text & txt_CostoRemision_Fin.Text
        txt_AlmRemision.Text = txt_AlmRemision_Ini.Text & txt_AlmRemision_Fin.Text
        txt_GtiaNoReem.Text = txt_GtiaNoReem_Ini.Text & txt_GtiaNoReem_Fin.Text
        txt_GtiaReem.Text = txt_GtiaReem_Ini.Text & txt_GtiaReem_Fin.Text
        Txt_Ventas.Text = Txt_Ventas_Ini.Text & Txt_Ventas_Fin.Text
        Txt_Canc.Text = Txt_Canc_Ini.Text & Txt_Canc_Fin.Text
        txt_Devo.Text = txt_Devo_Ini.Text & txt_Devo_Fin.Text
        txt_DevoRefact.Text = txt_DevoRefact_Ini.Text & txt_DevoRefact_Fin.Text
        txt_TransferOri.Text = txt_TransferOri_Ini.Text & txt_TransferOri_Fin.Text
        txt_TransferDes.Text = txt_TransferDes_Ini.Text & txt_TransferDes_Fin.Text
        txt_VOR.Text = txt_VOR_Ini.Text & txt_VOR_Fin.Text

    End Sub

    Private Sub TabCaptura_Click(sender As System.Object, e As System.EventArgs) Handles TabCaptura.Click

    End Sub
End Class
