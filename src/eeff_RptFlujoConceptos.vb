' Maintains a company's cash-flow concepts and, for each concept, which accounts feed it from four
' source forms. A grid lists the concepts with a count of assigned detail rows per form. The
' toolbar buttons set the shared mode field iAccionConceptoFlujo and move to the capture tab, and
' CmdAceptar_Click applies that mode through Conexiones procedures before returning to the
' refreshed grid. Clicking a count column opens an assignment view, where accounts move between
' two list boxes and are saved for the form held in iOpcForma. Tab changes happen only from code,
' through the iSelectTab handshake.
Imports System.Data.SqlClient

Public Class eeff_RptFlujoConceptos
    ''' <summary>
    ''' Id of the concept in the grid's current row, kept as text. The grid buttons and cell clicks
    ''' set it, and the delete branch of CmdAceptar_Click reads it instead of TxtIdconcepto.
    ''' </summary>
    Dim sel_Id_Concepto As String
    Dim id_detalle As Integer
    Dim tipo As String
    Dim titulo As String = "Concepto de Flujo Efectivo"
    ''' <summary>
    ''' Form mode shared by all handlers: 0 idle, 1 new, 2 modify, 3 delete, 4 consult, 5 account
    ''' assignment. ActivaOpciones, DesActivaOpciones, ResetTABS and CmdAceptar_Click all branch on
    ''' it, so it must be set before they run.
    ''' </summary>
    Dim iAccionConceptoFlujo As Integer
    ''' <summary>
    ''' One-shot permission for SSTab_Selecting. ResetTABS sets it to 1 just before changing tab and
    ''' the handler clears it, so clicks on tab headers are refused.
    ''' </summary>
    Dim iSelectTab As Integer
    Dim procesoLoading As New Threading.ThreadStart(AddressOf Conexiones.MostrarBoxLoading)
    Dim hiloLoading As Threading.Thread
    Dim Cuenta As String
    ''' <summary>
    ''' DefinirDataTable builds both tables empty, and ListarCuentasAsignadasaConcepto later
    ''' replaces them with the tables returned by the listing procedure.
    ''' </summary>
    Dim dtCtasSinAsignar As DataTable = Nothing
    Dim dtCtasAsignadas As DataTable = Nothing
    ''' <summary>
    ''' One-column table of account ids, rebuilt on each save and passed to the update procedure.
    ''' </summary>
    Dim dtTemp As DataTable = Nothing
    Dim sel_Id_Cuenta As Integer
    ''' <summary>
    ''' Loop counter shared by Cmd_AgregarUna_Click, AgregarQuitarLista and
    ''' GuardarRelacionCuentasporForma, and each of them overwrites it.
    ''' </summary>
    Dim I As Integer
    ''' <summary>
    ''' Source form whose accounts are shown. Values 1 to 4 match the four count columns and radio
    ''' buttons, and 0 means a non-count column was clicked. Both the listing and the update
    ''' procedures receive it.
    ''' </summary>
    Dim iOpcForma As Integer


    ''' <summary>
    ''' Centres the order column and the four count columns, using names that must exist in the
    ''' grid.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColOrden").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColNCtasCobCli").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColNCtasPagos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColNCtasOtrosMovtos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColNCtasTransferCtas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' Called once on load so that the tables exist before any save. The single Id_Cuenta column of
    ''' dtTemp is the shape that GuardarRelacionCuentasporForma fills.
    ''' </summary>
    Public Sub DefinirDataTable()
        dtCtasSinAsignar = New DataTable("dtCtasSinAsignar")
        dtCtasSinAsignar.Columns.Add("Id_Cuenta", GetType(Integer))
        dtCtasSinAsignar.Columns.Add("Cuenta", GetType(String))
        dtCtasSinAsignar.Columns.Add("Nombre", GetType(String))

        dtCtasAsignadas = New DataTable("dtCtasAsignadas")
        dtCtasAsignadas.Columns.Add("Id_Cuenta", GetType(Integer))
        dtCtasAsignadas.Columns.Add("Cuenta", GetType(String))
        dtCtasAsignadas.Columns.Add("Nombre", GetType(String))

        dtTemp = New DataTable("dtTemp")
        dtTemp.Columns.Add("Id_Cuenta", GetType(Integer))
    End Sub

    Private Sub ActivaControles()

        TxtConcepto.Enabled = True
        txtOrden.Enabled = True
        rbtnIngresos.Enabled = True
        rbtnEgresos.Enabled = True

    End Sub
    Private Sub DesActivaControles()

        TxtConcepto.Enabled = False
        txtOrden.Enabled = False
        rbtnIngresos.Enabled = False
        rbtnEgresos.Enabled = False
    End Sub

    ''' <summary>
    ''' Re-enables the toolbar and the filter box that DesActivaAcciones locks while a record is
    ''' open.
    ''' </summary>
    Private Sub ActivaAcciones()

        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdRefrescar.Enabled = True
        cmdEliminar.Enabled = True
        TxtFiltro.Enabled = True
    End Sub

    ''' <summary>
    ''' The four transfer buttons are enabled only in mode 5, so the mode must already be set when
    ''' this runs. Accept and Cancel are enabled in every mode.
    ''' </summary>
    Private Sub ActivaOpciones()
        If iAccionConceptoFlujo = 5 Then
            Cmd_AgregarUna.Enabled = True
            Cmd_AgregarTodas.Enabled = True
            Cmd_QuitarUna.Enabled = True
            Cmd_QuitarTodas.Enabled = True
        End If

        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True

    End Sub
    Private Sub DesActivaAcciones()

        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False
        cmdRefrescar.Enabled = False
        TxtFiltro.Enabled = False

    End Sub
    ''' <summary>
    ''' Disables the transfer buttons only while the mode is still 5, so callers run it before
    ''' resetting iAccionConceptoFlujo to 0.
    ''' </summary>
    Private Sub DesActivaOpciones()
        If iAccionConceptoFlujo = 5 Then
            Cmd_AgregarUna.Enabled = False
            Cmd_AgregarTodas.Enabled = False
            Cmd_QuitarUna.Enabled = False
            Cmd_QuitarTodas.Enabled = False
        End If

        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False

    End Sub

    ''' <summary>
    ''' Clears only the three text boxes. The classification radio buttons and the account lists
    ''' keep their state.
    ''' </summary>
    Private Sub Reset()

        TxtIdconcepto.Clear()
        txtOrden.Clear()
        TxtConcepto.Clear()


    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' The mode is set first because ActivaOpciones and ResetTABS read it, and ResetTABS then
        ' opens the capture tab.
        iAccionConceptoFlujo = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        Me.Text = My.Application.Info.ProductName + " ( Nuevo Registro )"
    End Sub

    Private Sub eeff_RptFlujoConceptos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormateaGrid()
        ' For an "INCLUYENTE" profile, VOficina.EvaluarAcciones receives the form name and the
        ' four action buttons.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If
        DefinirDataTable()

    End Sub

    Private Sub eeff_RptFlujoConceptos_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Fits the tab control and the grid to the form, leaving 10 pixels under each. On Error
        ' Resume Next skips any size assignment that fails instead of raising an error.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 10
        Grid.Height = SSTab.Height - FrameConsultas.Height - 10
    End Sub


    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        iAccionConceptoFlujo = 2
        ' Takes the id from the Colid_concepto cell of the current row.
        sel_Id_Concepto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Colid_concepto").Value.ToString
        ' TraerDatos fills the capture controls and returns False when no row matches the id. In
        ' that case the form stays in browse state and only a message is shown.
        If TraerDatos(sel_Id_Concepto) = True Then
            ActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( Modificar Registro )"
        Else
            MsgBox("El Concepto : " + Trim(sel_Id_Concepto) + " no ha sido localizado, refresca datos, intenta de nuevo", MsgBoxStyle.Critical, "Atencion")
        End If

    End Sub

    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' Consult mode locks the controls, so the record is read-only. In mode 4, Accept only
        ' returns to the grid.
        TxtIdconcepto.Enabled = False
        TxtConcepto.Enabled = False

        iAccionConceptoFlujo = 4
        sel_Id_Concepto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Colid_concepto").Value.ToString
        If TraerDatos(sel_Id_Concepto) = True Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( Consultando Reporte )"
        Else
            MsgBox("El " + titulo + " : " + Trim(sel_Id_Concepto) + " no se localizo, refresca datos, intenta de nuevo", MsgBoxStyle.Critical, "Atencion")
        End If
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        sel_Id_Concepto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Colid_concepto").Value.ToString
        ' Deletion skips the capture tab. After confirmation the mode is set to 3 and
        ' CmdAceptar_Click is called directly, which deletes using sel_Id_Concepto.
        If MsgBox("Deseas eliminar el " + titulo, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar " + titulo) = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.Default
            iAccionConceptoFlujo = 3
            CmdAceptar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid query. Each concept comes with four correlated counts of its rows in
    ''' eeff.Flujo_Rpt_ConceptosDet, one per forma value, and Coalesce turns a missing count into 0.
    ''' The column aliases are the names RellenaGrid reads.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Cadena As String = " "
        Cadena = Cadena & " Select  "
        Cadena = Cadena & " C.Id_Concepto,C.Concepto,C.Clasificacion,C.Orden , "
        Cadena = Cadena & " Coalesce((Select COUNT(*) "
        Cadena = Cadena & " From eeff.Flujo_Rpt_ConceptosDet D "
        Cadena = Cadena & " Where D.id_empresa=C.id_empresa And D.forma='RegistroCobranza'"
        Cadena = Cadena & " And D.id_concepto=C.id_concepto),0) RegistroCobranza,"

        Cadena = Cadena & " Coalesce((Select COUNT(*) "
        Cadena = Cadena & " From eeff.Flujo_Rpt_ConceptosDet D "
        Cadena = Cadena & " Where D.id_empresa=C.id_empresa And D.forma='SolPago'"
        Cadena = Cadena & " And D.id_concepto=C.id_concepto),0) SolPago,"

        Cadena = Cadena & " Coalesce((Select COUNT(*) "
        Cadena = Cadena & " From eeff.Flujo_Rpt_ConceptosDet D "
        Cadena = Cadena & " Where D.id_empresa=C.id_empresa And D.forma='SolOtrosMovtos'"
        Cadena = Cadena & " And D.id_concepto=C.id_concepto),0) SolOtrosMovtos,"

        Cadena = Cadena & " Coalesce((Select COUNT(*) "
        Cadena = Cadena & " From eeff.Flujo_Rpt_ConceptosDet D "
        Cadena = Cadena & " Where D.id_empresa=C.id_empresa And D.forma='TrasCtaBancos'"
        Cadena = Cadena & " And D.id_concepto=C.id_concepto),0) TrasCtaBancos,"
        Cadena = Cadena & " C.Id_Usuario ,C.fum"
        Cadena = Cadena & " From eeff.Flujo_Rpt_Conceptos  C "
        Cadena = Cadena & " where C.Id_Empresa = @Id_Empresa "
        ' The filter clause is added only when the box is not empty, and it matches anywhere in
        ' Concepto, so "caja" becomes Like '%caja%'. The text goes in through @Filtro, not into
        ' the SQL string.
        If TxtFiltro.Text <> "" Then
            Cadena = Cadena & " And C.Concepto Like '%' + @Filtro + '%' "
        End If
        Cadena = Cadena & " Order by C.Orden ,C.Id_Concepto "
        Return Cadena
    End Function
    Private Sub RellenaGrid()
        Dim Cadena As String = EstableceSql()
        Dim SQL As SqlClient.SqlCommand = New SqlCommand(Cadena, Glb_cnnServer())
        ' @Filtro is always added. When EstableceSql left the filter out, the query simply never
        ' references it.
        SQL.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        SQL.Parameters.AddWithValue("@Filtro", TxtFiltro.Text.Trim)
        Dim DR As SqlClient.SqlDataReader = SQL.ExecuteReader()
        Dim Reg As Integer

        Me.Cursor = Cursors.WaitCursor
        ' The grid is rebuilt from scratch on every call, and the row count goes into the title
        ' bar.
        Grid.Rows.Clear()
        Reg = 0
        If DR.HasRows = True Then
            Do While DR.Read
                ' Values are added by position, so this order must match the grid's column order,
                ' including Fum before Id_Usuario.
                Grid.Rows.Add(Trim(DR("Id_Concepto")),
                              Trim(DR("Concepto")),
                              Trim(DR("Clasificacion")),
                              Trim(DR("Orden")),
                              Trim(DR("RegistroCobranza")),
                              Trim(DR("SolPago")),
                              Trim(DR("SolOtrosMovtos")),
                              Trim(DR("TrasCtaBancos")),
                              Trim(DR("Fum")),
                              Trim(DR("Id_Usuario")))
                ' The classification cell is coloured green for INGRESOS, red for EGRESOS and grey
                ' for anything else. The value is trimmed and upper-cased first, so stored case or
                ' padding does not change the colour.
                If Trim(UCase(DR("Clasificacion"))) = "INGRESOS" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClasificacion").Style.ForeColor = Color.DarkGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClasificacion").Style.BackColor = Color.LightGreen
                ElseIf Trim(UCase(DR("Clasificacion"))) = "EGRESOS" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClasificacion").Style.ForeColor = Color.DarkRed
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClasificacion").Style.BackColor = Color.LightCoral
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClasificacion").Style.ForeColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClasificacion").Style.BackColor = Color.LightGray
                End If

                Reg = Reg + 1
            Loop
        End If
        Me.Text = My.Application.Info.ProductName + " ( " & Reg & " Registros Encontrados)"
        Me.Cursor = Cursors.Default
        DR.Close()
        SQL = Nothing
        DR = Nothing

    End Sub

    ''' <summary>
    ''' Reads one concept by company and id into the capture controls and returns True when a row
    ''' was found. Seleccionar then highlights the current source form and reloads the account
    ''' lists, so the lists follow the loaded concept.
    ''' </summary>
    Public Function TraerDatos(ByVal sel_Id_Concepto As String) As Boolean
        On Error GoTo L0
        Dim Cadena As String
        Dim DR As SqlDataReader
        Dim SQL As SqlCommand

        Cadena = " Select "
        Cadena = Cadena & " Id_Concepto ,"
        Cadena = Cadena & " Concepto,"
        Cadena = Cadena & " Clasificacion,"
        Cadena = Cadena & " Orden "
        Cadena = Cadena & " From eeff.Flujo_Rpt_Conceptos C "
        Cadena = Cadena & " Where Id_Empresa = @Id_Empresa"
        Cadena = Cadena & " And Id_Concepto = @Id_Concepto"
        SQL = New SqlClient.SqlCommand(Cadena, Glb_cnnServer())
        SQL.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        SQL.Parameters.AddWithValue("@Id_Concepto", sel_Id_Concepto)
        DR = SQL.ExecuteReader()

        TraerDatos = False
        If DR.HasRows Then
            Do While DR.Read
                TxtIdconcepto.Text = Trim(DR("Id_Concepto"))
                TxtConcepto.Text = Trim(DR("Concepto"))
                txtOrden.Text = DR("Orden")
                ' The value is compared as stored, without trimming or upper-casing, so anything
                ' other than exactly "INGRESOS" selects the Egresos button.
                If DR("Clasificacion") = "INGRESOS" Then
                    rbtnIngresos.Checked = True
                Else
                    rbtnEgresos.Checked = True
                End If
            Loop
            TraerDatos = True
        End If

        DR.Close()
        SQL = Nothing
        DR = Nothing

        ' Runs whether or not a row was found. ListarCuentasAsignadasaConcepto returns early only
        ' when the id box is blank.
        Seleccionar()

        Exit Function
' Any error in the query or the reads lands here. The handler closes the reader if it was opened,
' returns False and shows the error text.
L0:
        SQL = Nothing
        If Not DR Is Nothing Then DR.Close()
        DR = Nothing
        TraerDatos = False
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosReporte )")

    End Function

    Public Sub ListarCuentasAsignadasaConcepto()
        ' With no concept id there is nothing to list.
        If Len(Trim(TxtIdconcepto.Text)) = 0 Then
            Exit Sub
        End If
        Dim Ds As DataSet

        Me.Cursor = Cursors.Default
        ' Both list boxes are emptied before refilling, so repeated calls do not duplicate items.
        ' The returned DataSet must hold unassigned accounts as table 0 and assigned accounts as
        ' table 1.
        Lst_CtasAsignadas.Items.Clear()
        Lst_CtasExistentes.Items.Clear()
        Ds = Conexiones.EEFF_SPR_Flujo_ListarConceptosDet(Trim(TxtIdconcepto.Text), iOpcForma)
        dtCtasSinAsignar = Ds.Tables(0)
        dtCtasAsignadas = Ds.Tables(1)
        LlenarListas()
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub LlenarListas()
        '------Primero se llena la  lista de cuentas Disponibles
        Dim Dr As DataRow
        If dtCtasSinAsignar.Rows.Count > 0 Then
            For Each Dr In dtCtasSinAsignar.Rows
                ' Pads the id to four digits and adds a trailing space, for example 37 becomes
                ' "0037 ". GuardarRelacionCuentasporForma parses the digits before the first blank back
                ' into Id_Cuenta, so this format is a contract between the two methods.
                Cuenta = String.Format("{0:0000 }", Valor(Dr.Item("Id_Cuenta")))
                Cuenta = Cuenta & " [" & Trim(Dr.Item("Cuenta")) & "]"
                Cuenta = Cuenta & " [" & Trim(Dr.Item("Nombre")) & "]"
                Lst_CtasExistentes.Items.Add(Cuenta)
            Next
            ' The first item is selected whenever a list has items, so a single-item move works
            ' without a prior click.
            Lst_CtasExistentes.SelectedIndex = 0
        End If
        Lst_CtasExistentes.Enabled = True

        '------luego se llena la  lista de cuentas asignadas
        Dim R As DataRow
        If dtCtasAsignadas.Rows.Count > 0 Then
            For Each R In dtCtasAsignadas.Rows
                Cuenta = String.Format("{0:0000 }", Valor(R.Item("Id_Cuenta")))
                Cuenta = Cuenta & " [" & Trim(R.Item("Cuenta")) & "]"
                Cuenta = Cuenta & " [" & Trim(R.Item("Nombre")) & "]"
                Lst_CtasAsignadas.Items.Add(Cuenta)
            Next
            Lst_CtasAsignadas.SelectedIndex = 0
        End If
        Lst_CtasAsignadas.Enabled = True
    End Sub
    ''' <summary>
    ''' Applies the pending mode. Modes 1 to 3 send a six-slot array to EEFF_SPR_Flujo_ABCConceptos
    ''' with the operation code in sParams(4), and they treat Val(Resultado(0)) = 0 as success. On
    ''' failure a message appears and the method exits, leaving the mode as it was so the user can
    ''' correct and retry.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        Dim Clasificacion As String = ""
        Dim DefaultIDType As Integer = 0
        Dim sParams(5) As String
        Dim Resultado(4) As String

        If (iAccionConceptoFlujo = 1 Or iAccionConceptoFlujo = 2) Then
            ' A blank concept name stops modes 1 and 2 before any database call.
            If TxtConcepto.Text = "" Then
                MsgBox("Por favor agregue el nombre del Reporte", vbInformation, "Agregar " + titulo)
                Exit Sub
            End If
            ' The radio button's caption is sent as the classification. TraerDatos selects
            ' Ingresos only when the stored value equals "INGRESOS", so the caption and that
            ' literal have to agree.
            If rbtnIngresos.Checked Then
                Clasificacion = rbtnIngresos.Text
            Else
                Clasificacion = rbtnEgresos.Text
            End If
            ' For a new record, sParams(3) carries 1 when the order is blank and 0 otherwise; the
            ' typed order goes in sParams(5).
            If Len(Trim(txtOrden.Text)) <= 0 Then
                DefaultIDType = 1
            End If
        End If

        Select Case iAccionConceptoFlujo
            Case 1
                sParams(0) = ""
                sParams(1) = TxtConcepto.Text
                sParams(2) = Clasificacion
                sParams(3) = DefaultIDType
                sParams(4) = 1
                sParams(5) = txtOrden.Text
                Resultado = Conexiones.EEFF_SPR_Flujo_ABCConceptos(sParams)
                If Val(Resultado(0)) = 0 Then
                    MsgBox("El " + titulo + " se ah dado de alta correctamente", vbInformation, "Agregar " + titulo)
                    Me.Cursor = Cursors.Default
                    iAccionConceptoFlujo = 0
                    Reset()
                    ActivaAcciones()
                    DesActivaOpciones()
                Else
                    MsgBox("El " + titulo + " no ah podido agregarse, verifique informacion e intente nuevamente ", vbInformation, "Agregar " + titulo)
                    Exit Sub
                End If
            Case 2
                sParams(0) = TxtIdconcepto.Text
                sParams(1) = TxtConcepto.Text
                sParams(2) = Clasificacion
                sParams(3) = txtOrden.Text
                sParams(4) = 2
                Resultado = Conexiones.EEFF_SPR_Flujo_ABCConceptos(sParams)
                If Val(Resultado(0)) = 0 Then
                    MsgBox("El " + titulo + " se ha modificado correctamente", vbInformation, "Modificar " + titulo)
                    Me.Cursor = Cursors.Default
                    iAccionConceptoFlujo = 0
                    Reset()
                    ActivaAcciones()
                    DesActivaOpciones()
                Else
                    MsgBox("El " + titulo + " no ha podido modificarse, verifique informacion e intente nuevamente ", vbInformation, "Modificar " + titulo)
                    Exit Sub
                End If


            Case 3
                ' Delete sends only the id taken from the grid selection, with the name and
                ' classification left blank.
                sParams(0) = sel_Id_Concepto
                sParams(1) = ""
                sParams(2) = ""
                sParams(3) = 0
                sParams(4) = 3

                Resultado = Conexiones.EEFF_SPR_Flujo_ABCConceptos(sParams)
                If Val(Resultado(0)) = 0 Then
                    MsgBox("El " + titulo + " se ha Eliminado correctamente", vbInformation, "Eliminar " + titulo)
                    Me.Cursor = Cursors.Default
                    iAccionConceptoFlujo = 0
                    Reset()
                    ActivaAcciones()
                    DesActivaOpciones()
                Else
                    MsgBox("El " + titulo + " no ha podido Eliminarse, verifique informacion e intente nuevamente ", vbInformation, "Eliminar " + titulo)
                    Exit Sub
                End If

            ' Consult has nothing to save and falls through to the common return below.
            Case 4
            Case 5
                ' Saves the assignment lists for the current iOpcForma.
                GuardarRelacionCuentasporForma()

        End Select
        ' Common return to browse. The options are disabled while the mode still holds its old
        ' value, and the mode is then set to 0, so ResetTABS goes back to the grid and reloads it
        ' with the new counts.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        iAccionConceptoFlujo = 0
        ResetTABS()

    End Sub


    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        ' Discards the pending action without saving. DesActivaOpciones runs before the mode is
        ' reset, so the mode-5 transfer buttons get disabled, and ResetTABS with mode 0 returns to
        ' the grid and refreshes it.
        ActivaAcciones()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        iAccionConceptoFlujo = 0
        ResetTABS()
        Me.Text = My.Application.Info.ProductName
    End Sub

    Private Sub CmdCancela_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancela.MouseEnter
        ' The flag stays raised while the pointer is over Cancel, so lost-focus checks can skip
        ' validation when the user is heading for Cancel.
        BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancela.MouseHover
        BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancela.MouseLeave
        BtnCancelar = False
    End Sub


    Private Sub CmdSalir_MouseEnter(sender As Object, e As EventArgs) Handles CmdSalir.MouseEnter
        ' Exit raises the same flag as Cancel.
        BtnCancelar = True
    End Sub
    Private Sub CmdSalir_MouseHover(sender As Object, e As EventArgs) Handles CmdSalir.MouseHover
        BtnCancelar = True
    End Sub
    Private Sub CmdSalir_MouseLeave(sender As Object, e As EventArgs) Handles CmdSalir.MouseLeave
        BtnCancelar = False
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub CmbTipo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TxtId_Usuario_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Returns at once when the pointer is over Cancel or Exit.
        If BtnCancelar = True Then Exit Sub
        If (iAccionConceptoFlujo = 1) Then
        End If

    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' After confirmation, the grid is handed to Conexiones.Exporta_a_Excel under a wait
        ' cursor.
        If MsgBox("Deseas exportar la informacion mostrada en el Grsel_Id_Concepto a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Conexiones.Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Public Sub ResetTABS()
        ' For any active mode from 1 to 5, this grants one tab change and opens the capture tab.
        ' With mode 0 it removes the TabConceptos page if present, returns to the consult tab and
        ' reloads the grid.
        If iAccionConceptoFlujo = 1 Or
           iAccionConceptoFlujo = 2 Or
           iAccionConceptoFlujo = 3 Or
           iAccionConceptoFlujo = 4 Or
           iAccionConceptoFlujo = 5 Then
            ' Set before SelectTab because the Selecting event fires during that call and checks
            ' this value.
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)

        Else
            iSelectTab = 1
            If SSTab.TabPages("TabConceptos") IsNot Nothing Then
                SSTab.TabPages("TabConceptos").Controls.Clear()
                SSTab.TabPages.Remove(SSTab.TabPages("TabConceptos"))
            End If
            SSTab.SelectTab(TabConsulta)
            RellenaGrid()

        End If

    End Sub
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        ' TabConceptos may always be entered. Any other tab change is allowed once after ResetTABS
        ' sets iSelectTab to 1, and the handler then clears it.
        If e.TabPage.Name = "TabConceptos" Then
            e.Cancel = False
            Exit Sub
        End If
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking a count column opens the assignment view for that row's concept and source form.
    ''' Clicking any other column only updates sel_Id_Concepto.
    ''' </summary>
    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        Dim titulo As String
        If Grid.RowCount <= 0 Then
            MsgBox("Por favor selecccione una celda valida.", vbInformation, "Columna invalida")
            Exit Sub
        End If
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        titulo = Grid.Columns(e.ColumnIndex).Name.Trim

        ' For example, clicking ColNCtasPagos gives 2, so Seleccionar highlights rbTesoPagos and
        ' lists the concept's accounts for that form.
        Select Case titulo
            Case "ColNCtasCobCli"
                iOpcForma = 1
            Case "ColNCtasPagos"
                iOpcForma = 2
            Case "ColNCtasOtrosMovtos"
                iOpcForma = 3
            Case "ColNCtasTransferCtas"
                iOpcForma = 4
            Case Else
                iOpcForma = 0
        End Select
        sel_Id_Concepto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Colid_concepto").Value.ToString


        If iOpcForma > 0 And iOpcForma < 5 Then
            ' Mode 5 is set before TraerDatos and ActivaOpciones because ActivaOpciones enables
            ' the transfer buttons only in this mode.
            iAccionConceptoFlujo = 5

            If TraerDatos(sel_Id_Concepto) = True Then
                DesActivaControles()
                DesActivaAcciones()
                ActivaOpciones()
                ResetTABS()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Moves the selected account text from the available list to the assigned list. Only the list
    ''' contents change, and nothing is saved until Accept or a switch of source form.
    ''' </summary>
    Private Sub Cmd_AgregarUna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_AgregarUna.Click
        If iAccionConceptoFlujo = 5 Then
            If Lst_CtasExistentes.SelectedIndex >= 0 Then
                I = Lst_CtasExistentes.SelectedIndex
                Lst_CtasAsignadas.Items.Add(Lst_CtasExistentes.Text)
                Lst_CtasExistentes.Items.Remove(Lst_CtasExistentes.SelectedItem)
                If Lst_CtasExistentes.SelectedIndex + 1 < Lst_CtasExistentes.Items.Count Then Lst_CtasExistentes.SelectedIndex = Lst_CtasExistentes.SelectedIndex + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected account text back from the assigned list to the available list, again
    ''' without saving.
    ''' </summary>
    Private Sub Cmd_QuitarUna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_QuitarUna.Click
        If iAccionConceptoFlujo = 5 Then
            If Lst_CtasAsignadas.SelectedIndex >= 0 Then
                Lst_CtasExistentes.Items.Add(Lst_CtasAsignadas.Text)
                Lst_CtasAsignadas.Items.Remove(Lst_CtasAsignadas.SelectedItem)
                If Lst_CtasAsignadas.SelectedIndex + 1 < Lst_CtasAsignadas.Items.Count Then Lst_CtasAsignadas.SelectedIndex = Lst_CtasAsignadas.SelectedIndex + 1
            End If
        End If
    End Sub
    Private Sub Cmd_AgregarTodas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_AgregarTodas.Click
        AgregarQuitarLista(Lst_CtasExistentes, Lst_CtasAsignadas)
    End Sub
    ''' <summary>
    ''' Copies the text of every item from List1 to List2 in order, then empties List1. The two
    ''' "all" buttons call it with the lists swapped.
    ''' </summary>
    Public Sub AgregarQuitarLista(ByRef List1 As ListBox, ByRef List2 As ListBox)
        If List1.Items.Count <= 0 Then Exit Sub
        For I = 0 To List1.Items.Count - 1
            List2.Items.Add(List1.Items(I).ToString)
        Next
        List1.Items.Clear()
    End Sub

    Private Sub Cmd_QuitarTodas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_QuitarTodas.Click
        AgregarQuitarLista(Lst_CtasAsignadas, Lst_CtasExistentes)
    End Sub
    Private Sub rbCliRegCobranza_Click(sender As Object, e As EventArgs) Handles rbCliRegCobranza.Click
        ' In mode 5 the current lists are saved before iOpcForma changes, because the save uses
        ' iOpcForma to choose the form. Reversing the order would write the lists under the newly
        ' chosen form.
        If iAccionConceptoFlujo = 5 Then GuardarRelacionCuentasporForma()
        iOpcForma = 1
        Seleccionar()
    End Sub

    Private Sub rbTesoTraspasoCtas_Click(sender As Object, e As EventArgs) Handles rbTesoTraspasoCtas.Click
        If iAccionConceptoFlujo = 5 Then GuardarRelacionCuentasporForma()
        iOpcForma = 4
        Seleccionar()
    End Sub
    Private Sub rbTesoOtrosMovtos_Click(sender As Object, e As EventArgs) Handles rbTesoOtrosMovtos.Click
        If iAccionConceptoFlujo = 5 Then GuardarRelacionCuentasporForma()
        iOpcForma = 3
        Seleccionar()
    End Sub

    Private Sub rbTesoPagos_Click(sender As Object, e As EventArgs) Handles rbTesoPagos.Click
        If iAccionConceptoFlujo = 5 Then GuardarRelacionCuentasporForma()
        iOpcForma = 2
        Seleccionar()
    End Sub

    ''' <summary>
    ''' Clears all four buttons, then highlights the one matching iOpcForma with the same colours.
    ''' Case Else covers both 1 and 0, so an unset form shows as the cobranza button. Finally the
    ''' lists are reloaded for that form.
    ''' </summary>
    Public Sub Seleccionar()

        DesSeleccionar()
        Select Case iOpcForma
            Case 2
                rbTesoPagos.BackColor = ColorTranslator.FromHtml("#a81919")
                rbTesoPagos.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
                rbTesoPagos.Checked = True

            Case 3
                rbTesoOtrosMovtos.BackColor = ColorTranslator.FromHtml("#a81919")
                rbTesoOtrosMovtos.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
                rbTesoOtrosMovtos.Checked = True

            Case 4
                rbTesoTraspasoCtas.BackColor = ColorTranslator.FromHtml("#a81919")
                rbTesoTraspasoCtas.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
                rbTesoTraspasoCtas.Checked = True
            Case Else
                rbCliRegCobranza.BackColor = ColorTranslator.FromHtml("#a81919")
                rbCliRegCobranza.ForeColor = ColorTranslator.FromHtml("#FFFFFF")
                rbCliRegCobranza.Checked = True

        End Select
        ListarCuentasAsignadasaConcepto()

    End Sub

    ''' <summary>
    ''' Unchecks all four source-form buttons and restores their plain colours before Seleccionar
    ''' marks one.
    ''' </summary>
    Public Sub DesSeleccionar()

        rbTesoPagos.Checked = False
        rbTesoOtrosMovtos.Checked = False
        rbTesoTraspasoCtas.Checked = False
        rbCliRegCobranza.Checked = False

        rbTesoPagos.BackColor = Color.Transparent
        rbTesoOtrosMovtos.BackColor = Color.Transparent
        rbCliRegCobranza.BackColor = Color.Transparent
        rbTesoTraspasoCtas.BackColor = Color.Transparent

        rbTesoPagos.ForeColor = Color.Black
        rbTesoOtrosMovtos.ForeColor = Color.Black
        rbCliRegCobranza.ForeColor = Color.Black
        rbTesoTraspasoCtas.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Rebuilds dtTemp from the assigned list box, not from dtCtasAsignadas, so the moves made with
    ''' the transfer buttons are what gets saved. The update call receives that table with the
    ''' concept id and iOpcForma.
    ''' </summary>
    Public Sub GuardarRelacionCuentasporForma()
        dtTemp.Rows.Clear()
        For I = 0 To Lst_CtasAsignadas.Items.Count - 1
            ' The account id is read back from the list text up to its first blank, so this relies
            ' on the format written in LlenarListas. For example, id 37 is shown as "0037
            ' [..] [..]" and Val("0037") gives 37; id 12345 as "12345  [..] [..]".
            sel_Id_Cuenta = Val(Split(Lst_CtasAsignadas.Items.Item(I), " ")(0))
            dtTemp.Rows.Add(sel_Id_Cuenta)
        Next
        If Conexiones.EEFF_SPR_Flujo_ActualizaConceptosDet(dtTemp, TxtIdconcepto.Text, iOpcForma) = False Then Exit Sub
    End Sub

End Class
