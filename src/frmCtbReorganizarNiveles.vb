' Compares each accounting account's stored level with a level derived from its account code,
' lists the result in a grid, and can write the derived levels back to the database. RellenaGrid
' runs the query from EstableceSql for the company chosen in the main window, and optionally one
' mayor value. It marks each row "OK" or "DIFIERE". BtnReorganizarCuentas_Click works from the
' grid rows rather than the database, so the grid must be loaded first. Each differing row is
' updated in its own transaction on the shared connection Glb_cnnServer, and the grid is reloaded
' afterwards.
Imports System.Data.SqlClient

Public Class frmCtbReorganizarNiveles

    Private Id_Empresa As String, Id_Sucursal As String, Id_Cuenta As String
    Private I As Long, ResultadoNivel As String, Afectable1 As Boolean, Afectable2 As Boolean
    ''' <summary>
    ''' NivelCuenta holds the derived level of the reader row being processed; Cuentas counts
    ''' differing rows, is reset on each reload and is shown in the form title.
    ''' </summary>
    Private NivelCuenta As Integer, Cuentas As Long

    ''' <summary>
    ''' Any failure, such as a column name that does not exist in the grid, is reported in a message
    ''' box instead of being raised.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0

        Grid.Columns("ColEmpresa").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColNivel").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColCuentaCtb").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColNombreCuentaCtb").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColResultado").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("ColNivelNew").DefaultCellStyle.BackColor = Color.Yellow

        'Centra el contenido de las Columnas que lo requieren.
        With Grid
            .Columns("ColNivel").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColNivelNew").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColResultado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        End With


        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Dar Formato al Grid")
    End Sub

    Private Sub frmCtbReorganizarNiveles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        VOficina.btnMostrar(cmdRefrescar)

        ' Only formatting happens at load; the grid stays empty until the refresh button calls
        ' RellenaGrid.
        FormateaGrid()
    End Sub

    Private Function EstableceSql() As String
        Dim StrSql As String = ""
        StrSql = StrSql & " Select        "
        StrSql = StrSql & " id_empresa,   "
        StrSql = StrSql & " id_sucursal,  "
        StrSql = StrSql & " id_cuentactb, "
        StrSql = StrSql & " nombre,       "
        StrSql = StrSql & " nivel         "
        StrSql = StrSql & " From Cuentasctb       "
        StrSql = StrSql & " Where id_Empresa <> ''"
        StrSql = StrSql & " And Id_empresa = @Id_empresa "

        If Len(Trim(Me.TxtMayor.Text)) > 0 Then StrSql = StrSql & " And id_mayor =  @id_mayor "

        ' Sorting by account code within company and branch keeps each row in code order, which
        ' the indentation of the name column relies on to read as a tree.
        StrSql = StrSql & " Order By id_empresa,  "
        StrSql = StrSql & " id_sucursal,          "
        StrSql = StrSql & " id_cuentactb          "

        Return StrSql

    End Function

    ''' <summary>
    ''' Rows are added in reader order. Result, stored level and derived level are computed per row,
    ''' and the title and progress bar are updated at the end.
    ''' </summary>
    Public Sub RellenaGrid()

        Dim Dr As SqlDataReader, Selecciona As String, NumReg As String
        Dim StrSql As String, Cmm As SqlCommand, Contador As Object, Tope As Integer

        On Error GoTo L0

        StrSql = EstableceSql()

        Me.Cursor = Cursors.WaitCursor
        Me.Cuentas = 0
        NumReg = 0
        Me.Grid.Rows.Clear()
        Me.Barra.Value = 0

        ' The command timeout is in seconds, so 600 allows ten minutes.
        Tope = 600 'cargo el valor de tope a 10 minutos
        Cmm = New SqlClient.SqlCommand(StrSql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Id_empresa", Trim(MdiPrincipal.CboEmpresas.Text))
        If Len(Trim(Me.TxtMayor.Text)) > 0 Then Cmm.Parameters.AddWithValue("@id_mayor", Trim(Me.TxtMayor.Text))
        Cmm.CommandTimeout = Tope
        Dr = Cmm.ExecuteReader

        If Dr.HasRows Then
            While Dr.Read
                ' The derived level comes from the account code, using "." as the separator.
                NivelCuenta = VOficina.CuentaNiveles(Dr!id_cuentactb, ".")

                ' For example, a derived level of 3 with a stored Nivel of 2 gives "DIFIERE" and
                ' adds one to Cuentas.
                If NivelCuenta <> Dr!Nivel Then
                    ResultadoNivel = "DIFIERE"
                    Me.Cuentas = Me.Cuentas + 1
                Else
                    ResultadoNivel = "OK"
                End If

                Selecciona = ""
                ' Two spaces are added for each level above 1. Nivel 3 loops from 2 to 3, so the
                ' name gets four leading spaces; level 1 or lower gets none.
                If Dr!nivel > 1 Then
                    For Contador = 2 To Dr!nivel
                        Selecciona = Selecciona & "  "
                    Next
                End If

                Selecciona = Selecciona & Trim(Dr!nombre & "")

                ' With ChkDifiere checked, only differing rows are added, but NumReg still counts
                ' every row read, so the title total includes hidden rows.
                If Not Me.ChkDifiere.Checked Then
                    ' Values are positional and must follow the grid's column order: company,
                    ' account, indented name, stored level, derived level, result.
                    Me.Grid.Rows.Add(Dr!id_empresa, Dr!id_cuentactb, Selecciona, Dr!Nivel, _
                                     Trim(NivelCuenta), ResultadoNivel)

                    If ResultadoNivel <> "OK" Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColNivel").Style.BackColor = Color.LightPink
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColNivelNew").Style.BackColor = Color.LightPink
                    End If

                Else
                    If ResultadoNivel = "DIFIERE" Then
                        Me.Grid.Rows.Add(Dr!id_empresa, Dr!id_cuentactb, Selecciona, Dr!Nivel, _
                                         Trim(NivelCuenta), ResultadoNivel)

                        If ResultadoNivel <> "OK" Then
                            Grid.Rows(Grid.Rows.Count - 1).Cells("ColNivel").Style.BackColor = Color.LightPink
                            Grid.Rows(Grid.Rows.Count - 1).Cells("ColNivelNew").Style.BackColor = Color.LightPink
                        End If

                    End If

                End If

                NumReg = NumReg + 1
                ' Maximum is raised to the new count before Value is incremented, so Value never
                ' exceeds Maximum; after the first row both are 1.
                Barra.Maximum = NumReg : Barra.Value = Barra.Value + 1
            End While
        End If

        ' The reader is closed here because the same shared connection is used later by the update
        ' commands.
        Barra.Value = Barra.Maximum : Dr.Close() : Dr = Nothing

        Me.Cursor = Cursors.Default
        Me.Text = "Reorganización de Niveles (De " & NumReg & " Cuentas, " & _
                   Me.Cuentas & " difieren)"
        Exit Sub

' The reader is closed only if it was opened, since the failure may happen before ExecuteReader
' returns.
L0:
        Barra.Value = Barra.Maximum
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        Cmm = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (Error al Cargar Grid)")
    End Sub

    ''' <summary>
    ''' The function returns the number of rows the UPDATE affected, and the caller treats 0 as
    ''' failure. The match uses only company and account, not branch, so every branch row with that
    ''' code gets the new level. The command is bound to the caller's transaction on Glb_cnnServer.
    ''' </summary>
    Private Function ActualizaNivelCuenta(ByVal Id_empresa As String, _
                                          ByVal Id_Cuenta As String, _
                                          ByVal Nivel As String, _
                                          ByVal Transa As SqlClient.SqlTransaction) As Integer

        Dim StrSql As String = ""
        StrSql = StrSql & " Update CuentasCtb     "
        StrSql = StrSql & " Set Nivel         = @Nivel "
        StrSql = StrSql & " Where id_empresa  = @Id_empresa"
        StrSql = StrSql & " And id_cuentactb  = @Id_Cuenta"

        Dim CmmCuentas As New SqlClient.SqlCommand(StrSql, Glb_cnnServer, Transa)
        CmmCuentas.Parameters.AddWithValue("@Nivel", Trim(Nivel))
        CmmCuentas.Parameters.AddWithValue("@Id_empresa", Trim(Id_empresa))
        CmmCuentas.Parameters.AddWithValue("@Id_Cuenta", Trim(Id_Cuenta))
        Dim count As Integer = CmmCuentas.ExecuteNonQuery()
        CmmCuentas = Nothing

        Return count
    End Function
    Private Sub frmCtbReorganizarNiveles_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Errors such as a negative height while the form is very small are ignored.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        ' The export takes whatever the grid currently shows, so the ChkDifiere filter also limits
        ' what is exported.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub BtnReorganizarCuentas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReorganizarCuentas.Click
        Dim Fila As Integer, Transa As SqlClient.SqlTransaction, Resultado As String
        Dim numRec As Integer, NivelNew As String, Id_empresa_aux As String

        If MsgBox("Deseas Actualizar la Informacion de los Niveles de Cuentas", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar Organizacion de Niveles") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' Only rows present in the grid are processed, and rows already marked "OK" are skipped.
        For Fila = 0 To Grid.Rows.Count - 1
            Resultado = Trim(Grid.Rows(Fila).Cells("ColResultado").Value)

            If Trim(Resultado) = "DIFIERE" Then
                Me.Id_Cuenta = Trim(Grid.Rows(Fila).Cells("ColCuentaCtb").Value)
                NivelNew = Trim(Grid.Rows(Fila).Cells("ColNivelNew").Value)
                Id_empresa_aux = Trim(Grid.Rows(Fila).Cells("ColEmpresa").Value)


                ' Each account gets its own transaction, so a later failure does not undo accounts
                ' that were already committed.
                Transa = Glb_cnnServer.BeginTransaction()

                Dim Afectadas As Integer
                Try
                    Afectadas = ActualizaNivelCuenta(Id_empresa_aux, Id_Cuenta, NivelNew, Transa)
                Catch
                    Afectadas = 0
                End Try

                ' On failure the loop stops and the grid is not reloaded, so rows processed
                ' earlier show "OK" while the rest still show "DIFIERE".
                If Not Afectadas > 0 Then 'Al querer actualizar la cuenta saco error el sistema
                    Transa.Rollback()
                    Transa.Dispose()
                    Me.Cursor = Cursors.Default
                    MsgBox("Ocurrio un Error al Actualizar Afectabilidad en la Cuenta '" & Id_Cuenta & "'.", MsgBoxStyle.Critical, "Error (Roll Back en Cuenta Efectuado)")
                    Exit Sub
                End If

                Transa.Commit()

                ' These lines only reapply the column defaults from FormateaGrid; the pink set on
                ' individual cells stays until the final reload.
                Grid.Columns("ColResultado").DefaultCellStyle.BackColor = Color.Yellow
                Grid.Columns("ColNivelNew").DefaultCellStyle.BackColor = Color.Yellow

                ' Marking the row "OK" in the grid keeps it out of the update if the loop is run
                ' again before a reload.
                Grid.Rows(Fila).Cells("ColResultado").Value = "OK"

                numRec = numRec + 1
            End If
        Next

        Me.Cursor = Cursors.Default
        MsgBox("Proceso Terminado. Se actualizaron : " & numRec & " Cuentas Contables", MsgBoxStyle.Information, "Reorganizar Niveles de Cuenta")

        ' Reloading recomputes every row from the database, so updated accounts now show "OK" and
        ' the title count drops.
        RellenaGrid()

    End Sub
End Class
