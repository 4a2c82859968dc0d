' Compares each account of the company in NetVariables.Glb_Id_Empresa: the Afectable flag stored
' in Cuentasctb against the value returned by pub_CtbAfectable. It lists the accounts in a grid
' marked OK or DIFIERE and can write the computed value back for the DIFIERE rows. RellenaGrid
' builds its query through EstableceSql and fills the grid row by row. BtnReorganizarCuentas_Click
' then reads the grid rather than the database, calls ActualizaAfectacionCuenta for each DIFIERE
' row and reloads the grid at the end. The TxtMayor filter and the ChkDifiere checkbox decide
' which rows the grid holds, so a reorganization only touches rows currently shown.
Imports System.Data.SqlClient

Public Class frmCtbReorgAfect
    Dim Id_Empresa As String
    Dim Id_Sucursal As String
    Dim Id_Cuenta As String
    Dim I As Long
    ''' <summary>
    ''' Afectable holds the per-row result text, Afectable1 the computed flag and Afectable2 the
    ''' stored flag; RellenaGrid overwrites all three on every row it reads.
    ''' </summary>
    Dim Afectable As String
    Dim Afectable1 As Boolean
    Dim Afectable2 As Boolean
    ''' <summary>
    ''' Number of DIFIERE rows found by the last RellenaGrid run, counted even when ChkDifiere hides
    ''' the OK rows; it is shown in the form title.
    ''' </summary>
    Dim Cuentas As Long

    Private Sub FormateaGrid()

        Grid.Columns("ColEmpresa").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNivel").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColCuentaCtb").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColNombreCuentaCtb").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColAfectable").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColResultado").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColActual").DefaultCellStyle.BackColor = Color.Yellow

        Grid.Columns("ColNivel").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColAfectable").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColActual").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColResultado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)

    End Sub

    Private Sub frmCtbReorgAfect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()
    End Sub

    Private Function EstableceSql() As String
        Dim Sql As String = ""
        Sql = Sql & " Select                "
        Sql = Sql & " id_empresa,           "
        Sql = Sql & " id_sucursal,          "
        Sql = Sql & " id_cuentactb,         "
        Sql = Sql & " nombre,               "
        Sql = Sql & " nivel,                "
        Sql = Sql & " Afectable             "
        Sql = Sql & " From Cuentasctb       "
        Sql = Sql & " Where id_Empresa <> ''"
        Sql = Sql & " And Id_empresa = @id_empresa "

        If Len(Trim(TxtMayor.Text)) > 0 Then
            Sql = Sql & " And id_mayor =  @id_mayor "
        End If

        Sql = Sql & " Order By id_empresa, id_sucursal, id_cuentactb"
        Return (Sql)
    End Function

    ''' <summary>
    ''' Reloads the grid from the database and recomputes the OK or DIFIERE result for every
    ''' account. Any runtime error jumps to L0, which closes the reader and shows the error text
    ''' instead of leaving a partial load silently.
    ''' </summary>
    Public Sub RellenaGrid()

        On Error GoTo L0
        Dim Cmd As New SqlCommand
        Dim RegID As SqlDataReader
        Dim TotReg As String
        Dim Sql As String = EstableceSql()
        Dim TmpNombre As String
        Dim Contador As Object

        Me.Cursor = Cursors.WaitCursor
        Cuentas = 0
        TotReg = 0
        Grid.Rows.Clear()
        Barra.Value = 0

        Cmd.Connection = Glb_cnnServer
        Cmd.CommandText = Sql
        ' The company value is trimmed before it is bound, so stored ids must match without
        ' padding.
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))
        If Len(Trim(TxtMayor.Text)) > 0 Then
            Cmd.Parameters.AddWithValue("@id_mayor", Trim(TxtMayor.Text))
        End If
        RegID = Cmd.ExecuteReader

        If RegID.HasRows = True Then
            Do While RegID.Read
                ' Computed flag for this account, compared below with the stored text.
                Afectable1 = pub_CtbAfectable(Trim(NetVariables.Glb_Id_Empresa), RegID!id_cuentactb)
                ' Only the exact text "SI" counts as affectable. "NO", an empty value or any other
                ' text reads as False, so such a row shows DIFIERE whenever the computed flag is
                ' True.
                If RegID!afectable = "SI" Then
                    Afectable2 = True
                Else
                    Afectable2 = False
                End If
                If Afectable1 <> Afectable2 Then
                    Afectable = "DIFIERE"
                    Cuentas = Cuentas + 1
                Else
                    Afectable = "OK"
                End If

                TmpNombre = ""
                ' Each level above 1 adds two spaces before the name, so the grid reads as an
                ' indented tree. For example, nivel 3 runs the loop for 2 and 3 and prefixes four
                ' spaces.
                If RegID!nivel > 1 Then
                    For Contador = 2 To RegID!nivel
                        TmpNombre = TmpNombre & "  "
                    Next
                End If
                ' Appending "" turns a database null name into an empty string before Trim.
                TmpNombre = TmpNombre & Trim(RegID!nombre & "")

                ' With ChkDifiere checked, only DIFIERE rows are added; the OK rows are still read
                ' and counted in TotReg.
                If ChkDifiere.Checked = True Then
                    If Afectable = "DIFIERE" Then
                        ' Rows.Add fills cells by position, so this value order must follow the
                        ' grid's column order. The sixth value is the computed flag as SI/NO and
                        ' the seventh is the result.
                        Grid.Rows.Add(RegID!id_empresa, _
                                       RegID!id_cuentactb, _
                                       TmpNombre, _
                                       RegID!Nivel, _
                                       RegID!afectable, _
                                       IIf(Afectable1 = True, "SI", "NO"), _
                                       Afectable)

                        If Afectable <> "OK" Then
                            Grid.Rows(Grid.Rows.Count - 1).Cells("ColAfectable").Style.BackColor = Color.LightPink
                            Grid.Rows(Grid.Rows.Count - 1).Cells("ColActual").Style.BackColor = Color.LightPink
                        End If
                    End If
                Else
                    Grid.Rows.Add(RegID!id_empresa, _
                                  RegID!id_cuentactb, _
                                  TmpNombre, _
                                  RegID!Nivel, _
                                  RegID!afectable, _
                                  IIf(Afectable1 = True, "SI", "NO"), _
                                  Afectable)

                    If Afectable <> "OK" Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColAfectable").Style.BackColor = Color.LightPink
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColActual").Style.BackColor = Color.LightPink
                    End If
                End If

                ' Maximum is raised with every row read, so Value never passes it even though the
                ' total count is not known in advance.
                TotReg = TotReg + 1
                Barra.Maximum = TotReg
                Barra.Value = Barra.Value + 1
            Loop
        End If

        ' Forces the bar to full even when there were no rows and the loop never ran.
        Barra.Value = Barra.Maximum
        RegID.Close()
        RegID = Nothing
        Me.Cursor = Cursors.Default
        Me.Text = "Reorganización de Afectabilidad (De " & TotReg & " Cuentas, " & Cuentas & " difieren)"

        Exit Sub

L0:
        Barra.Value = Barra.Maximum
        If Not RegID Is Nothing Then RegID.Close()
        RegID = Nothing
        Cmd = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error (Error al Cargar Grid)")

    End Sub

    ''' <summary>
    ''' Returns the number of rows the update changed, which is 0 when no account matches the
    ''' company and cuenta pair. The caller treats 0 as a failure. The command runs on Glb_cnnServer
    ''' inside the transaction passed in.
    ''' </summary>
    Private Function ActualizaAfectacionCuenta(ByVal Id_empresa As String, ByVal Id_Cuenta As String, ByVal Afectable As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        Dim Sql As String = ""
        Dim Cmd As SqlClient.SqlCommand
        Dim Registros As Integer

        Sql = ""
        Sql = Sql & " Update CuentasCtb     "
        Sql = Sql & " Set Afectable     = @afectable "
        Sql = Sql & " Where id_empresa  = @id_empresa"
        Sql = Sql & " And id_cuentactb  = @id_cuentactb"

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@afectable", Trim(Afectable))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Id_empresa))
        Cmd.Parameters.AddWithValue("@id_cuentactb", Trim(Id_Cuenta))
        Registros = Cmd.ExecuteNonQuery
        Cmd = Nothing
        Return Registros
    End Function

    Private Sub frmCtbReorgAfect_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        ' Keeps the tab control filling the space above the actions frame; any error raised while
        ' resizing is ignored.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        Dim Resp As MsgBoxResult = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel")
        If Resp = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Walks the grid rows and writes the computed flag from ColActual to every row whose
    ''' ColResultado reads DIFIERE. Each row gets its own transaction and commit, so rows already
    ''' committed stay updated if a later row fails.
    ''' </summary>
    Private Sub BtnReorganizarCuentas_Click(sender As Object, e As EventArgs) Handles BtnReorganizarCuentas.Click
        Dim numRec As Integer
        On Error GoTo L0
        Dim Transaccion As SqlClient.SqlTransaction
        Dim Contador As Integer
        Dim Resultado As String
        Dim IdEmpresa_anterior As String
        Dim ActualizaCuentasAfected As String

        If MsgBox("Deseas Actualizar la Informacion de las Afectaciones de Cuentas", vbQuestion + vbYesNo, "Confirmar Orgaznizacion de Afectabilidad") = vbNo Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        For Contador = 0 To Grid.Rows.Count - 1
            ' Rows are chosen by the text in the grid, so only accounts listed by the last load
            ' are considered.
            Resultado = Trim(Grid.Rows(Contador).Cells("ColResultado").Value)
            If Trim(Resultado) = "DIFIERE" Then
                Id_Cuenta = Trim(Grid.Rows(Contador).Cells("ColCuentaCtb").Value)
                ActualizaCuentasAfected = Trim(Grid.Rows(Contador).Cells("ColActual").Value)
                IdEmpresa_anterior = Trim(Grid.Rows(Contador).Cells("ColEmpresa").Value)

                Glb_cnnServer.Dispose()
                Transaccion = Glb_cnnServer.BeginTransaction

                ' An update that touches no row is rolled back and ends the whole process. The
                ' grid is then not reloaded, and the rows committed before it keep their new
                ' value.
                If ActualizaAfectacionCuenta(IdEmpresa_anterior, Id_Cuenta, ActualizaCuentasAfected, Transaccion) <= 0 Then
                    Transaccion.Rollback()
                    Me.Cursor = Cursors.Default
                    MsgBox("Ocurrio un Error al Actualizar Afectabilidad en la Cuenta '" & Id_Cuenta & "'.", vbOKOnly + vbCritical, "Error (Roll Back en Cuenta Efectuado)")
                    Exit Sub
                End If

                Transaccion.Commit()

                Grid.Columns("ColAfectable").DefaultCellStyle.BackColor = Color.Yellow
                Grid.Columns("ColResultado").DefaultCellStyle.BackColor = Color.Yellow
                Grid.Columns("ColActual").DefaultCellStyle.BackColor = Color.Yellow
                ' Marking the row OK in place keeps the grid consistent until the reload below
                ' replaces it.
                Grid.Rows(Contador).Cells("ColResultado").Value = "OK"

                ' Counts only committed updates, which the summary message reports.
                numRec = numRec + 1
            End If
        Next Contador

        Me.Cursor = Cursors.Default
        MsgBox("Proceso Terminado. Se actualizaron : " & numRec & " Cuentas Contables", vbInformation, "Reorganiza Afectabilidad Contable")

        'Consulta Grid
        RellenaGrid()
        Exit Sub

L0:
        ' On a runtime error, the transaction of the current row is rolled back only while it
        ' still has a connection, then disposed before the error text is shown.
        If Not Transaccion Is Nothing Then
            If Not Transaccion.Connection Is Nothing Then Transaccion.Rollback()
            Transaccion.Dispose()
        End If
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error (Error al Actualizar Afectaciones)")
    End Sub

End Class
