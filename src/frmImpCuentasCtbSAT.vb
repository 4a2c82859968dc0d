''' <summary>
''' Imports a chart of SAT accounts from an Excel workbook into the CuentasCtbSat table, with a
''' preview grid in between. Browsing for a file opens it through Excel interop only to list its
''' sheets in CmbNombreHoja. CmdCargarCuentas then checks the path, extension and sheet, and calls
''' CargaCatalogoCuentasSAT, which copies columns A to C from row 2 down into Grid, indented by
''' level. CmdImportarCuentas deletes the previous catalog and inserts every grid row under one
''' transaction on Glb_cnnServer, committing only if each insert succeeds. Buttons are toggled so
''' that import is enabled only after a load that read at least one row.
''' </summary>
Public Class frmImpCuentasCtbSAT
    ''' <summary>
    ''' Set to 1 when a sheet loop finds something: any sheet while browsing, or the named sheet
    ''' while loading. A value of 0 means nothing was found.
    ''' </summary>
    Dim Control As Integer
    Dim NombreHoja As String
    ''' <summary>
    ''' Current Excel row during a load. It starts at 2 and ends on the blank row that stopped the
    ''' loop, and the import progress label also shows this value.
    ''' </summary>
    Dim Contador  As Integer
    Dim VarCondicion As String
    ''' <summary>
    ''' True once a load has read at least one non-blank row. It decides which of the two buttons is
    ''' enabled after the load.
    ''' </summary>
    Dim Correcto As Boolean
    Dim Nivel As String
    Dim Cuenta As String
    Dim Nombre As String
    ''' <summary>
    ''' Import transaction, kept at form level so the L0 handler in CmdImportarCuentas_Click can
    ''' roll it back. It is set to Nothing after each commit or rollback.
    ''' </summary>
    Dim Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' Centers the level column and sets a bold 8.25 pt Arial font for all cells. It runs once,
    ''' from the Load handler.
    ''' </summary>
    Private Sub FormateaGrid()
        '-----------------------------
        Grid.Columns("ColNivel").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '-----------------------------
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Bold)
        '-----------------------------
    End Sub
    Private Sub BtnBuscarArchivoExcel_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscarArchivoExcel.Click
        '-----------------------
        Dialogo.Title = "Selecciona Archivo .xlsx Para Importar al Servidor "
        Dialogo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dialogo.ValidateNames = True
        Dialogo.CheckFileExists = True
        Dialogo.CheckPathExists = True
        Dialogo.DefaultExt = ".xlsx"
        ' Because a file name is preset, cancelling the dialog leaves FileName non-empty. The
        ' File.Exists check below is what clears the path and sheet when no existing file is
        ' chosen.
        Dialogo.FileName = "Articulos.xlsx"
        Dialogo.DefaultExt = ".xlsx"
        Dialogo.Filter = "File Excel 2007-2013 |*.xlsx|File Excel 2000-2003 |*.xls"
        Dialogo.ShowDialog()
        If Dialogo.FileName <> "" Then
            TxtDirectorio.Text = Trim(Dialogo.FileName)
        Else
            TxtDirectorio.Text = ""
            CmbNombreHoja.Text = ""
        End If
        If Not System.IO.File.Exists(TxtDirectorio.Text) Then
            TxtDirectorio.Text = ""
            CmbNombreHoja.Text = ""
            Exit Sub
        End If
        '-----------------------
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim L As Microsoft.Office.Interop.Excel.Workbook
        '---------------------------------------------------------
        Dim Worksheet As Object
        '---------------------------------------------------------
        L = app.Workbooks.Open(Trim(TxtDirectorio.Text), False, False)
        app.ScreenUpdating = False
        '-----------------------------------------------------------
        Grid.Rows.Clear()
        '-----------------------------------------------------------------------------------------
        ' 211e-10-29 Nombre Hoja a Buscar
        '-----------------------------------------------------------------------------------------
        NombreHoja = Trim(CmbNombreHoja.Text)
        ' Control becomes 1 if the workbook has at least one sheet. In that case the first sheet
        ' is preselected and loading is enabled.
        Control = 0
        CmbNombreHoja.Items.Clear()
        '-----------------------------------------------------------------------------------------
        For Each Worksheet In L.Sheets
            '-------------------------------
            CmbNombreHoja.Items.Add(Worksheet.name)
            '-------------------------------
            Control = 1
        Next
        '-----------------------------------------
        If Control = 0 Then
            MsgBox("La hoja especificada : " & Trim(NombreHoja) & " no existe en el Archivo de Excel")
            Exit Sub
        End If
        '-----------------------------------------
        L.Close(False)
        '-----------------------------------------
        app.Quit()
        '-----------------------------------------
        If Not CmbNombreHoja.Items.Count < 1 Then
            CmbNombreHoja.SelectedIndex = 0
            CmdCargarCuentas.Enabled = True
        End If
        '-----------------------------------------
    End Sub

    Private Sub frmImpCuentasCtbSAT_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FormateaGrid()
    End Sub

    Private Sub frmImpCuentasCtbSAT_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Errors from the height assignment are ignored, for example when the form is shorter than
        ' FrameImportacion plus 40 pixels, so resizing never raises.
        On Error Resume Next
        '----------------------------------------
        SsTab.Height = Height - FrameImportacion.Height - 40
        '----------------------------------------
    End Sub
    Private Sub CmdCargarCuentas_Click(sender As Object, e As EventArgs) Handles CmdCargarCuentas.Click
        ' The overwrite prompt appears only when the grid already holds rows. An empty grid loads
        ' without asking.
        If Grid.Rows.Count < 1 Then
        Else
            If MsgBox("Atencion ¡¡¡ Si carga un archivo de excel se limpiara los Articulos editados en el Grid Actualmente, seguro que Desea Continuar ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Atencion Articulos en el Grid") = MsgBoxResult.No Then Exit Sub
        End If
        If Trim(TxtDirectorio.Text) = "" Then
            MsgBox("Especifica la Ruta del Archivo de Excel (.xls) o (.xlsx) que Deseas importar", MsgBoxStyle.Critical, "Formato de Archivo Incorrecto")
            Exit Sub
        End If
        '-----------------------------------------------------------------------------------------------------
        If Not Trim(Microsoft.VisualBasic.LCase(Mid(Trim(TxtDirectorio.Text), Len(Trim(TxtDirectorio.Text)) - 3, 4))) = ".xls" Then
            If Not Trim(Microsoft.VisualBasic.LCase(Mid(Trim(TxtDirectorio.Text), Len(Trim(TxtDirectorio.Text)) - 4, 5))) = ".xlsx" Then
                MsgBox("El Formato de Archivo es Incorrecto, Verifica Que El Archivo Seleccionado Sea Un Documento de Excel  (.xls) o (.xlsx)", MsgBoxStyle.Critical, "Formato de Archivo Incorrecto")
                Exit Sub
            End If
        End If
        '------------------------------------------------------------------------------------------------------
        If Len(Trim(CmbNombreHoja.Text)) <= 0 Then
            MsgBox("El Nombre de la Hoja del Archivo es Incorrecta, Verifica Nombre de Hoja Correcto", MsgBoxStyle.Critical, "Nombre Hoja Incorrecto")
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------
        Dim NombreArchivo As String = Trim(TxtDirectorio.Text)
        '--------------------------------------------------------------------------------------------------
        If Not System.IO.File.Exists(NombreArchivo) Then
            MsgBox("El Archivo : " & Trim(NombreArchivo) & " : Indicado No Existe, Verifica Nombre y Ruta Incorrectos", MsgBoxStyle.Critical, "Archivo No Existente")
            Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------
        CargaCatalogoCuentasSAT()
    End Sub
    ''' <summary>
    ''' Reopens the workbook chosen at browse time and confirms the selected sheet exists. It then
    ''' copies rows into Grid until the first row whose column A is blank.
    ''' </summary>
    Private Sub CargaCatalogoCuentasSAT()
        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim L As Microsoft.Office.Interop.Excel.Workbook
        '---------------------------------------------------------
        Dim Worksheet As Object
        '---------------------------------------------------------
        L = app.Workbooks.Open(Trim(TxtDirectorio.Text), False, False)
        app.ScreenUpdating = False
        '-----------------------------------------------------------
        Grid.Rows.Clear()
        '-----------------------------------------------------------------------------------------
        ' 211e-10-29 Nombre Hoja a Buscar
        '-----------------------------------------------------------------------------------------
        NombreHoja = Trim(CmbNombreHoja.Text)
        Control = 0
        '-----------------------------------------------------------------------------------------
        For Each Worksheet In L.Sheets
            ' The sheet is matched by exact string comparison against the trimmed combo text.
            If Worksheet.Name = Trim(NombreHoja) Then
                Control = 1
            End If
        Next
        '-----------------------------------------
        If Control = 0 Then
            MsgBox("La hoja especificada : " & Trim(NombreHoja) & " no existe en el Archivo de Excel")
            ' On a missing sheet, the workbook is closed and Excel is quit before leaving.
            L.Close(False)
            app.Quit()
            Exit Sub
        End If
        '--------------------------------------------------------------------
        Contador = 2
        Correcto = False
        VarCondicion = UCase(L.Worksheets(NombreHoja).Cells(Contador, 1).Value)
        CmdImportarCuentas.Enabled = False
        '---------------------------------------
        Me.Cursor = Cursors.WaitCursor
        Barra.Value = 0
        '---------------------------------------
        Do While Len(Trim(VarCondicion)) > 0
            ' Re-reads column A of the current row on each pass. When it is blank, the If is
            ' skipped and Contador is not advanced, so the While test ends the loop on that blank
            ' row.
            VarCondicion = UCase(L.Worksheets(Trim(NombreHoja)).Cells(Contador, 1).text)
            If Len(Trim(VarCondicion)) > 0 Then
                Correcto = True
                Nivel = Trim(L.Worksheets(Trim(NombreHoja)).Cells(Contador, 1).text)
                '---------------------------------
                Dim Separador As String = ""
                Dim Separador2 As String = ""
                '---------------------------------
                If Valor(Nivel) >= 1 Then
                    For X As Decimal = 1 To Valor(Nivel)
                        Separador += "    "
                        Separador2 += "  "
                    Next
                End If
                '---------------------------------
                Cuenta = Separador2 & Trim(Mid(Trim(L.Worksheets(Trim(NombreHoja)).Cells(Contador, 2).text), 1, 12))
                Nombre = Separador & Trim(Mid(L.Worksheets(Trim(NombreHoja)).Cells(Contador, 3).text, 1, 200))
                Grid.Rows.Add(Trim(Nivel), Cuenta, Nombre)
                '------------------------------ Marcar Renglon Como Grupo
                If Valor(Nivel) = "0" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Blue
                End If
                '------------------------------
                lblProgreso.Text = My.Application.Info.ProductName & " ( Cargando Registros : " & Contador & " ) "
                lblProgreso.Refresh()
                '------------------------------
                Contador += 1
                '------------------------------
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
                '------------------------------
            End If
        Loop
        '--------------------------------------------------------------------
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        '--------------------------------------------------------------------
        L.Close(False)
        '--------------------------------------------------------------------
        app.Quit()
        ' After a load that read rows, loading is disabled so the import runs against what is
        ' shown. A load that found no rows re-enables loading and keeps import off.
        If Correcto Then
            CmdCargarCuentas.Enabled = False
            CmdImportarCuentas.Enabled = True
        Else
            CmdCargarCuentas.Enabled = True
            CmdImportarCuentas.Enabled = False
        End If
        '--------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Offers to replace an existing catalog, then inserts every grid row. Errors after On Error
    ''' jump to L0, which resets the cursor, shows the message and rolls back an open transaction.
    ''' </summary>
    Private Sub CmdImportarCuentas_Click(sender As Object, e As EventArgs) Handles CmdImportarCuentas.Click
        '----------------------------------------------------
        If VOficina.NumeroCuentasCatalogoSAT() >= 1 Then
            If MsgBox("El Catalogo del SAT ya tiene Cuentas , deseas Remplazarlo ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Remplazar Catalogo de Cuentas del SAT") = MsgBoxResult.Yes Then
                ' El catalogo anterior se borra dentro de la transaccion de la importacion.
            Else
                Exit Sub
            End If
        End If
        '----------------------------------------------------
        If MsgBox("Desea Importar el Catalogo del SAT al Sistema Contable", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar Cambios") = vbYes Then
            On Error GoTo L0
            '-----------------------------------
            Me.Cursor = Cursors.WaitCursor
            '-----------------------------------
            NetVariables.InsertaCatalogoSATTodos = True
            ' One transaction covers the delete of the old catalog and all inserts. The table
            ' therefore either gets the full grid or keeps its previous content.
            Transa = Glb_cnnServer.BeginTransaction
            EliminaCatalogoSatAnterior(Transa)
            NetVariables.Fila = 0
            '----------------------------------------------------------------------
            While NetVariables.Fila < Grid.Rows.Count
                '--------------------------------------------------------
                Nivel = Trim(Grid.Rows(NetVariables.Fila).Cells("ColNivel").Value.ToString)
                Cuenta = Trim(Grid.Rows(NetVariables.Fila).Cells("ColCuenta").Value.ToString)
                Nombre = Trim(Grid.Rows(NetVariables.Fila).Cells("ColNombre").Value.ToString)
                '--------------------------------------------------------
                If InsertaCuentaCtbSAT(Nivel, Cuenta, Nombre, Transa) Then
                Else
                    NetVariables.InsertaCatalogoSATTodos = False
                    Exit While
                End If
                '-----------------------------------
                lblProgreso.Text = My.Application.Info.ProductName & " ( Importando Cuentas Contables : " & Contador & " ) "
                lblProgreso.Refresh()
                '-----------------------------------
                NetVariables.Fila += 1
                '-----------------------------------
            End While
            '----------------------------------------------------------------------
            If NetVariables.InsertaCatalogoSATTodos = True Then
                '---------------------------------------------------------------
                Me.Cursor = Cursors.Default
                '-------------------------------------------------------------
                Transa.Commit()
                ' Clearing the reference stops the L0 handler from rolling back a committed
                ' transaction if a later step fails.
                Transa = Nothing
                MsgBox("El Catalogo de Cuentas del SAT se Importo Correctamente", vbInformation, "Columnas Actualizadas")
                ' After a successful import, the grid and path are cleared and both buttons
                ' disabled, so a new browse is needed before another load.
                Grid.Rows.Clear()
                TxtDirectorio.Text = ""
                CmdCargarCuentas.Enabled = False
                CmdImportarCuentas.Enabled = False
            Else
                '---------------------
                Me.Cursor = Cursors.Default
                '---------------------------------------------------------------
                Transa.Rollback()
                Transa = Nothing
                MsgBox(Err.Description, vbCritical, "Error al Importar Catalogo del SAT")
                '---------------------------------------------------------------
                Exit Sub
            End If
        End If
        '----------------------------------------------------
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( ActualizarColumnas )")
        ' The transaction may not exist if the error happened before BeginTransaction or after the
        ' reference was cleared.
        If Not Transa Is Nothing Then
            Transa.Rollback()
            Transa = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Inserts one account row with parameterised values inside the caller's transaction. It
    ''' returns True on success; on any error it shows the message and returns False, leaving the
    ''' rollback to the caller.
    ''' </summary>
    Private Function InsertaCuentaCtbSAT(ByVal Nivel As String, _
    ByVal Cuenta As String, _
    ByVal Nombre As String, ByVal Transa As SqlClient.SqlTransaction) As Boolean
        '----------------------------------------------------------------------
        On Error GoTo L0
        '----------------------------------------------------------------------
        Dim SQL As String = ""
        '---------------------------------------------
        SQL += " Insert into   "
        SQL += " CuentasCtbSat "
        SQL += " (Nivel,   "
        SQL += " Cuenta,   "
        SQL += " Nombre)   "
        SQL += " Values(   "
        '-----------------------------------------------------------------------
        SQL += " @Nivel,    "
        SQL += " @Cuenta,   "
        SQL += " @Nombre)   "
        '-----------------------------------------------------------------------
        Dim Consulta As New SqlClient.SqlCommand(SQL, Glb_cnnServer, Transa)
        Consulta.Parameters.AddWithValue("@Nivel", Trim(Nivel))
        Consulta.Parameters.AddWithValue("@Cuenta", Trim(Cuenta))
        Consulta.Parameters.AddWithValue("@Nombre", Trim(Nombre))
        Consulta.ExecuteNonQuery()
        '-----------------------------------------------------------------------
        Return True
L0:     Consulta = Nothing
        '----------------------------
        InsertaCuentaCtbSAT = False
        MsgBox(Err.Description, vbCritical, "Error ( InsertaCuentaCtbSAT )")
End Function

    ''' <summary>
    ''' Closes the form; grid rows that were loaded but not imported are not stored.
    ''' </summary>
    Private Sub CmdRegresar_Click(sender As System.Object, e As System.EventArgs) Handles CmdRegresar.Click
        Close()
    End Sub

    Private Sub Grid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
End Class
