Imports System.Drawing
Imports System.Reflection

''' <summary>
''' eeff_RptFlujoConceptos abierta desde el menú de MdiPrincipal, con la empresa TFLU1 y sus
''' cuentas propias (Id_Cuenta 37, 38 y 12345).
''' </summary>
Public Class FlujoTests
    Implements IDisposable

    ''' <summary>
    ''' Every delete and insert in the constructor is filtered by or keyed on this company id, so
    ''' the fixture only rebuilds TFLU1 rows.
    ''' </summary>
    Private Const Emp As String = "TFLU1"
    ''' <summary>
    ''' The form under test. Abrir sets it, and Dispose closes it only if a test left it open.
    ''' </summary>
    Private F As eeff_RptFlujoConceptos

    ''' <summary>
    ''' Clears detail rows, then concepts, accounts and the company, in that order. It then
    ''' reinserts the company and three accounts, so each test starts from the same data.
    ''' </summary>
    Public Sub New()
        Limpiar()
        Sql("Delete From eeff.Flujo_Rpt_ConceptosDet Where Id_Empresa = @p0", Emp)
        Sql("Delete From eeff.Flujo_Rpt_Conceptos Where Id_Empresa = @p0", Emp)
        Sql("Delete From CuentasCtb Where Id_Empresa = @p0", Emp)
        Sql("Delete From Empresas Where Id_Empresa = @p0", Emp)
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values (@p0, 'PRUEBAS FLUJO', 'TFL010101AB3')", Emp)
        ' These three accounts make up the whole existing-accounts list. Ids 37 and 38 show there
        ' as "0037" and "0038", while 12345 shows as is.
        Sql("Insert Into CuentasCtb (Id_Empresa, Id_CuentaCtb, Id_Cuenta, Nombre) Values (@p0, '1101', 37, 'CAJA'), " &
            "(@p0, '1102', 38, 'BANCOS'), (@p0, '4101', 12345, 'VENTAS')", Emp)
    End Sub

    ''' <summary>
    ''' Skips Close when the form was never opened or was already disposed, as after CmdSalir in
    ''' AltaConYSinOrdenBusquedaYSalir.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If F IsNot Nothing AndAlso Not F.IsDisposed Then F.Close()
        Limpiar()
    End Sub

    Private Sub Abrir()
        F = AbrirDesdeMenu(Of eeff_RptFlujoConceptos)(Inicio(Emp).MnuFlujoConceptos)
        ' The refresh must come after this call so the grid is loaded for TFLU1 rather than for
        ' the company left selected by the menu call.
        Inicio(Emp) 'AbrirDesdeMenu deja elegida EMP01.
        Boton("cmdRefrescar").PerformClick()
    End Sub

    ''' <summary>Los botones de la forma son privados: se buscan por su nombre.</summary>
    Private Function Boton(Nombre As String) As Button
        ' Find with searchAll True also looks inside nested containers such as tab pages. Index 0
        ' throws when no control has that name, so a renamed button fails the test at once.
        Return DirectCast(F.Controls.Find(Nombre, True)(0), Button)
    End Function

    ''' <summary>
    ''' Writes a concept straight to the table, bypassing the form. Clasificacion is the text the
    ''' grid shows in ColClasificacion, for example "INGRESOS".
    ''' </summary>
    Private Sub Concepto(Id As Integer, Nombre As String, Clasificacion As String, Orden As Integer)
        Sql("Insert Into eeff.Flujo_Rpt_Conceptos (Id_Empresa, Id_Concepto, Concepto, Clasificacion, Orden) Values (@p0, @p1, @p2, @p3, @p4)",
            Emp, Id, Nombre, Clasificacion, Orden)
    End Sub

    Private Function Columna(Nombre As String) As List(Of String)
        ' Returns one column's values as strings in the grid's row order, which the tests compare
        ' against expected sort orders.
        Return F.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Nombre).Value)).ToList()
    End Function

    ''' <summary>Pone la celda de ese concepto y columna como actual y, con Clic, la pulsa.</summary>
    Private Sub Elegir(Id As Integer, Optional Col As String = "Colrepcontable", Optional Clic As Boolean = False)
        ' The id cell is compared as text, so Id 1 matches "1". First throws if no row has that
        ' concept.
        Dim Celda = F.Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Colid_concepto").Value) = CStr(Id)).Cells(Col)
        ' Setting CurrentCell is how the tests choose the row that cmdModificar, cmdConsultar and
        ' cmdEliminar then act on.
        F.Grid.CurrentCell = Celda
        ' Only with Clic is CellClick raised. On an account-count column, that click switches the
        ' form to the capture tab.
        If Clic Then Pulsar(Celda.ColumnIndex, Celda.RowIndex)
    End Sub

    Private Sub Pulsar(Col As Integer, Renglon As Integer)
        ' OnCellClick is protected, so reflection calls it to raise CellClick as a mouse click
        ' would, with the column index first and the row index second.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Grid, {New DataGridViewCellEventArgs(Col, Renglon)})
    End Sub

    Private Function Asignadas(Forma As String) As String
        ' Returns concept 1's account ids for one Forma, joined in numeric order, for example
        ' "37,38,12345". Coalesce turns no rows into "", so an emptied assignment compares equal
        ' to an empty string.
        Return CStr(Sql("Select Coalesce(String_Agg(Cast(Id_Cuenta As varchar), ',' Order By Id_Cuenta), '') From eeff.Flujo_Rpt_ConceptosDet " &
                        "Where Id_Empresa = @p0 And Id_Concepto = 1 And Forma = @p1", Emp, Forma))
    End Function

    Private Sub ElegirCuenta(Lista As ListBox, Id As String)
        ' Matches the id followed by a space, so "0037" picks "0037  [1101] [CAJA]". With no
        ' match, FindIndex returns -1, which clears the selection.
        Lista.SelectedIndex = Lista.Items.Cast(Of Object).ToList().FindIndex(Function(o) CStr(o).StartsWith(Id & " "))
    End Sub

    <Fact>
    Public Sub AltaConYSinOrdenBusquedaYSalir()
        Abrir()
        Boton("cmdNuevo").PerformClick()
        ' The answer is set up before the click because the message box appears during it.
        Responder(DialogResult.OK)
        Boton("CmdAceptar").PerformClick()
        ' An empty name is rejected with a message, and the form stays on the capture tab.
        Assert.Contains("nombre del Reporte", Mensajes.Last())
        Assert.Same(F.TabCaptura, F.SSTab.SelectedTab)
        F.TxtConcepto.Text = "COBRANZA CLIENTES"
        F.rbtnIngresos.Checked = True
        Responder(DialogResult.OK)
        Boton("CmdAceptar").PerformClick()
        Assert.Contains("alta correctamente", Mensajes.Last())
        'Con orden 1 el nuevo va primero y el que tenía el 1 se recorre.
        Boton("cmdNuevo").PerformClick()
        F.TxtConcepto.Text = "PAGO A PROVEEDORES"
        F.rbtnEgresos.Checked = True
        F.txtOrden.Text = "1"
        Responder(DialogResult.OK)
        Boton("CmdAceptar").PerformClick()
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        Assert.Equal({"PAGO A PROVEEDORES", "COBRANZA CLIENTES"}, Columna("Colrepcontable"))
        ' The new concept has id 2 but order 1, so it sorts first and concept 1 moves to order 2.
        ' Rows follow ColOrden, not the id.
        Assert.Equal({"2", "1"}, Columna("Colid_concepto"))
        Assert.Equal({"1", "2"}, Columna("ColOrden"))
        Assert.Equal({"EGRESOS", "INGRESOS"}, Columna("ColClasificacion"))
        ' The INGRESOS row, now second, is shaded LightGreen.
        Assert.Equal(Color.LightGreen, F.Grid.Rows(1).Cells("ColClasificacion").Style.BackColor)
        Assert.Equal({"ADMIN", "ADMIN"}, Columna("Colfum"))
        Assert.True(F.TxtFiltro.Enabled)
        F.TxtFiltro.Text = "PAGO"
        Boton("cmdRefrescar").PerformClick()
        Assert.Equal({"PAGO A PROVEEDORES"}, Columna("Colrepcontable"))
        ' Filtering on "PAGO" leaves one row, and the window title reports that count.
        Assert.Contains("( 1 Registros Encontrados)", F.Text)
        Boton("CmdSalir").PerformClick()
        ' CmdSalir disposes the form, which is why Dispose checks IsDisposed.
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub ModificarYConsultar()
        Concepto(1, "CONCEPTO UNO", "INGRESOS", 1)
        Concepto(2, "CONCEPTO DOS", "EGRESOS", 2)
        ' A single detail row: concept 1, form RegistroCobranza, account 12345.
        Sql("Insert Into eeff.Flujo_Rpt_ConceptosDet (Id_Empresa, Id_Concepto, Forma, Id_Cuenta) Values (@p0, 1, 'RegistroCobranza', 12345)", Emp)
        Abrir()
        Elegir(1)
        Boton("cmdModificar").PerformClick()
        Assert.Equal("CONCEPTO UNO", F.TxtConcepto.Text)
        Assert.True(F.rbtnIngresos.Checked)
        'Sin forma elegida en el grid se ven las cuentas de la cobranza de clientes.
        Assert.True(F.rbCliRegCobranza.Checked)
        ' An assigned item reads as the account id, two spaces, then [Id_CuentaCtb] and [Nombre].
        Assert.Equal({"12345  [4101] [VENTAS]"}, F.Lst_CtasAsignadas.Items.Cast(Of String))
        F.TxtConcepto.Text = "CONCEPTO UNO BIS"
        F.rbtnEgresos.Checked = True
        F.txtOrden.Text = "2"
        Responder(DialogResult.OK)
        Boton("CmdAceptar").PerformClick()
        Assert.Contains("modificado correctamente", Mensajes.Last())
        Assert.Equal({"1", "2"}, Columna("Colid_concepto"))
        ' Moving concept 1 to order 2 shifts concept 2 from 2 to 3 instead of swapping them, so
        ' ids stay 1,2 and orders become 2,3.
        Assert.Equal({"2", "3"}, Columna("ColOrden"))
        Assert.Equal("CONCEPTO UNO BIS|EGRESOS", Sql("Select Concepto + '|' + Clasificacion From eeff.Flujo_Rpt_Conceptos Where Id_Empresa = @p0 And Id_Concepto = 1", Emp))
        Elegir(2)
        Boton("cmdConsultar").PerformClick()
        Assert.Equal("CONCEPTO DOS", F.TxtConcepto.Text)
        ' Consultar shows the concept read-only on the capture tab. Aceptar then only returns to
        ' the list and leaves the orders unchanged.
        Assert.False(F.TxtConcepto.Enabled)
        Assert.Same(F.TabCaptura, F.SSTab.SelectedTab)
        Boton("CmdAceptar").PerformClick()
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        Assert.Equal({"2", "3"}, Columna("ColOrden"))
    End Sub

    <Fact>
    Public Sub EliminarConSusCuentas()
        Concepto(1, "CONCEPTO UNO", "INGRESOS", 1)
        Sql("Insert Into eeff.Flujo_Rpt_ConceptosDet (Id_Empresa, Id_Concepto, Forma, Id_Cuenta) Values (@p0, 1, 'SolPago', 37)", Emp)
        Abrir()
        Elegir(1)
        ' Yes confirms the delete, and OK dismisses the success message.
        Responder(DialogResult.Yes, DialogResult.OK)
        Boton("cmdEliminar").PerformClick()
        Assert.Contains("Eliminado correctamente", Mensajes.Last())
        Assert.Empty(Columna("Colid_concepto"))
        ' Deleting the concept also removes its detail rows for every Forma.
        Assert.Equal(0, CInt(Sql("Select Count(*) From eeff.Flujo_Rpt_ConceptosDet Where Id_Empresa = @p0", Emp)))
    End Sub

    <Fact>
    Public Sub AsignarYQuitarCuentasEnLasCuatroFormas()
        Concepto(1, "CONCEPTO UNO", "INGRESOS", 1)
        Abrir()
        'Pulsar el encabezado de una columna de cuentas solo ordena (Mono no da ese CellClick: se llama al manejador).
        Elegir(1)
        ' Row index -1 is the header row. Calling the handler directly with it must leave the
        ' consultation tab selected.
        GetType(eeff_RptFlujoConceptos).GetMethod("Grid_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {F.Grid, New DataGridViewCellEventArgs(F.Grid.Columns("ColNCtasPagos").Index, -1)})
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        ' Clicking an account-count cell opens capture for that form, here customer collection.
        Elegir(1, "ColNCtasCobCli", True)
        Assert.Same(F.TabCaptura, F.SSTab.SelectedTab)
        Assert.Equal({"0037  [1101] [CAJA]", "0038  [1102] [BANCOS]", "12345  [4101] [VENTAS]"}, F.Lst_CtasExistentes.Items.Cast(Of String))
        ElegirCuenta(F.Lst_CtasExistentes, "12345")
        Boton("Cmd_AgregarUna").PerformClick()
        ' Each radio switches which Forma the lists edit. Additions made under every radio stay
        ' pending until Aceptar saves them all, as the four checks below show.
        F.rbTesoPagos.PerformClick()
        Boton("Cmd_AgregarTodas").PerformClick()
        F.rbTesoOtrosMovtos.PerformClick()
        ElegirCuenta(F.Lst_CtasExistentes, "0037")
        Boton("Cmd_AgregarUna").PerformClick()
        F.rbTesoTraspasoCtas.PerformClick()
        Boton("Cmd_AgregarTodas").PerformClick()
        Boton("CmdAceptar").PerformClick()
        ' The radios map to Forma values: rbCliRegCobranza to RegistroCobranza, rbTesoPagos to
        ' SolPago, rbTesoOtrosMovtos to SolOtrosMovtos, rbTesoTraspasoCtas to TrasCtaBancos.
        Assert.Equal("12345", Asignadas("RegistroCobranza"))
        Assert.Equal("37,38,12345", Asignadas("SolPago"))
        Assert.Equal("37", Asignadas("SolOtrosMovtos"))
        Assert.Equal("37,38,12345", Asignadas("TrasCtaBancos"))
        ' The count columns show 1, 3, 1 and 3, matching the saved assignments. Back on the list,
        ' the add buttons are disabled.
        Assert.Equal({"1", "3", "1", "3"}, {"ColNCtasCobCli", "ColNCtasPagos", "ColNCtasOtrosMovtos", "ColNCtasTransferCtas"}.Select(Function(c) Columna(c)(0)))
        Assert.False(Boton("Cmd_AgregarTodas").Enabled)
        'Quitar una y todas; lo que se cancela no se guarda.
        Elegir(1, "ColNCtasPagos", True)
        ElegirCuenta(F.Lst_CtasAsignadas, "0037")
        Boton("Cmd_QuitarUna").PerformClick()
        F.rbTesoTraspasoCtas.PerformClick()
        Boton("Cmd_QuitarTodas").PerformClick()
        Boton("CmdAceptar").PerformClick()
        ' Removing 37 from SolPago leaves "38,12345", and removing all transfer accounts leaves
        ' "".
        Assert.Equal("38,12345", Asignadas("SolPago"))
        Assert.Equal("", Asignadas("TrasCtaBancos"))
        Elegir(1, "ColNCtasCobCli", True)
        Boton("Cmd_QuitarTodas").PerformClick()
        Boton("CmdCancela").PerformClick()
        ' Cancelling discards the pending removal, so 12345 stays assigned.
        Assert.Equal("12345", Asignadas("RegistroCobranza"))
        Assert.Same(F.TabConsulta, F.SSTab.SelectedTab)
        Assert.False(Boton("Cmd_QuitarTodas").Enabled)
    End Sub
End Class
