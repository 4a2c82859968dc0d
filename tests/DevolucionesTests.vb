Imports System.Drawing
Imports System.Reflection

''' <summary>
''' frmAbcDevoluciones abierto desde el menú, con la empresa TDEV1 y los proveedores 9101..9103 propios.
''' </summary>
Public Class DevolucionesTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test, opened fresh by the constructor for each test and closed in Dispose.
    ''' </summary>
    Private ReadOnly F As frmAbcDevoluciones

    Public Sub New()
        Limpiar()
        ' Rows from earlier runs are removed first: movements, then providers 9100–9199, then the
        ' company. The provider range also covers 9199, which one test uses as a code that must
        ' not exist.
        Sql("Delete From DevolucionesIva Where Empresa = 'TDEV1'")
        Sql("Delete From Proveedores Where Proveedor Between 9100 And 9199")
        Sql("Delete From Empresas Where Id_Empresa = 'TDEV1'")
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TDEV1', 'DEVOLUCIONES PRUEBA', 'DEV010101AB1')")
        ' Three providers, each lacking something different: 9102 has no RFC and drives the
        ' RFC-capture form, and 9103 has no email.
        Sql("Insert Into Proveedores (Proveedor, Nombre, Rfc, Email) Values (9101, 'PROV UNO TDEV', 'AAA-010101-AA1', 'uno@tdev.mx')")
        Sql("Insert Into Proveedores (Proveedor, Nombre, Rfc, Email) Values (9102, 'PROV DOS TDEV', '', 'dos@tdev.mx')")
        Sql("Insert Into Proveedores (Proveedor, Nombre, Rfc, Email) Values (9103, 'PROV TRES TDEV', 'CCC010101CC3', '')")
        Dim Mdi = Inicio("TDEV1")
        F = AbrirDesdeMenu(Of frmAbcDevoluciones)(Mdi.MnuDevolucionesIva)
        Inicio("TDEV1") 'AbrirDesdeMenu vuelve a elegir la empresa por omisión
        ' The range covers March 2024 only, so a movement dated in April is excluded from the
        ' grid.
        F.dpFechaIni.Value = #3/1/2024#
        F.dpFechaFin.Value = #3/31/2024#
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        Limpiar()
    End Sub

    ''' <summary>
    ''' Inserts one movement at a 16% rate with derived amounts. For example, Subtotal 100 gives Iva
    ''' 16.00 and Total 116.00. Fecha fills FechaMov, FechaFact, FechaCob and Fum alike.
    ''' </summary>
    Private Function Mov(Prov As Integer, Fecha As String, Subtotal As Decimal, Tipo As String, Cheque As String, Estatus As String, Optional Factura As String = "F1") As String
        Sql("Insert Into DevolucionesIva (Empresa, FechaMov, FechaFact, Factura, Proveedor, Tasa, Subtotal, Iva, Total, TipoMov, Cheque, FechaCob, Observaciones, Estatus, Fum, id_Usuario) " &
            "Values ('TDEV1', @p0, @p0, @p1, @p2, 16, @p3, @p4, @p5, @p6, @p7, @p0, '', @p8, @p0, 'ADMIN')",
            Fecha, Factura, Prov, Subtotal, Subtotal * 0.16D, Subtotal * 1.16D, Tipo, Cheque, Estatus)
        ' Returns the number of the row just inserted, assuming Movimiento grows with each insert
        ' for the company.
        Return CStr(Sql("Select Max(Movimiento) From DevolucionesIva Where Empresa = 'TDEV1'"))
    End Function

    Private Function Estatus(Movimiento As String) As String
        ' Movimiento is kept as a string by the callers and converted to Integer only for the
        ' query parameter.
        Return CStr(Sql("Select Estatus From DevolucionesIva Where Movimiento = @p0", CInt(Movimiento)))
    End Function

    Private Sub Elegir(Movimiento As String)
        ' The grid is filled on demand. First throws if no row shows the movement.
        If F.Grid.Rows.Count = 0 Then B("cmdRefrescar").PerformClick()
        Dim Fila = F.Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("ColMovto").Value) = Movimiento)
        ' Setting the current cell selects the row that the form's buttons act on.
        F.Grid.CurrentCell = Fila.Cells("ColMovto")
    End Sub

    Private Function B(Nombre As String) As Button
        ' The search includes nested containers such as tab pages. Single throws if the name is
        ' missing or repeated.
        Return DirectCast(F.Controls.Find(Nombre, True).Single(), Button)
    End Function

    Private Shared Sub PierdeFoco(C As Control)
        ' OnLostFocus is protected, so it is invoked by reflection to run the form's leave-field
        ' handlers without moving real focus.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ConsultaConCadaFiltroColoresTotalesYConteo()
        Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA", "FA")
        Mov(9101, "2024/03/10", 200, "SERVICIOS", "502", "CANCELADO", "FB")
        Mov(9103, "2024/03/20", 50, "PROVEEDOR", "503", "ACTUALIZAD", "FC")
        Mov(9103, "2024/04/02", 70, "PROVEEDOR", "504", "CAPTURA", "FD")
        B("cmdRefrescar").PerformClick()
        ' Four rows: the three March movements plus a totals row, while the title counts only the
        ' three movements.
        Assert.Equal(4, F.Grid.Rows.Count)
        Assert.Contains("( 3 Registros Encontrados )", F.Text)
        ' Row colours follow the status: CAPTURA is green, CANCELADO is pink and the totals row is
        ' yellow.
        Assert.Equal(Color.LawnGreen, F.Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.Equal(Color.LightPink, F.Grid.Rows(1).DefaultCellStyle.BackColor)
        Assert.Equal(Color.Yellow, F.Grid.Rows(3).DefaultCellStyle.BackColor)
        ' The totals include the cancelled movement: 100 + 200 + 50 = 350, IVA 56.00, total
        ' 406.00.
        Assert.Equal({"350.00", "56.00", "406.00"}, {"ColSubTotal", "ColIvaTrasl", "ColImporteTotal"}.Select(Function(c) CStr(F.Grid.Rows(3).Cells(c).Value)))

        F.txtProveedor.Text = "9103"
        PierdeFoco(F.txtProveedor)
        Assert.Equal("PROV TRES TDEV", F.txtProveedorConsulta.Text)
        B("cmdRefrescar").PerformClick()
        ' Provider 9103 has one March movement, FC, plus the totals row; its April movement falls
        ' outside the dates.
        Assert.Equal("FC", F.Grid.Rows(0).Cells("ColFactura").Value)
        Assert.Equal(2, F.Grid.Rows.Count)
        ' The provider filter is cleared so each filter in the loop acts alone.
        F.txtProveedor.Text = ""
        Dim Filtros As New List(Of Action) From {
            Sub() F.txtFacturaConsulta.Text = "FB", Sub() F.txtChequeConsulta.Text = "502",
            Sub() F.CboEstatusConsulta.Text = "CANCELADO", Sub() F.CboTipoConsulta.Text = "SERVICIOS"}
        For Each Filtro In Filtros
            ' Every filter is reset to neutral before applying one. Each filter by itself must
            ' narrow the result to FB plus the totals row.
            F.txtFacturaConsulta.Text = "" : F.txtChequeConsulta.Text = "" : F.CboEstatusConsulta.Text = "TODOS" : F.CboTipoConsulta.Text = "TODOS"
            Filtro()
            B("cmdRefrescar").PerformClick()
            Assert.Equal(2, F.Grid.Rows.Count)
            Assert.Equal("FB", F.Grid.Rows(0).Cells("ColFactura").Value)
        Next
    End Sub

    <Fact>
    Public Sub AltaConProveedorPorCodigoCalculaIvaYTotal()
        B("cmdNuevo").PerformClick()
        ' Nuevo moves to the capture tab with the current company preselected.
        Assert.Same(F.TabCaptura, F.SStab.SelectedTab)
        Assert.Equal("TDEV1", F.cmbEmpresa.Text)
        F.txtCodProveedor.Text = "9101"
        PierdeFoco(F.txtCodProveedor)
        ' The third field shows the provider's email, as the expected values show.
        Assert.Equal({"PROV UNO TDEV", "AAA-010101-AA1", "uno@tdev.mx"}, {F.txtNomProveedor.Text, F.txtRFC.Text, F.txtCurp.Text})
        F.txtFactura.Text = "A-100"
        F.txtTasa.Text = "16"
        F.txtSubtotal.Text = "1000.50"
        PierdeFoco(F.txtSubtotal)
        ' 1000.50 × 16% = 160.08, and the total 1,160.58 is shown with a thousands separator.
        Assert.Equal({"160.08", "1,160.58"}, {F.txtIVA.Text, F.txtTotal.Text})
        'Un subtotal de 0 da IVA y total en 0, no el total anterior.
        F.txtSubtotal.Text = "0"
        PierdeFoco(F.txtSubtotal)
        Assert.Equal({"0", "0"}, {F.txtIVA.Text, F.txtTotal.Text})
        F.txtSubtotal.Text = "1000.50"
        PierdeFoco(F.txtSubtotal)
        F.txtCheque.Text = "9001"
        ' Each Responder call supplies as many answers as the following clicks show messages, as
        ' the Mensajes assertions confirm.
        Responder(DialogResult.OK)
        B("cmdAceptar").PerformClick()
        Assert.Equal("El Movimiento De IVA Se Registro Correctamente", Mensajes.Single())
        ' The stored total has no thousands separator, and a new capture gets status CAPTURA and
        ' type PROVEEDOR.
        Assert.Equal("9101|A-100|1160.58|CAPTURA|ADMIN|PROVEEDOR", Sql("Select Cast(Proveedor As varchar(10)) || '|' || Factura || '|' || Cast(Total As varchar(20)) || '|' || Estatus || '|' || id_Usuario || '|' || TipoMov From DevolucionesIva Where Empresa = 'TDEV1'"))
        Assert.Same(F.TabConsulta, F.SStab.SelectedTab)
        Assert.True(B("cmdSalir").Enabled)
        ' The grid refreshes after saving: the new movement plus the totals row.
        Assert.Equal(2, F.Grid.Rows.Count)
    End Sub

    <Fact>
    Public Sub AltaEligeProveedorSinRfcYLoCaptura()
        ' The selection form is scripted to filter to provider 9102. Its empty RFC then brings up
        ' frmActualizarRFC, scripted next.
        AlAbrir(Of frmSelProveedor)(Sub(S)
                                        S.txtFiltro.Text = "PROV DOS TDEV"
                                        S.CmdAceptar.PerformClick()
                                    End Sub)
        AlAbrir(Of frmActualizarRFC)(Sub(R)
                                         R.txtRFC.Text = "BBB010101BB2"
                                         R.CmdAceptar.PerformClick()
                                     End Sub)
        B("cmdNuevo").PerformClick()
        F.cmdBuscaProv.PerformClick()
        Assert.Equal({"9102", "PROV DOS TDEV", "BBB010101BB2"}, {F.txtCodProveedor.Text, F.txtNomProveedor.Text, F.txtRFC.Text})
        ' The captured RFC is saved back to the provider, not only shown on the form.
        Assert.Equal("BBB010101BB2", Sql("Select Rfc From Proveedores Where Proveedor = 9102"))
        'La misma forma de selección, otra vez, para el filtro de la consulta.
        Responder(DialogResult.OK)
        ' Cancelling the capture needs one OK for its confirmation message.
        B("cmdCancela").PerformClick()
        AlAbrir(Of frmSelProveedor)(Sub(S)
                                        S.txtFiltro.Text = "PROV TRES"
                                        S.CmdAceptar.PerformClick()
                                    End Sub)
        F.cmdBuscaProvConsulta.PerformClick()
        ' The consultation name field keeps the leading space the form writes before the name.
        Assert.Equal({"9103", " PROV TRES TDEV"}, {F.txtProveedor.Text, F.txtProveedorConsulta.Text})
    End Sub

    <Fact>
    Public Sub NuevoDespuesDeCancelarConElPunteroSobreCancelarBuscaElProveedor()
        ' Consulting an existing movement leaves Cancel available on the capture tab.
        Elegir(Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA"))
        B("cmdConsultar").PerformClick()
        ' Cancelar se deshabilita bajo el puntero: no recibe MouseLeave y Mono aun le manda MouseHover.
        GetType(Control).GetMethod("OnMouseEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(B("cmdCancela"), {EventArgs.Empty})
        B("cmdCancela").PerformClick()
        GetType(Control).GetMethod("OnMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(B("cmdCancela"), {EventArgs.Empty})
        ' After the hover on the now-disabled button, Nuevo must still let the code field look up
        ' the provider.
        B("cmdNuevo").PerformClick()
        F.txtCodProveedor.Text = "9101"
        PierdeFoco(F.txtCodProveedor)
        Assert.Equal({"PROV UNO TDEV", "AAA-010101-AA1"}, {F.txtNomProveedor.Text, F.txtRFC.Text})
        ' Vuelto a habilitar bajo el puntero, Cancelar no recibe MouseEnter en Mono; sí MouseMove.
        Responder(DialogResult.OK)
        B("cmdCancela").PerformClick()
        B("cmdNuevo").PerformClick()
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(B("cmdCancela"), {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)})
        F.txtCodProveedor.Text = "9101"
        PierdeFoco(F.txtCodProveedor)
        ' With the pointer recorded over Cancel again, leaving the code field does not fill the
        ' name, which stays empty.
        Assert.Equal("", F.txtNomProveedor.Text)
    End Sub

    <Fact>
    Public Sub NuevoDespuesDeConsultarUnMovimientoAl15VuelveALaTasaDe16()
        Dim M = Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA")
        ' The stored rate is forced to 15 to check that Nuevo does not keep a consulted movement's
        ' rate.
        Sql("Update DevolucionesIva Set Tasa = 15 Where Movimiento = @p0", CInt(M))
        Elegir(M)
        B("cmdConsultar").PerformClick()
        Assert.Equal("15", F.txtTasa.Text)
        B("cmdAceptar").PerformClick()
        B("cmdNuevo").PerformClick()
        Assert.Equal("16", F.txtTasa.Text)
    End Sub

    <Fact>
    Public Sub AceptarSinProveedorConProveedorInexistenteOSinChequeNoGuarda()
        B("cmdNuevo").PerformClick()
        ' Four OK answers, one per message in the expected list below.
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        B("cmdAceptar").PerformClick()
        ' 9199 lies in the range cleared by the constructor, so it never exists.
        F.txtCodProveedor.Text = "9199"
        B("cmdAceptar").PerformClick()
        F.txtCodProveedor.Text = "9101"
        B("cmdAceptar").PerformClick()
        B("cmdCancela").PerformClick()
        Assert.Equal({"El Codigo de Proveedor es Obligatorio, Verifica ", "El Proveedor Con El Numero : 9199 No Existe en la Base de Datos",
                      "El Numero de Cheque es Obligatorio, Verifica", "Accion Cancelada"}, Mensajes)
        ' None of the failed attempts may write a row.
        Assert.Equal(0, CInt(Sql("Select Count(*) From DevolucionesIva Where Empresa = 'TDEV1'")))
        Assert.Same(F.TabConsulta, F.SStab.SelectedTab)
        Assert.True(B("cmdNuevo").Enabled And B("cmdSalir").Enabled)
    End Sub

    <Fact>
    Public Sub ModificaSoloMovimientosEnCaptura()
        Dim M = Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA")
        Dim A = Mov(9101, "2024/03/06", 100, "PROVEEDOR", "502", "ACTUALIZAD")
        Dim C = Mov(9101, "2024/03/07", 100, "PROVEEDOR", "503", "CANCELADO")
        Responder(DialogResult.OK, DialogResult.OK)
        ' Updated and cancelled movements each refuse modification with their own message.
        For Each Bloqueado In {A, C}
            Elegir(Bloqueado)
            B("cmdModificar").PerformClick()
        Next
        Assert.Equal({"El Movimiento Seleccionado ya Ha Sido Actualizado, No Es Posible Modificarlo", "El Movimiento Esta Cancelado, No es Posible Modificarlo"}, Mensajes)
        Elegir(M)
        B("cmdModificar").PerformClick()
        Assert.Equal({M, "PROV UNO TDEV", "501"}, {F.txtMovimiento.Text, F.txtNomProveedor.Text, F.txtCheque.Text})
        F.txtFactura.Text = "NUEVA"
        F.txtSubtotal.Text = "200"
        PierdeFoco(F.txtSubtotal)
        B("cmdAceptar").PerformClick()
        ' A new subtotal of 200 gives a total of 200 × 1.16 = 232.00.
        Assert.Equal("NUEVA|232.00", Sql("Select Factura || '|' || Cast(Total As varchar(20)) From DevolucionesIva Where Movimiento = @p0", CInt(M)))
        Assert.Same(F.TabConsulta, F.SStab.SelectedTab)
    End Sub

    <Fact>
    Public Sub ConsultaMuestraElMovimientoYAvisaSiEstaActualizado()
        Dim M = Mov(9103, "2024/03/05", 100, "SERVICIOS", "501", "CAPTURA")
        Dim A = Mov(9103, "2024/03/06", 100, "PROVEEDOR", "502", "ACTUALIZAD")
        Responder(DialogResult.OK)
        Elegir(A)
        B("cmdConsultar").PerformClick()
        Assert.Equal("El Movimiento Seleccionado ya Ha Sido Actualizado, No Es Posible Modificarlo", Mensajes.Single())
        Elegir(M)
        B("cmdConsultar").PerformClick()
        Assert.Same(F.TabCaptura, F.SStab.SelectedTab)
        Assert.Equal({M, "SERVICIOS", "CCC010101CC3"}, {F.txtMovimiento.Text, F.cmbTipoMov.Text, F.txtRFC.Text})
        ' Consulting is read-only: capture fields are disabled.
        Assert.False(F.txtFactura.Enabled)
        B("cmdAceptar").PerformClick()
        Assert.Same(F.TabConsulta, F.SStab.SelectedTab)
    End Sub

    <Fact>
    Public Sub CancelaYEliminaSoloLoCancelado()
        Dim M = Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA")
        ' Three OK answers for the informational messages and Yes for the delete confirmation.
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
        Elegir(M)
        ' Deleting a movement still in CAPTURA is refused.
        B("cmdEliminar").PerformClick()
        B("cmdCancelar").PerformClick()
        ' While a cancellation is pending, Exit is disabled until it is accepted.
        Assert.False(B("cmdSalir").Enabled)
        B("cmdAceptar").PerformClick()
        Assert.Equal("CANCELADO", Estatus(M))
        Assert.True(B("cmdSalir").Enabled)
        Elegir(M)
        ' Cancelling again only reports that the movement is already cancelled. Delete then asks
        ' for confirmation and removes the row.
        B("cmdCancelar").PerformClick()
        B("cmdEliminar").PerformClick()
        B("cmdAceptar").PerformClick()
        Assert.Equal({"El Movimiento No Presenta Un Estatus CANCELADO No Es Posible Eliminarlo", "El Movimiento Se Cancelo Correctamente",
                      "El Movimiento Ya Ha Sido Cancelado", "Eliminar El Movimiento ?"}, Mensajes)
        Assert.Equal(0, CInt(Sql("Select Count(*) From DevolucionesIva Where Movimiento = @p0", CInt(M))))
    End Sub

    <Fact>
    Public Sub ActualizaYDesactualizaUnMovimiento()
        Dim M = Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA")
        'Cancelar la captura también regresa a la consulta al actualizar.
        Elegir(M)
        B("CmdActualizar").PerformClick()
        Responder(DialogResult.OK)
        B("cmdCancela").PerformClick()
        Assert.Same(F.TabConsulta, F.SStab.SelectedTab)
        ' Yes confirms the update, and the OKs acknowledge the results and the already-updated
        ' notice.
        Responder(DialogResult.Yes, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Elegir(M)
        B("CmdActualizar").PerformClick()
        B("cmdAceptar").PerformClick()
        Assert.Equal("ACTUALIZAD", Estatus(M))
        Elegir(M)
        B("CmdActualizar").PerformClick()
        ' On an updated movement, Desactualizar reverts the status to CAPTURA.
        B("CmdDesactualizar").PerformClick()
        B("cmdAceptar").PerformClick()
        Assert.Equal("CAPTURA", Estatus(M))
        Assert.Equal({"Accion Cancelada", "Actualizar El Movimiento ?", "El Movimiento Se Actualizo Correctamente", "El Movimiento ya Esta Actualizado",
                      "El Movimiento Se Revirtio Correctamente"}, Mensajes)
    End Sub

    <Fact>
    Public Sub ActualizaTodosLosDeCapturaDelFiltro()
        Dim Si1 = Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA")
        Dim Si2 = Mov(9103, "2024/03/31", 100, "PROVEEDOR", "502", "CAPTURA")
        Dim Fuera = Mov(9101, "2024/04/01", 100, "PROVEEDOR", "503", "CAPTURA")
        Dim Servicio = Mov(9101, "2024/03/06", 100, "SERVICIOS", "504", "CAPTURA")
        Dim Cancelado = Mov(9101, "2024/03/07", 100, "PROVEEDOR", "505", "CANCELADO")
        F.CboTipoConsulta.Text = "PROVEEDOR"
        Responder(DialogResult.Yes, DialogResult.OK)
        ' Only CAPTURA movements matching the filter are updated: type PROVEEDOR within March. The
        ' April, SERVICIOS and CANCELADO movements stay as they were.
        B("btnRollback").PerformClick()
        Assert.Equal({"ACTUALIZAD", "ACTUALIZAD", "CAPTURA", "CAPTURA", "CANCELADO"}, {Si1, Si2, Fuera, Servicio, Cancelado}.Select(Function(m) Estatus(m)))
        ' Index 1 because the first message is the confirmation.
        Assert.Equal("Los Movimientos Se Actualizaron Correctamente", Mensajes(1))
    End Sub

    <Fact>
    Public Sub LosCuatroReportesConSusSumas()
        Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA", "FA")
        Mov(9101, "2024/03/06", 200, "PROVEEDOR", "501", "CAPTURA", "FB")
        Mov(9103, "2024/02/07", 50, "PROVEEDOR", "502", "CAPTURA", "FC")
        ' The start date moves back to February so the February movement enters the reports.
        F.dpFechaIni.Value = #2/1/2024#
        ' Each case gives a button, a report name fragment, the row count, a row filter, a column
        ' and its value. For 9101, the subtotal is 100 + 200 = 300 over 2 invoices. The March 6
        ' row gives 200 × 1.16 = 232.00 with IVA 32.00, and February's IVA is 50 × 16% = 8.00.
        Dim Casos = {(B("BtnReporteResumen"), "rptDevolucionesIVA2", 2, "Proveedor='9101'", "SubTotal", "300"),
                     (B("btnReporteProv"), "rptDevolucionesIVADetGer2", 2, "Proveedor='9101'", "Fact", "2"),
                     (B("BtnReporteDetallado"), "rptDevolucionesIVADet2", 3, "FechaFact='06/03/2024'", "Importe", "232.00"),
                     (B("BtnReporteDetallado"), "rptDevolucionesIVADet2", 3, "FechaFact='06/03/2024'", "IVA", "32.00"),
                     (B("cmdReporteSilvia"), "rptDevolucionesIVADetMarta", 2, "Periodo='FEBRERO'", "IVA", "8.00")}
        For Each Caso In Casos
            Responder(DialogResult.Yes)
            Caso.Item1.PerformClick()
            ' The most recently opened report form is the one this click produced.
            Dim R = Application.OpenForms.OfType(Of FrmReporte)().Last()
            Assert.Contains(Caso.Item2, R.Visor.ReportName)
            Assert.Equal(Caso.Item3, R.Visor.ShownTable.Rows.Count)
            Assert.Equal(Caso.Item6, R.Visor.ShownTable.Select(Caso.Item4).Single()(Caso.Item5))
            Assert.Contains("Empresa: DEVOLUCIONES PRUEBA", R.Visor.FormulaList.Items.Cast(Of String))
            R.Close()
        Next
    End Sub

    <Fact>
    Public Sub ExportaElGridAExcel()
        Mov(9101, "2024/03/05", 100, "PROVEEDOR", "501", "CAPTURA")
        B("cmdRefrescar").PerformClick()
        Responder(DialogResult.Yes, DialogResult.OK)
        B("BtnExporta_a_Excel").PerformClick()
        ' The file path is the text after ": " in the second message.
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Using Libro As New ClosedXML.Excel.XLWorkbook(Archivo)
            ' Three used rows: a header plus the grid's movement and totals rows, with the
            ' provider's name in row two.
            Assert.Equal(3, Libro.Worksheet(1).LastRowUsed().RowNumber())
            Assert.Contains("PROV UNO TDEV", Libro.Worksheet(1).Row(2).Cells().Select(Function(c) c.GetString()))
        End Using
    End Sub

    <Fact>
    Public Sub ElRenglonDeTotalesNoEsUnMovimiento()
        B("cmdRefrescar").PerformClick()
        ' Even with no movements, the grid holds the totals row.
        Assert.Equal(1, F.Grid.Rows.Count)
        F.Grid.CurrentCell = F.Grid.Rows(0).Cells("ColMovto")
        Responder(DialogResult.OK, DialogResult.OK)
        B("cmdModificar").PerformClick()
        B("CmdDesactualizar").PerformClick()
        ' Both Modificar and Desactualizar reject the totals row as a selection.
        Assert.Equal({"Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", "Selecciona Una Celda Valida e Intenta de Nuevo La Funcion"}, Mensajes)
    End Sub
End Class
