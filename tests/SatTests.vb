''' <summary>
''' Reorganización de afectabilidad y de niveles del catálogo de cuentas, códigos agrupadores del
''' SAT e importación de su catálogo, sobre la empresa de prueba TSAT1. CuentasCtbSAT es de todas
''' las empresas: la importación lleva el catálogo que había y la prueba lo deja como estaba.
''' </summary>
Public Class SatTests
    Implements IDisposable

    'Las cuentas del SAT de estas pruebas no se quedan en el catálogo que comparten todas.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes only rows whose Nombre starts with "TSAT ", the prefix that every insert in this
        ' class uses, so the rest of the shared catalog stays. xUnit disposes the class instance
        ' after each test, so this runs after every test, including failed ones.
        Sql("Delete From CuentasCtbSAT Where Nombre Like 'TSAT %'")
    End Sub

    'Catálogo de TSAT1: 5101 (mayor, guardada afectable), 5101.01, 5101.01.001 (nivel 2 guardado,
    'no afectable, sin código del SAT), 6101 (mayor sin subcuentas, no afectable, código 999 que no
    'está en el catálogo del SAT); en el catálogo del SAT, 998 y 998.01.
    Private Shared Sub CatalogoPrueba()
        Limpiar()
        ' Clearing the test rows before inserting keeps the setup repeatable, so 998 and 998.01
        ' appear exactly once even if an earlier run left rows behind.
        Sql("Delete From CuentasCtbSAT Where Nombre Like 'TSAT %'")
        Sql("Insert Into CuentasCtbSAT (Nivel, Cuenta, Nombre) Values (1, '998', 'TSAT BANCOS')")
        Sql("Insert Into CuentasCtbSAT (Nivel, Cuenta, Nombre) Values (2, '998.01', 'TSAT BANCOS NACIONALES')")
        ' The company's accounts go first and then the company row, so every test starts from the
        ' same four accounts.
        Sql("Delete From CuentasCtb Where id_empresa = 'TSAT1'")
        Sql("Delete From Empresas Where Id_Empresa = 'TSAT1'")
        Sql("Insert Into Empresas (Id_Empresa, Nombre, Rfc) Values ('TSAT1', 'PRUEBAS SAT', 'TSA010101AB1')")
        ' Each array is {id_cuenta, id_cuentactb, nivel, afectable, CodigoSAT}. For {"3",
        ' "5101.01.001", "2", "NO", ""} the insert gets id_mayor "5101" (first four characters),
        ' nombre "CUENTA 5101.01.001", nivel 2, afectable NO and an empty code.
        For Each C In {({"1", "5101", "1", "SI", "998"}), ({"2", "5101.01", "2", "SI", "998.01"}), ({"3", "5101.01.001", "2", "NO", ""}), ({"4", "6101", "1", "NO", "999"})}
            Sql("Insert Into CuentasCtb (id_empresa, id_cuenta, id_cuentactb, id_mayor, nombre, nivel, afectable, CodigoSAT) " &
                "Values ('TSAT1', @p0, @p1, @p2, @p3, @p4, @p5, @p6)", C(0), C(1), Left(C(1), 4), "CUENTA " & C(1), C(2), C(3), C(4))
        Next
    End Sub

    'Los botones de estas formas son privados en su diseñador: se pulsan por su nombre.
    Private Shared Function Boton(F As Form, Nombre As String) As Button
        ' GetProperty returns Nothing for a misspelled name, and the GetValue call then throws, so
        ' a wrong button name fails the test here rather than silently skipping the click.
        Return DirectCast(F.GetType().GetProperty(Nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F), Button)
    End Function

    Private Shared Sub Clic(F As Form, Nombre As String)
        Boton(F, Nombre).PerformClick()
    End Sub

    Private Shared Function Filas(Grid As DataGridView, ParamArray Columnas() As String) As String()
        ' Placeholder new rows are skipped. Each remaining row becomes its chosen cells joined by
        ' "|". The & "" turns Nothing into "", and Trim drops indentation, so callers that check
        ' spacing read the cell directly.
        Return Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", Columnas.Select(Function(c) Trim(r.Cells(c).Value & "")))).ToArray()
    End Function

    Private Shared Function Campo(Columna As String, Cuenta As String) As String
        ' The column name is concatenated into the SQL and the account is passed as @p0. A missing
        ' value comes back as "".
        Return Trim(Sql("Select " & Columna & " From CuentasCtb Where id_empresa = 'TSAT1' And id_cuentactb = @p0", Cuenta) & "")
    End Function

    <Fact>
    Public Sub ReorgAfect_ListaLaAfectabilidadGuardadaYLaDeducidaConSusFiltros()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorgAfect)(Inicio("TSAT1").MnuCtbReorgAfect)
        Clic(F, "cmdRefrescar")
        ' Columns are account, stored afectable, deduced afectable and result. Only leaf accounts
        ' deduce SI: 5101 has 5101.01 under it, so it deduces NO against a stored SI. 5101.01.001
        ' and 6101 have nothing under them, so they deduce SI against a stored NO. All four
        ' differ.
        Assert.Equal({"5101|SI|NO|DIFIERE", "5101.01|SI|NO|DIFIERE", "5101.01.001|NO|SI|DIFIERE", "6101|NO|SI|DIFIERE"},
                     Filas(F.Grid, "ColCuentaCtb", "ColAfectable", "ColActual", "ColResultado"))
        ' The raw cell is read because Filas trims. The expected name keeps two leading spaces.
        Assert.Equal("  CUENTA 5101.01.001", F.Grid.Rows(2).Cells("ColNombreCuentaCtb").Value)
        ' With 5101.01 now stored as NO it matches its deduction, which leaves it out once only
        ' differing rows are shown.
        Sql("Update CuentasCtb Set afectable = 'NO' Where id_empresa = 'TSAT1' And id_cuentactb = '5101.01'")
        F.TxtMayor.Text = "5101"
        F.ChkDifiere.Checked = True
        Clic(F, "cmdRefrescar")
        Assert.Equal({"5101", "5101.01.001"}, Filas(F.Grid, "ColCuentaCtb"))
        ' The caption counts the 3 accounts under mayor 5101 before the differ filter, and the 2
        ' of them that still differ.
        Assert.Contains("De 3 Cuentas, 2 difieren", F.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgAfect_ReescribeSoloLasQueDifierenEnElGrid()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorgAfect)(Inicio("TSAT1").MnuCtbReorgAfect)
        F.TxtMayor.Text = "5101"
        Clic(F, "cmdRefrescar")
        ' Two dialog answers, Yes and then OK. The assertion below reads the second entry of
        ' Mensajes.
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnReorganizarCuentas")
        Assert.Contains("Se actualizaron : 3 Cuentas", Mensajes(1))
        ' Only the three grid rows under mayor 5101 are rewritten to their deduced value (NO, NO,
        ' SI). 6101 also differs but keeps NO because the mayor filter left it out of the grid.
        Assert.Equal({"NO", "NO", "SI", "NO"}, {"5101", "5101.01", "5101.01.001", "6101"}.Select(Function(c) Campo("afectable", c)))
        Assert.Equal({"OK", "OK", "OK"}, Filas(F.Grid, "ColResultado"))
        ' The stored column in the grid is refreshed to the written value, not just the result
        ' column.
        Assert.Equal("NO", F.Grid.Rows(0).Cells("ColAfectable").Value)
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgAfect_ExportaElGridYSale()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorgAfect)(Inicio("TSAT1").MnuCtbReorgAfect)
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        ' The file path is whatever follows the first ": " in the second message, so this depends
        ' on that message shape.
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Using Libro As New ClosedXML.Excel.XLWorkbook(Archivo)
            ' Row 4 holds the third grid row (5101.01.001), so grid row n lands on worksheet row
            ' n+1.
            Assert.Equal("5101.01.001", Libro.Worksheet(1).Cell(4, 2).GetString())
        End Using
        Clic(F, "CmdSalir")
        ' The exit button must close the form. A modeless form closed this way is disposed.
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub ReorgNiveles_ListaElNivelGuardadoYElDelCodigoConSusFiltros()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorganizarNiveles)(Inicio("TSAT1").MnuCtbReorganizarNiveles)
        Clic(F, "cmdRefrescar")
        ' The deduced level is the count of dot-separated segments: 5101.01.001 has three segments
        ' against a stored 2, so it is the only DIFIERE.
        Assert.Equal({"5101|1|1|OK", "5101.01|2|2|OK", "5101.01.001|2|3|DIFIERE", "6101|1|1|OK"},
                     Filas(F.Grid, "ColCuentaCtb", "ColNivel", "ColNivelNew", "ColResultado"))
        F.TxtMayor.Text = "6101"
        Clic(F, "cmdRefrescar")
        Assert.Equal({"6101"}, Filas(F.Grid, "ColCuentaCtb"))
        ' An empty mayor means no mayor filter, so the differ filter alone applies and the caption
        ' counts all 4 accounts.
        F.TxtMayor.Text = ""
        F.ChkDifiere.Checked = True
        Clic(F, "cmdRefrescar")
        Assert.Equal({"5101.01.001"}, Filas(F.Grid, "ColCuentaCtb"))
        Assert.Contains("De 4 Cuentas, 1 difieren", F.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgNiveles_ReescribeLasQueDifierenYLasDemasQuedan()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorganizarNiveles)(Inicio("TSAT1").MnuCtbReorganizarNiveles)
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnReorganizarCuentas")
        ' Only 5101.01.001 differed, so one account is written. The next assertion checks that the
        ' other three keep their stored level.
        Assert.Contains("Se actualizaron : 1 Cuentas", Mensajes(1))
        Assert.Equal({"1", "2", "3", "1"}, {"5101", "5101.01", "5101.01.001", "6101"}.Select(Function(c) Campo("nivel", c)))
        ' Skip(2).Take(1) picks the third grid row, whose stored level now equals the deduced 3.
        Assert.Equal({"5101.01.001|3|3|OK"}, Filas(F.Grid, "ColCuentaCtb", "ColNivel", "ColNivelNew", "ColResultado").Skip(2).Take(1))
        F.Close()
    End Sub

    <Fact>
    Public Sub ReorgNiveles_ExportaElGridYSale()
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCtbReorganizarNiveles)(Inicio("TSAT1").MnuCtbReorganizarNiveles)
        Clic(F, "cmdRefrescar")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Using Libro As New ClosedXML.Excel.XLWorkbook(Archivo)
            ' Row 4, column 6 is the result of the third grid row, the one that differs.
            Assert.Equal("DIFIERE", Libro.Worksheet(1).Cell(4, 6).GetString())
        End Using
        Clic(F, "CmdSalir")
        Assert.True(F.IsDisposed)
    End Sub

    'Escribe en la celda del código del SAT del renglón, como el usuario en modo edición.
    Private Shared Sub Escribir(F As frmCuentasCtbCodigoSAT, Renglon As Integer, Texto As String)
        F.Grid.CurrentCell = F.Grid.Rows(Renglon).Cells("ColCodigoSAT")
        ' BeginEdit(True) selects the cell text, so assigning EditingControl.Text replaces it.
        ' EditingControl is Nothing when the grid refuses to edit, so edit mode must be switched
        ' on before calling this.
        F.Grid.BeginEdit(True)
        F.Grid.EditingControl.Text = Texto
        ' EndEdit commits through the grid's usual edit events, so the form reacts as it would to
        ' typing, as the description assertions after each call show.
        F.Grid.EndEdit()
    End Sub

    Private Shared Function AbrirCodigoSAT() As frmCuentasCtbCodigoSAT
        CatalogoPrueba()
        Dim F = AbrirDesdeMenu(Of frmCuentasCtbCodigoSAT)(Inicio("TSAT1").MnuCuentasCtbCodigoSAT)
        ' Every code test starts from a freshly loaded grid of the four test accounts.
        Clic(F, "cmdRefrescar")
        Return F
    End Function

    <Fact>
    Public Sub CodigoSAT_ListaLasCuentasConSuCodigoYCadaFiltro()
        Dim F = AbrirCodigoSAT()
        ' A description comes from the SAT catalog only when the code exists there. An empty code
        ' and the unknown 999 both show "***CUENTA NO EXISTE***". The final "||" is a blank row
        ' that is not the new-row placeholder, so Filas keeps it.
        Assert.Equal({"5101|998|TSAT BANCOS", "5101.01|998.01|TSAT BANCOS NACIONALES", "5101.01.001||***CUENTA NO EXISTE***", "6101|999|***CUENTA NO EXISTE***", "||"},
                     Filas(F.Grid, "ColId_CuentaCtb", "ColCodigoSAT", "ColDescripcion"))
        Assert.Equal(Drawing.Color.LightPink, F.Grid.Rows(3).Cells("ColDescripcion").Style.BackColor)
        ' Marking 6101 as baja gives the baja filter one account to return.
        Sql("Update CuentasCtb Set baja = 'SI' Where id_empresa = 'TSAT1' And id_cuentactb = '6101'")
        ' Sets all four filters, refreshes and returns the listed accounts. The trailing comma in
        ' each expected value comes from the blank row.
        Dim Filtrar = Function(Baja As String, Cuenta As String, Nombre As String, Mostrar As String)
                          F.CboBajaConsulta.Text = Baja : F.txtFiltroCuenta.Text = Cuenta
                          F.txtFiltroNombre.Text = Nombre : F.CboCuentasMostrar.Text = Mostrar
                          Clic(F, "cmdRefrescar")
                          Return String.Join(",", Filas(F.Grid, "ColId_CuentaCtb"))
                      End Function
        Assert.Equal("6101,", Filtrar("SI", "", "", "TODAS"))
        ' "5101." excludes 5101, which has no dot, and 6101 is baja, so only the two subaccounts
        ' remain.
        Assert.Equal("5101.01,5101.01.001,", Filtrar("NO", "5101.", "", "TODAS"))
        Assert.Equal("5101.01.001,", Filtrar("TODAS", "", "01.001", "TODAS"))
        ' 6101 has code 999, which is absent from the SAT catalog, so it falls under DESASIGNADAS.
        ' Only codes found in the catalog count as assigned.
        Assert.Equal("5101,5101.01,", Filtrar("TODAS", "", "", "ASIGNADAS"))
        Assert.Equal("5101.01.001,6101,", Filtrar("TODAS", "", "", "DESASIGNADAS"))
        F.Close()
    End Sub

    <Fact>
    Public Sub CodigoSAT_EditaTecleandoYConLaBusquedaYGuardaTodo()
        Dim F = AbrirCodigoSAT()
        Clic(F, "CmdActivarEdicion")
        Escribir(F, 3, "998.01")
        Assert.Equal("TSAT BANCOS NACIONALES", F.Grid.Rows(3).Cells("ColDescripcion").Value)
        ' 997 is not in the catalog during this test, so the description turns into the not-found
        ' text with a pink background.
        Escribir(F, 1, "997")
        Assert.Equal("***CUENTA NO EXISTE***", F.Grid.Rows(1).Cells("ColDescripcion").Value)
        Assert.Equal(Drawing.Color.LightPink, F.Grid.Rows(1).Cells("ColDescripcion").Style.BackColor)
        'Con el botón "..." y con texto que no es número se elige en FrmSelCuentaContableSAT.
        Dim Filtros As New List(Of String)
        For Each Cuenta In {"998", "998.01"}
            Dim C = Cuenta
            ' One handler per selection-form opening, used in order: the first opening picks 998
            ' and the second picks 998.01. Each handler records the filter text and whether every
            ' listed row contains it in its code or name.
            AlAbrir(Of FrmSelCuentaContableSAT)(Sub(D)
                                                     Filtros.Add(D.txtFiltro.Text & ":" & D.Grid.Rows.Cast(Of DataGridViewRow).All(Function(r) (r.Cells("Cuenta").Value & r.Cells("Nombre").Value).Contains(D.txtFiltro.Text)))
                                                     D.Grid.CurrentCell = D.Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Cuenta").Value = C).Cells(0)
                                                     D.CmdAceptar.PerformClick()
                                                 End Sub)
        Next
        F.Grid.CurrentCell = F.Grid.Rows(2).Cells("ColBuscar")
        ' Raises the protected OnCellContentClick for column index 5, row 2, as a click on that
        ' row's "..." cell. CurrentCell is set first so the form's handler sees row 2.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Grid, {New DataGridViewCellEventArgs(5, 2)})
        ' Non-numeric text is not stored as a code. It opens the selection form filtered by that
        ' text, and the second handler picks 998.01 for row 0.
        Escribir(F, 0, "NACIONALES")
        ' The button opening arrives with an empty filter, which every row trivially contains. The
        ' typed opening carries "NACIONALES", and every listed row contains it.
        Assert.Equal({":True", "NACIONALES:True"}, Filtros)
        Assert.Equal({"998.01|TSAT BANCOS NACIONALES", "997|***CUENTA NO EXISTE***", "998|TSAT BANCOS", "998.01|TSAT BANCOS NACIONALES"},
                     Filas(F.Grid, "ColCodigoSAT", "ColDescripcion").Take(4))
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "CmdGuardar")
        Assert.Contains("Se Modificaron Correctemente", Mensajes(1))
        ' Saving keeps 997 although it is not in the SAT catalog, so unknown codes are not
        ' rejected on save.
        Assert.Equal({"998.01", "997", "998", "998.01"}, {"5101", "5101.01", "5101.01.001", "6101"}.Select(Function(c) Campo("CodigoSAT", c)))
        Assert.Equal({"998.01", "997", "998", "998.01", ""}, Filas(F.Grid, "ColCodigoSAT"))
        F.Close()
    End Sub

    <Fact>
    Public Sub CodigoSAT_UnaCuentaQueFallaDeshaceTodoYCancelarDescartaLosCambios()
        Dim F = AbrirCodigoSAT()
        Clic(F, "CmdActivarEdicion")
        Escribir(F, 0, "998.01")
        ' The 13-character code is the value that makes the save fail.
        Escribir(F, 1, "1234567890123")
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "CmdGuardar")
        Assert.Contains("Transaccion Cancelada Por Completo", Mensajes(1))
        Assert.Equal(Cursors.Default, F.Cursor)
        ' Even 5101's valid edit is not written, because the whole transaction is rolled back. The
        ' grid still shows the edit, and the cursor is back to Default after the failure.
        Assert.Equal({"998", "998.01"}, {"5101", "5101.01"}.Select(Function(c) Campo("CodigoSAT", c)))
        Assert.Equal("998.01", F.Grid.Rows(0).Cells("ColCodigoSAT").Value)
        Responder(DialogResult.OK)
        Clic(F, "CmdCancelar")
        ' Cancelling reloads from the database, so the grid returns to the stored codes and the
        ' blank row.
        Assert.Equal({"998", "998.01", "", "999", ""}, Filas(F.Grid, "ColCodigoSAT"))
        Assert.Equal("998", Campo("CodigoSAT", "5101"))
        F.Close()
    End Sub

    <Fact>
    Public Sub CodigoSAT_ExportaElGridYSale()
        Dim F = AbrirCodigoSAT()
        Responder(DialogResult.Yes, DialogResult.OK)
        Clic(F, "BtnExporta_a_Excel")
        Dim Archivo = Mensajes(1).Substring(Mensajes(1).IndexOf(": ") + 2)
        Using Libro As New ClosedXML.Excel.XLWorkbook(Archivo)
            ' Row 3, column 5 is the code of the second grid row (5101.01).
            Assert.Equal("998.01", Libro.Worksheet(1).Cell(3, 5).GetString())
        End Using
        Clic(F, "CmdSalir")
        Assert.True(F.IsDisposed)
    End Sub

    'Libro .xlsx en la carpeta temporal: por hoja, un encabezado y los renglones {Nivel, Cuenta, Nombre}
    '(Nothing deja el renglón en blanco); el nivel numérico va como número y el código como texto.
    Private Shared Function Libro(Nombre As String, ParamArray Hojas() As KeyValuePair(Of String, String()())) As String
        Dim Ruta = IO.Path.Combine(IO.Path.GetTempPath(), Nombre)
        Using L As New ClosedXML.Excel.XLWorkbook()
            For Each H In Hojas
                Dim Hoja = L.Worksheets.Add(H.Key)
                Hoja.Cell(1, 1).Value = "NIVEL" : Hoja.Cell(1, 2).Value = "CODIGO" : Hoja.Cell(1, 3).Value = "NOMBRE"
                For R = 0 To H.Value.Length - 1
                    ' A Nothing entry still uses its row number, so the sheet gets a real gap at
                    ' that position.
                    If H.Value(R) Is Nothing Then Continue For
                    ' Non-numeric levels such as "X" stay as text, which is how a row that cannot
                    ' load is built.
                    If IsNumeric(H.Value(R)(0)) Then Hoja.Cell(R + 2, 1).Value = CDbl(H.Value(R)(0)) Else Hoja.Cell(R + 2, 1).Value = H.Value(R)(0)
                    ' Codes are written as strings, so a code such as 998.10 keeps its trailing
                    ' zero.
                    Hoja.Cell(R + 2, 2).Value = H.Value(R)(1)
                    Hoja.Cell(R + 2, 3).Value = H.Value(R)(2)
                Next
            Next
            L.SaveAs(Ruta)
        End Using
        Return Ruta
    End Function

    Private Shared Function Hoja(Nombre As String, ParamArray Renglones As String()()) As KeyValuePair(Of String, String()())
        ' Called with no rows, this yields a sheet holding only the header, used as "Vacia".
        Return New KeyValuePair(Of String, String()())(Nombre, Renglones)
    End Function

    'Elige el archivo en el diálogo de apertura que abre el botón de buscar; pulsa Open mientras el
    'diálogo siga abierto (Mono puede no haber terminado de llenarlo la primera vez).
    Private Shared Sub ElegirArchivo(F As frmImpCuentasCtbSAT, Ruta As String)
        'El diálogo empieza en el Escritorio, que en una máquina sin sesión gráfica no existe.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim Reloj As New Timer With {.Interval = 300}
        AddHandler Reloj.Tick, Sub()
                                   ' The dialog is found by type name among the open forms that
                                   ' are visible.
                                   Dim D = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                                   ' The file-name combo is the .xlsx one that is not the filter
                                   ' combo. Until it is filled, Nombre is Nothing and the tick
                                   ' exits so the next tick can retry.
                                   Dim Nombre = D?.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text.EndsWith(".xlsx") AndAlso Not c.Text.StartsWith("File Excel"))
                                   If Nombre Is Nothing Then Exit Sub
                                   Nombre.Text = Ruta
                                   D.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                               End Sub
        Reloj.Start()
        ' The search click returns only after the dialog closes, so the timer must be running
        ' before it and is stopped right after.
        F.BtnBuscarArchivoExcel.PerformClick()
        Reloj.Stop()
    End Sub

    'El catálogo del SAT como "Nivel|Cuenta|Nombre", ordenado, sin los renglones de estas pruebas.
    Private Shared Function CatalogoSAT(Optional ConLosDePrueba As Boolean = False) As List(Of String)
        Dim Dt As New DataTable
        ' Reads the whole shared catalog with the application's connection string, not just rows
        ' tied to TSAT1.
        Using Da As New SqlClient.SqlDataAdapter("Select Nivel, Cuenta, Nombre From CuentasCtbSAT", elraVia.My.MySettings.Default.CadenaConexion)
            Da.Fill(Dt)
        End Using
        ' Example: "1|998|TSAT BANCOS" is dropped unless ConLosDePrueba is True. The ordinal sort
        ' makes comparisons independent of database order and culture.
        Return Dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & "|" & r(1) & "|" & r(2))).
            Where(Function(x) ConLosDePrueba OrElse Not x.Contains("|TSAT ")).OrderBy(Function(x) x, StringComparer.Ordinal).ToList()
    End Function

    ''' <summary>
    ''' A level 0 row with an empty code, a level 1 row and a level 2 row. The 998 row matches one
    ''' of the setup's inserts.
    ''' </summary>
    Private Shared ReadOnly Nuevas As String()() = {({"0", "", "TSAT ACTIVO"}), ({"1", "998", "TSAT BANCOS"}), ({"2", "998.10", "TSAT BANCOS EXTRANJEROS"})}

    <Fact>
    Public Sub ImportaSAT_EligeElLibroYListaSusHojas()
        Limpiar()
        Dim F = AbrirDesdeMenu(Of frmImpCuentasCtbSAT)(Inicio("TSAT1").MnuImpCuentasCtbSAT)
        ElegirArchivo(F, Libro("tsat_a.xlsx", Hoja("Catalogo", Nuevas), Hoja("Vacia")))
        ' Sheets are listed in workbook order and the first is preselected. Choosing another file
        ' replaces the list.
        Assert.Equal({"Catalogo", "Vacia"}, F.CmbNombreHoja.Items.Cast(Of String))
        Assert.Equal("Catalogo", F.CmbNombreHoja.Text)
        ElegirArchivo(F, Libro("tsat_b.xlsx", Hoja("Hoja1", Nuevas)))
        Assert.Equal({"Hoja1"}, F.CmbNombreHoja.Items.Cast(Of String))
        Assert.True(Boton(F, "CmdCargarCuentas").Enabled)
        F.Close()
    End Sub

    <Fact>
    Public Sub ImportaSAT_CargaLaHojaHastaElPrimerRenglonEnBlanco()
        Limpiar()
        Dim F = AbrirDesdeMenu(Of frmImpCuentasCtbSAT)(Inicio("TSAT1").MnuImpCuentasCtbSAT)
        Dim Ruta = Libro("tsat_c.xlsx", Hoja("Catalogo", Nuevas(0), Nuevas(1), Nuevas(2), Nothing, ({"1", "997", "TSAT DESPUES"})), Hoja("Vacia"))
        ElegirArchivo(F, Ruta)
        Clic(F, "CmdCargarCuentas")
        ' The blank fourth row stops loading, so 997 is never read. Indentation grows with level:
        ' the code gets two spaces per level and the name four, e.g. level 2 gives "    998.10".
        Assert.Equal({"0||TSAT ACTIVO", "1|  998|    TSAT BANCOS", "2|    998.10|        TSAT BANCOS EXTRANJEROS"},
                     F.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
        ' The level 0 row is shaded LightCyan.
        Assert.Equal(Drawing.Color.LightCyan, F.Grid.Rows(0).DefaultCellStyle.BackColor)
        Assert.True(Boton(F, "CmdImportarCuentas").Enabled)
        'Una hoja sin renglones no deja importar, aunque antes se haya cargado otra.
        ElegirArchivo(F, Ruta)
        F.CmbNombreHoja.Text = "Vacia"
        Clic(F, "CmdCargarCuentas")
        ' Loading the empty sheet clears the grid and disables import, even after a successful
        ' load.
        Assert.Equal(0, F.Grid.Rows.Count)
        Assert.False(Boton(F, "CmdImportarCuentas").Enabled)
        F.Close()
    End Sub

    <Fact>
    Public Sub ImportaSAT_ReemplazaElCatalogoEnUnaTransaccionYUnRenglonQueFallaDeshaceTodo()
        CatalogoPrueba()
        Sql("Insert Into CuentasCtbSAT (Nivel, Cuenta, Nombre) Values (1, '997', 'TSAT VIEJA')")
        'El libro trae el catálogo que había (el que usan las demás pruebas) más las cuentas nuevas.
        Dim Antes = CatalogoSAT()
        ' Antes omits TSAT rows, so the workbook carries the non-test catalog plus Nuevas, and
        ' neither "TSAT VIEJA" nor the setup's 998.01 is in it.
        Dim Hojas = Antes.Select(Function(x) x.Split("|"c)).Concat(Nuevas).ToArray()
        Try
            Dim F = AbrirDesdeMenu(Of frmImpCuentasCtbSAT)(Inicio("TSAT1").MnuImpCuentasCtbSAT)
            ElegirArchivo(F, Libro("tsat_d.xlsx", Hoja("Catalogo", Hojas)))
            Clic(F, "CmdCargarCuentas")
            Responder(DialogResult.Yes, DialogResult.No)
            Clic(F, "CmdImportarCuentas")
            ' Answering No to the second question leaves the catalog untouched.
            Assert.Equal("TSAT VIEJA", Trim(Sql("Select Nombre From CuentasCtbSAT Where Cuenta = '997'") & ""))
            Responder(DialogResult.Yes, DialogResult.Yes, DialogResult.OK)
            Clic(F, "CmdImportarCuentas")
            ' Mensajes accumulates across clicks: two entries from the declined attempt and three
            ' from this one, making index 4 the last.
            Assert.Contains("se Importo Correctamente", Mensajes(4))
            Dim Despues = Antes.Concat(Nuevas.Select(Function(x) String.Join("|", x))).OrderBy(Function(x) x, StringComparer.Ordinal).ToList()
            ' After import the catalog equals the workbook exactly: 997 and the setup's 998.01 are
            ' gone, so the import replaces the catalog rather than merging.
            Assert.Equal(Despues, CatalogoSAT(True))
            Assert.Equal(0, F.Grid.Rows.Count)
            'Un segundo libro cuyo primer renglón no entra: no queda nada de él y el catálogo sigue igual.
            ElegirArchivo(F, Libro("tsat_e.xlsx", Hoja("Catalogo", {({"X", "996", "TSAT MALA"})}.Concat(Nuevas).ToArray())))
            Clic(F, "CmdCargarCuentas")
            Responder(DialogResult.Yes, DialogResult.Yes, DialogResult.OK, DialogResult.OK)
            Clic(F, "CmdImportarCuentas")
            Assert.Contains("""X""", Mensajes(7))
            ' Exactly four new messages, indices 5 to 8. Index 7 names the bad value in quotes.
            Assert.Equal(9, Mensajes.Count)
            ' Nothing from the second workbook stays, not even the valid rows after the bad one.
            Assert.Equal(Despues, CatalogoSAT(True))
            Clic(F, "CmdRegresar")
            Assert.True(F.IsDisposed)
        Finally
            ' Runs even when an assertion fails: it drops the test rows and reinserts every
            ' non-test row of Antes that is now missing, leaving the shared catalog as it was.
            Sql("Delete From CuentasCtbSAT Where Nombre Like 'TSAT %'")
            For Each R In Antes.Except(CatalogoSAT()).Select(Function(x) x.Split("|"c))
                Sql("Insert Into CuentasCtbSAT (Nivel, Cuenta, Nombre) Values (@p0, @p1, @p2)", R(0), R(1), R(2))
            Next
        End Try
    End Sub
End Class
