Imports System.Reflection

''' <summary>
''' frmCtbPoliza y frmCtbPolizaDet desde el menú de MdiPrincipal, sobre la empresa TPOL1.
''' </summary>
Public Class PolizaTests

    Private Shared Sub Datos()
        For Each Tabla In {"PolizasCapturaDet", "PolizasCaptura", "Series", "CuentasCtb", "Sucursales", "Empresas"}
            Sql("Delete From " & Tabla & " Where Id_Empresa Like 'TPOL%'")
        Next
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TPOL1', 'POLIZAS SA', 'TPO010101AB3')")
        Sql("Insert Into Sucursales (Id_Empresa, Id_Sucursal, Nombre, Tipo) Values ('TPOL1', '01', 'MATRIZ', 'CONTABILIDAD')")
        Sql("Insert Into Series (id_empresa, Serie, Folio) Values ('TPOL1', 'D', 41)")
        Sql("Insert Into CuentasCtb (id_empresa, id_cuentactb, id_cuenta, nombre, nivel) Values ('TPOL1', '1101.01', 1, 'CAJA GENERAL', 2)")
        Sql("Insert Into CuentasCtb (id_empresa, id_cuentactb, id_cuenta, nombre, nivel) Values ('TPOL1', '2101.01', 2, 'PROVEEDORES', 2)")
        Limpiar()
    End Sub

    Private Shared Function Boton(F As Form, Nombre As String) As Button
        Return DirectCast(F.Controls.Find(Nombre, True)(0), Button)
    End Function

    ' Cuando se abra frmCtbPolizaDet: escribe los datos dados (Nothing = no se toca), lo deja
    ' ver y le da Aceptar.
    Private Shared Sub Renglon(Cuenta As String, Debe As String, Haber As String, Optional Ver As Action(Of frmCtbPolizaDet) = Nothing)
        AlAbrir(Of frmCtbPolizaDet)(Sub(D)
                                        If Cuenta IsNot Nothing Then D.TxtCuenta.Text = Cuenta
                                        If Debe IsNot Nothing Then D.TxtDebe.Text = Debe
                                        If Haber IsNot Nothing Then D.TxtHaber.Text = Haber
                                        If Ver IsNot Nothing Then Ver(D)
                                        D.BeginInvoke(New Action(Sub() D.CmdAceptar.PerformClick()))
                                    End Sub)
    End Sub

    ' Contesta el InputBox de la clave de la póliza.
    Private Shared Sub ClaveAlPedir(Clave As String)
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               Dim F = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Póliza en Captura")
                               If F Is Nothing Then Exit Sub
                               T.Stop()
                               F.Controls.OfType(Of TextBox).First().Text = Clave
                               F.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                           End Sub
        T.Start()
    End Sub

    <Fact>
    Public Sub CapturaUnaPolizaYSusRenglones()
        Datos()
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Inicio("TPOL1").MnuPolizaNueva)
        F.CmbSerie.Text = "D"
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.CmbSerie, {EventArgs.Empty})
        Assert.Equal("000042", F.TxtFolioPoliza.Text)
        F.TxtConcepto.Text = "PAGO A PROVEEDOR"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        Dim Clave = "TPOL1--" & Format(Date.Today, "yyyyMMdd") & "-D-000042"
        Assert.Equal(Clave, F.TxtPoliza.Text)
        Assert.Equal(42, CInt(Sql("Select Folio From Series Where id_empresa = 'TPOL1'")))
        Assert.Equal("AGREGAR", Sql("Select Estatus From PolizasCaptura Where Poliza = @p0", Clave))

        Renglon("1101.01", "100", Nothing)
        Boton(F, "CmdNuevo").PerformClick()
        Renglon("2101.01", Nothing, "60")
        Boton(F, "CmdNuevo").PerformClick()
        Assert.Equal("(2) 40.00", F.TxtDescuadre.Text)
        Assert.Equal(System.Drawing.Color.LightPink, F.TxtDescuadre.BackColor)
        Assert.Equal("CAJA GENERAL", F.Grid.Rows(0).Cells("ColNombre").Value)
        Assert.Equal("PAGO A PROVEEDOR", F.Grid.Rows(1).Cells("ColConcepto").Value)

        F.Grid.CurrentCell = F.Grid.Rows(1).Cells(1)
        Renglon(Nothing, Nothing, "100")
        Boton(F, "CmdModificar").PerformClick()
        Assert.Equal("(2) 0.00", F.TxtDescuadre.Text)
        Assert.Equal(System.Drawing.Color.White, F.TxtDescuadre.BackColor)

        Dim Visto As String = ""
        Renglon(Nothing, Nothing, Nothing, Sub(D) Visto = D.TxtCuenta.Text & " " & D.TxtHaber.Text & " " & D.TxtCuenta.Enabled)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.Grid, {New DataGridViewCellEventArgs(0, 1)})
        Assert.Equal("2101.01 100.00 False", Visto)

        F.Grid.CurrentCell = F.Grid.Rows(0).Cells(1)
        Renglon(Nothing, Nothing, Nothing)
        Responder(DialogResult.Yes)
        Boton(F, "CmdEliminar").PerformClick()
        Assert.Equal(1, F.Grid.Rows.Count)
        Assert.Equal("(1) -100.00", F.TxtDescuadre.Text)
        Assert.Equal("1 0.00 100.00", Sql("Select Renglones || ' ' || Debe || ' ' || Haber From PolizasCaptura Where Poliza = @p0", Clave))

        Boton(F, "CmdSalir").PerformClick()
        Assert.True(F.IsDisposed)
    End Sub
    <Fact>
    Public Sub ModificaYEliminaUnaPolizaEnCaptura()
        Datos()
        Dim Clave = "TPOL1--20240131-D-000007"
        Sql("Insert Into PolizasCaptura (Id_Empresa, Fecha, Serie, Numero, Poliza, Periodo, Renglones, Concepto, Debe, Estatus) " &
            "Values ('TPOL1', '2024-01-31', 'D', 7, @p0, '202401', 1, 'VIEJO', 50, 'AGREGAR')", Clave)
        Sql("Insert Into PolizasCapturaDet (Id_Empresa, Id_Sucursal, Fecha, Serie, Numero, Poliza, Renglon, Periodo, id_cuentactb, NomCuenta, Debe) " &
            "Values ('TPOL1', '01', '2024-01-31', 'D', 7, @p0, 1, '202401', '1101.01', 'CAJA GENERAL', 50)", Clave)
        Dim Mdi = Inicio("TPOL1")

        ' Sin cambiar fecha, serie ni folio: el encabezado se modifica en su lugar.
        ClaveAlPedir(Clave)
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaModificar)
        Assert.Equal("VIEJO", F.TxtConcepto.Text)
        Assert.Equal("000007", F.TxtFolioPoliza.Text)
        Assert.Equal("(1) 50.00", F.TxtDebe.Text)
        F.TxtConcepto.Text = "NUEVO"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        Assert.Equal("NUEVO", Sql("Select Concepto From PolizasCaptura Where Poliza = @p0", Clave))
        Boton(F, "CmdSalir").PerformClick()

        ' Otro folio: la póliza y sus renglones pasan a la clave nueva.
        ClaveAlPedir(Clave)
        F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaModificar)
        F.TxtFolioPoliza.Text = "000008"
        Responder(DialogResult.OK)
        Boton(F, "CmdAceptar").PerformClick()
        Dim Nueva = "TPOL1--20240131-D-000008"
        Assert.Equal(Nueva, F.TxtPoliza.Text)
        Assert.Contains("se ha reemplazado por la poliza 'D-000008 del 31/01/2024'", Mensajes.Last())
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCaptura Where Poliza = @p0", Clave)))
        Assert.Equal("NUEVO", Sql("Select Concepto From PolizasCaptura Where Poliza = @p0", Nueva))
        Assert.Equal(8, CInt(Sql("Select Numero From PolizasCapturaDet Where Poliza = @p0", Nueva)))
        Boton(F, "CmdSalir").PerformClick()

        ClaveAlPedir(Nueva)
        F = AbrirDesdeMenu(Of frmCtbPoliza)(Mdi.MnuPolizaEliminar)
        Assert.False(F.TxtConcepto.Enabled)
        Responder(DialogResult.Yes)
        Boton(F, "CmdAceptar").PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCapturaDet Where Id_Empresa = 'TPOL1'")))
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCaptura Where Id_Empresa = 'TPOL1'")))
    End Sub

    <Fact>
    Public Sub LasRevisionesNoGrabanYCancelarCierra()
        Datos()
        Dim F = AbrirDesdeMenu(Of frmCtbPoliza)(Inicio("TPOL1").MnuPolizaNueva)
        ' Al salir del combo de la empresa equivocada, su LostFocus vuelve a avisar.
        Responder(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        F.CmbEmpresa.Text = "TPOLX"
        Boton(F, "CmdAceptar").PerformClick()
        F.CmbEmpresa.Text = "TPOL1"
        F.CmbSerie.Text = "X"
        Boton(F, "CmdAceptar").PerformClick()
        F.CmbSerie.Text = "D"
        Boton(F, "CmdAceptar").PerformClick()
        Boton(F, "CmdCancela").PerformClick()
        Assert.StartsWith("La empresa especificada no se localizo", Mensajes(0))
        Assert.Contains(Mensajes, Function(m) m.StartsWith("La serie de polizas especificada no se localizo"))
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Debe escribir algún concepto"))
        Assert.Equal("Accion Cancelada", Mensajes.Last())
        Assert.True(F.IsDisposed)
        Assert.Equal(0, CInt(Sql("Select Count(*) From PolizasCaptura Where Id_Empresa Like 'TPOL%'")))
        Assert.Equal(41, CInt(Sql("Select Folio From Series Where id_empresa = 'TPOL1'")))
    End Sub
End Class
