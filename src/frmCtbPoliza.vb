' A Windows form for creating, editing or deleting a voucher header in PolizasCaptura and browsing
' its detail rows. The opener sets TxtAccion to ALTA, MODIFICA or BAJA, and Load prepares the form
' from it: empty fields for ALTA, or the stored header plus grid rows for the other two. LostFocus
' handlers normalise numbers and fetch the next folio for the chosen company and series. They are
' skipped while the BtnCancelar flag is set by hovering over the Cancel or Exit buttons.
' CmdAceptar validates the header and hands it to Conexiones routines. Detail rows are edited in
' frmCtbPolizaDet, and each time it closes MuestraPolizaDet reloads the grid and totals.
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports eUseful
Imports System.Math
Imports eFunciones.Generar_Excel
Imports System.Data.OleDb

Partial Public Class frmCtbPoliza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes each side as "(count) total". The imbalance box shows the combined count and debit
    ''' minus credit. For example, 3 debit rows totalling 1,500.00 and 2 credit rows totalling
    ''' 1,200.00 show "(5) 300.00" on pink. The counts and totals come from the fields that
    ''' MuestraPolizaDet filled last, so this never reads the grid itself.
    ''' </summary>
    Private Sub MuestraPanel()

        TxtDebe.Text = "(" & FormatNumber(NumDebe, 0) & ") " & FormatNumber(TotDebe, 2)
        TxtHaber.Text = "(" & FormatNumber(NumHaber, 0) & ") " & FormatNumber(TotHaber, 2)
        TxtDescuadre.Text = "(" & FormatNumber(NumDebe + NumHaber, 0) & ") " & FormatNumber(TotDebe - TotHaber, 2)
        ' This is an exact Decimal comparison, so any difference, even 0.01, marks the voucher as
        ' unbalanced.
        If TotDebe = TotHaber Then
            TxtDescuadre.BackColor = Color.White
        Else
            TxtDescuadre.BackColor = Color.LightPink
        End If

    End Sub

    ''' <summary>
    ''' Only corrects the value, and only while adding or modifying. An empty or non-numeric entry
    ''' becomes "0.00" without a message.
    ''' </summary>
    Private Sub TxtCifControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCifControl.LostFocus

        ' BtnCancelar is true while the pointer is over CmdCancela or CmdSalir. Leaving the field
        ' to press one of those buttons therefore does not trigger validation.
        If BtnCancelar Then Return
        If Trim(TxtAccion.Text) <> "ALTA" And Trim(TxtAccion.Text) <> "MODIFICA" Then Return
        If Not IsNumeric(TxtCifControl.Text) Then TxtCifControl.Text = "0.00" : Exit Sub

    End Sub

    ''' <summary>
    ''' An empty amount silently becomes "0". A non-numeric one raises an error message, resets to
    ''' "0" and takes the focus back to the field.
    ''' </summary>
    Private Sub TxtImpCheque_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtImpCheque.LostFocus

        If BtnCancelar Then Return
        If Trim(TxtAccion.Text) <> "ALTA" And Trim(TxtAccion.Text) <> "MODIFICA" Then Return
        If Len(Trim(TxtImpCheque.Text)) = 0 Then TxtImpCheque.Text = "0" : Exit Sub
        If Not IsNumeric(TxtImpCheque.Text) Then
            MsgBox("El Importe del Cheque Introducido no es un Valor Válido.", MsgBoxStyle.Critical, "Importe del Cheque Inválido.")
            TxtImpCheque.Text = "0" : TxtImpCheque.Focus() : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A non-numeric folio, including a blank one, is replaced by the next number of the company's
    ''' series. Nothing happens if the series is not registered.
    ''' </summary>
    Private Sub TxtFolioPoliza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFolioPoliza.LostFocus

        If Trim(TxtAccion.Text) <> "ALTA" And Trim(TxtAccion.Text) <> "MODIFICA" Then Return
        If Not IsNumeric(TxtFolioPoliza.Text) Then
            'Validar Que la sucursal tenga una serie de Polizas dada de alta
            If Conexiones.ExisteSeriePolizas(Trim(CmbEmpresa.Text), Trim(CmbSerie.Text)) < 1 Then Exit Sub
            TxtFolioPoliza.Text = Conexiones.TraerNumPoliza(Trim(CmbEmpresa.Text), Trim(CmbSerie.Text))
            ' Pads to six digits, e.g. 42 becomes "000042". The folio is always shown in this
            ' width.
            TxtFolioPoliza.Text = String.Format("{0:000000}", CType(TxtFolioPoliza.Text, Integer))
        End If

    End Sub

    ''' <summary>
    ''' Runs only when both company and series are filled in and the action is ALTA or MODIFICA. It
    ''' decides where the folio comes from: the "*" series takes it from TxtAutonumSuc, and any
    ''' other series takes the next number from the database. In MODIFICA, leaving this combo
    ''' therefore replaces the loaded folio.
    ''' </summary>
    Private Sub CmbSerie_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbSerie.LostFocus

        If Trim(CmbEmpresa.Text) = "" Then Return
        If Trim(CmbSerie.Text) = "" Then Return
        If Trim(TxtAccion.Text) <> "ALTA" And Trim(TxtAccion.Text) <> "MODIFICA" Then Return

        ' Vouchers originating from SOLPAGO are always forced onto the "*" series, whatever the
        ' user chose.
        If UCase(Trim(txtTablaOrigen.Text)) = "SOLPAGO" Then
            CmbSerie.Text = "*"
        End If

        'Validar que exista la serie de polizas
        TraerSeriePoliza()
        If Trim(CmbSerie.Text) = "*" Then
            ' Mid from position 5 keeps everything after the first four characters, e.g. "ABCD123"
            ' gives "123". The folio is then locked against editing.
            TxtFolioPoliza.Text = Trim(Mid(TxtAutonumSuc.Text, 5))
            TxtFolioPoliza.Enabled = False
            If Trim(TxtAccion.Text) = "ALTA" Then
                DpFecha.Enabled = True
                If DpFecha.Enabled Then
                    DpFecha.Focus()
                Else
                    TxtCifControl.Focus()
                End If
            End If
        Else
            If Trim(TxtAccion.Text) = "ALTA" Then
                'Validamos en base de datos que la serie de polizas existe
                If Trim(CmbSerie.Text) = "" Then
                    MsgBox("La Serie de la Póliza no Puede Estar en Blanco, Debe Seleccionar una Serie de Pólizas Adecuada.",
                           MsgBoxStyle.Critical, "Serie en Blanco") : Return
                End If
                'Validar que la serie si exista para esta sucursal
                If Conexiones.ExisteSeriePolizas(Trim(CmbEmpresa.Text), Trim(CmbSerie.Text)) <= 0 Then
                    MsgBox("La Serie de la Póliza Registrada Para la Empresa '" & Trim(CmbEmpresa.Text) & "' No existe.",
                           MsgBoxStyle.Critical, "Serie de Póliza '" & Trim(CmbSerie.Text) & "' No Existe.")
                    Return
                End If
            End If
            TxtFolioPoliza.Text = Conexiones.TraerNumPoliza(Trim(CmbEmpresa.Text), Trim(CmbSerie.Text))
            TxtFolioPoliza.Text = String.Format("{0:000000}", CType(TxtFolioPoliza.Text, Integer))
        End If

    End Sub

    ''' <summary>
    ''' Reset clears the header fields, the keys and the grid before the form closes. The
    ''' confirmation message appears only after Close has been called.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        CmdAceptar.Enabled = False : CmdCancela.Enabled = False
        FramePolizas.Enabled = False
        CmdNuevo.Enabled = True
        CmdModificar.Enabled = True : CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True : Call Reset()
        Me.Close()
        MsgBox("Accion Cancelada", MsgBoxStyle.Critical, "Accion Cancelada")

    End Sub
    ''' <summary>
    ''' Reads the current Folio of the company/series row, writes Folio+1 back and returns that new
    ''' value. For example, a stored 41 becomes 42 and 42 is returned. Both commands run on
    ''' Glb_cnnServer inside Transa, so the read and the increment commit or roll back together with
    ''' the caller's work. The result is 0 when the series row is missing, when the update touches
    ''' no row, or when an error is trapped, so callers must treat 0 as failure.
    ''' </summary>
    Friend Function TraerFolio(Empresa As String,
                                Serie As String,
                                Transa As SqlClient.SqlTransaction) As Long
        Const cNomThis As String = "Traer_Folio"
        On Error GoTo error_folio

        ' Assigning Nothing to a Long result sets it to 0.
        TraerFolio = Nothing
        Dim sSql As String = ""
        Dim rs As SqlClient.SqlDataReader
        Dim lFolio As Long

        sSql = sSql & " Select        "
        sSql = sSql & " Folio         "
        sSql = sSql & " From Series   "
        sSql = sSql & " Where id_empresa = @Empresa    "
        sSql = sSql & " And Serie        = @Serie      "
        Dim Cmd As New SqlClient.SqlCommand(sSql, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        Cmd.Parameters.AddWithValue("@Serie", Trim(Serie))

        rs = Cmd.ExecuteReader

        If rs.HasRows = False Then

            TraerFolio = 0
            rs.Close()
        Else
            'leemos el folio
            rs.Read()
            ' Only the first row is read, so a company and series pair is expected to be unique in
            ' Series.
            lFolio = rs("Folio")
            'cerramos
            rs.Close()
            rs = Nothing

            'y aumentamos en uno el folio
            sSql = " Update Series Set Folio = " & lFolio + 1
            sSql = sSql & " Where id_empresa  = @Empresa"
            sSql = sSql & " And Serie         = @Serie         "
            Dim CmdUpdt As New SqlClient.SqlCommand(sSql, Glb_cnnServer, Transa)
            CmdUpdt.Parameters.AddWithValue("@Empresa", Trim(Empresa))
            CmdUpdt.Parameters.AddWithValue("@Serie", Trim(Serie))
            RecAfe = CmdUpdt.ExecuteNonQuery

            ' A zero row count sends control to the error handler, which returns 0 and shows
            ' Err.Description.
            If RecAfe > 0 Then
                'todo bien
                TraerFolio = lFolio + 1
            Else
                GoTo error_folio


            End If


        End If
        'todo bien
        Exit Function


' Any trapped error, or a failed update, lands here. The reader is closed only if it is still
' referenced, because the success path already set it to Nothing.
error_folio:
        TraerFolio = 0
        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        Cmd = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al Actualizar el Folio de La Serie")

    End Function
    ''' <summary>
    ''' The shared checks run first for ALTA and MODIFICA: blank cheque and control amounts become
    ''' "0", the company must exist, the series must exist unless it is "*", and the concept cannot
    ''' be blank. The Select then saves, modifies or deletes according to TxtAccion.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        On Error GoTo error_aceptar
        Const cNomThis As String = "Cmd_Aceptar_Click"

        Poliza = TxtPoliza.Text
        Dim vSql As String = ""
        Dim bSi As Boolean

        'Validar enders
        If Len(Trim(TxtCifControl.Text)) = 0 Then TxtCifControl.Text = "0"
        If Len(Trim(TxtImpCheque.Text)) = 0 Then TxtImpCheque.Text = "0"

        If Trim(TxtAccion.Text) = "ALTA" Or Trim(TxtAccion.Text) = "MODIFICA" Then

            'Validar Empresa
            If Conexiones.ExisteEmpresa(Trim(CmbEmpresa.Text)) > 0 Then
            Else
                MsgBox("La empresa especificada no se localizo en la base de Datos, Verifica Empresa", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Empresa no Existe")
                CmbEmpresa.Focus()
                Exit Sub
            End If
            If Trim(CmbSerie.Text) <> "*" Then
                'Validar que exista serie de Polizas
                If Conexiones.ExisteSeriePolizas(Trim(CmbEmpresa.Text), Trim(CmbSerie.Text)) > 0 Then
                Else
                    MsgBox("La serie de polizas especificada no se localizo en la base de Datos, Verifica serie de polizas", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Empresa no Existe")
                    CmbSerie.Focus()
                    Exit Sub
                End If
            End If

            If Trim(TxtConcepto.Text) = "" Then
                MsgBox("Debe escribir algún concepto genérico para la póliza.",
                             MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "No deje el Concepto en Blanco.")
                TxtConcepto.Focus()
                Exit Sub
            End If

        End If

        Select Case Trim(TxtAccion.Text)
            Case "ALTA"

                ' The array has 13 slots (0 to 12), and ALTA fills 0 to 11. The positions must
                ' match what CONTA_Insertar_Poliza_Captura reads.
                Dim vDatos(12) As String

                Serie = Trim(CmbSerie.Text)

                vDatos(0) = Trim(CmbEmpresa.Text)
                vDatos(1) = ""
                vDatos(2) = Format(DpFecha.Value, "yyyy/MM/dd")
                vDatos(3) = Trim(Serie)
                vDatos(4) = Trim(TxtConcepto.Text)
                vDatos(5) = Trim(TxtNomCheque.Text)
                vDatos(6) = TxtImpCheque.Text
                vDatos(7) = Trim(TxtCifControl.Text)
                vDatos(8) = Trim(txtReferencia.Text)
                vDatos(9) = TxtAutonumSuc.Text
                vDatos(10) = txtMovOrigen.Text
                vDatos(11) = txtTablaOrigen.Text

                Dim rsMaestro(4) As String

                Glb_cnnServer.Dispose()

                ' The routine returns a string array. Element 0 is the key of the saved voucher,
                ' and a non-zero element 1 means the whole operation was rolled back.
                rsMaestro = Conexiones.CONTA_Insertar_Poliza_Captura(vDatos)

                If Val(rsMaestro(1)) <> 0 Then
                    MsgBox("La transacción se ha cancelado por completo.", MsgBoxStyle.Critical, "Roll Back Efectuado")
                    Return
                End If

                ' After a successful insert, the header frame is locked and the actions frame
                ' opened, so rows can be added to the new key through CmdNuevo. Cifra keeps the
                ' control figure that was saved.
                Poliza = rsMaestro(0)
                MsgBox("La póliza '" & Poliza & "' fue grabada correctamente.",
                       MsgBoxStyle.Information, "La Poliza " & sPoliza(Poliza) & " fue dada de Alta.")
                Text = "Agregando Póliza de Captura '" & sPoliza(Poliza) & "' (" & Poliza & ")"
                Cifra = TxtCifControl.Text
                TxtPoliza.Text = Poliza
                CmdAceptar.Enabled = False : CmdCancela.Enabled = False
                FramePolizas.Enabled = False
                FrameAcciones.Enabled = True
            ' FormaPoliza builds a provisional key. The update then receives the old key in slot
            ' 0, and its fields sit in different positions from ALTA: the date comes first, slot 6
            ' is fixed at 0, and slots 10 to 12 are not set.
            Case "MODIFICA"
                ' The key is rebuilt from company, date as yyyyMMdd, series and folio. It is
                ' overwritten below by the key the update returns, which can differ from
                ' PolizaAnt when those fields changed.
                Poliza = Conexiones.FormaPoliza(CmbEmpresa.Text, "", Format(DpFecha.Value, "yyyyMMdd"), CmbSerie.Text, TxtFolioPoliza.Text)
                TxtPoliza.Text = Poliza
                Serie = Trim(CmbSerie.Text)

                Dim vDatos(12) As String
                vDatos(0) = Trim(PolizaAnt)
                vDatos(1) = Format(DpFecha.Value, "yyyy/MM/dd")
                vDatos(2) = Trim(Serie)
                vDatos(3) = Trim(TxtConcepto.Text)
                vDatos(4) = Trim(TxtNomCheque.Text)
                vDatos(5) = TxtImpCheque.Text
                vDatos(6) = 0
                vDatos(7) = Trim(TxtCifControl.Text)
                vDatos(8) = Trim(txtReferencia.Text)
                vDatos(9) = TxtAutonumSuc.Text

                Dim rsMaestro(4) As String

                Glb_cnnServer.Dispose()

                rsMaestro = Conexiones.CONTA_Modificar_Poliza_Captura(vDatos)


                If Val(rsMaestro(1)) <> 0 Then
                    MsgBox("La transacción se ha cancelado por completo.", MsgBoxStyle.Critical, "Roll Back Efectuado")
                    Return
                End If

                ' The key returned by the update replaces the provisional one. Comparing it with
                ' PolizaAnt decides whether the message reports an in-place change or a
                ' replacement under a new key.
                Poliza = rsMaestro(0)

                ' This only redraws the panel from the totals already held. The detail rows
                ' themselves are not reloaded here.
                MuestraPanel()
                If Poliza = PolizaAnt Then
                    MsgBox("La Póliza Contable " & sPoliza(Poliza) & vbCr &
                           "se ha modificado Correctamente.", MsgBoxStyle.Information, "Poliza Modificada")
                Else
                    MsgBox("La Póliza Contable " & sPoliza(PolizaAnt) & vbCr &
                           "se ha reemplazado por la poliza '" & sPoliza(Poliza) & "'" & "", MsgBoxStyle.Information, "Poliza Reemplazada y Modificada Correctamente.")
                End If
                Cifra = TxtCifControl.Text
                TxtPoliza.Text = Poliza
                TxtEstatus.Text = Estatus
                CmdAceptar.Enabled = False : CmdCancela.Enabled = False
                FramePolizas.Enabled = False
                FrameAcciones.Enabled = True
                ' The row buttons are re-enabled only when manual entry (rdoManual) is selected.
                Call MetodoLlenado()
            ' Poliza here is the value read from TxtPoliza at the start of the click. It is set by
            ' Load from the key the opener supplied.
            Case "BAJA"
                'Preguntaríamos si estamos seguros de eliminar la poliza.
                If MsgBox("Desea eliminar ésta póliza '" & sPoliza(Poliza) & "' definitivamente de Pólizas en Captura?",
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar ésta Póliza?") = MsgBoxResult.No Then Return
                NumAsientos = 0
                Glb_cnnServer.Dispose()

                ' On failure the form stays open with its data, so the user can retry.
                If Not SP_EliminarPolizaCaptura(Me.CmbEmpresa.Text.Trim(), Poliza) Then
                    Cursor = Cursors.Default

                    MsgBox("No Se Ha Completado Correctamente el Procedimiento Debido a Un Error, Revise el Error y Trate de Nuevo la Operación.",
                           MsgBoxStyle.Critical, "Roll Back con Poliza '" & sPoliza(Poliza) & ".")
                    Exit Sub
                End If

                ' The form closes right after a successful delete. CmdNuevo.Focus below is
                ' therefore reached only for ALTA and MODIFICA.
                Activar = False
                Me.Close()
        End Select

        CmdNuevo.Focus()

        'todo bien
        Exit Sub

' Any runtime error in the click lands here. It shows the description and leaves the form in its
' current state.
error_aceptar:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error Polizas")

    End Sub

    ''' <summary>
    ''' Moves a captured voucher from key PolizaAnt to key Poliza inside the caller's transaction.
    ''' It inserts a copy of the header with the edited fields taken from the form controls, then
    ''' copies the detail rows with the new key, date, series, number and period. Next it deletes
    ''' the old detail rows and the old header, and finally points MovtosInvent at the new key. The
    ''' copies are made before the deletes because they read from the old rows. A False result, or
    ''' an exit before any Return, leaves the rollback to the caller.
    ''' </summary>
    Friend Function Modifica_Poliza(PolizaAnt As String,
                                     Poliza As String,
                                     Transa As SqlClient.SqlTransaction) As Boolean

        Dim vSql As String = ""
        vSql = " Insert Into "
        vSql = vSql & " PolizasCaptura ( "
        vSql = vSql & " Id_Empresa,   "
        vSql = vSql & " Id_Sucursal,  "
        vSql = vSql & " Fecha,        "
        vSql = vSql & " Serie,        "
        vSql = vSql & " Numero,       "
        vSql = vSql & " Poliza,       "
        vSql = vSql & " Periodo,      "
        vSql = vSql & " Renglones,    "
        vSql = vSql & " Concepto,     "
        vSql = vSql & " Debe,         "
        vSql = vSql & " Haber,        "
        vSql = vSql & " Usuario,      "
        vSql = vSql & " FechaCap,     "
        vSql = vSql & " Estatus,      "
        vSql = vSql & " NomCheque,    "
        vSql = vSql & " ImpCheque,    "
        vSql = vSql & " Cifra,        "
        vSql = vSql & " FUM,          "
        vSql = vSql & " Referencia,   "
        vSql = vSql & " AutoNumSuc,   "
        vSql = vSql & " folio_aclaracion )    "
        vSql = vSql & " Select        "
        vSql = vSql & "id_Empresa,    "
        vSql = vSql & "id_Sucursal,   "
        vSql = vSql & "@Fecha, "
        vSql = vSql & "@Serie As serie,        "
        vSql = vSql & "@Numero As Numero, "
        vSql = vSql & "@Poliza AS poliza,                    "
        vSql = vSql & "@Periodo,     "
        vSql = vSql & " renglones,                             "
        vSql = vSql & " @Concepto,      "
        vSql = vSql & " debe,          "
        vSql = vSql & " haber,         "
        vSql = vSql & " @Usuario, "
        vSql = vSql & " fechacap,      "
        vSql = vSql & " estatus,       "
        vSql = vSql & " @NomCheque,    "
        vSql = vSql & "@ImpCheque,     "
        vSql = vSql & "@Cifra,    "
        vSql = vSql & " @Fum As Fum, "
        vSql = vSql & " @Referencia, "
        vSql = vSql & " Autonumsuc,           "
        vSql = vSql & " Folio_aclaracion      "
        vSql = vSql & " From PolizasCaptura   "
        vSql = vSql & " Where Poliza = @PolizaAnt "

        Dim Rec = 0
        Dim Cmd As New SqlClient.SqlCommand(vSql, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Fecha", Format(DpFecha.Value, "yyyy/MM/dd"))
        Cmd.Parameters.AddWithValue("@Serie", Trim(CmbSerie.Text))
        Cmd.Parameters.AddWithValue("@Numero", Trim(TxtFolioPoliza.Text))
        Cmd.Parameters.AddWithValue("@Poliza", Poliza)
        ' The period is the date's year and month as yyyyMM, stored on both the header and the
        ' detail rows.
        Cmd.Parameters.AddWithValue("@Periodo", Format(DpFecha.Value, "yyyyMM"))
        Cmd.Parameters.AddWithValue("@Concepto", Trim(TxtConcepto.Text))
        Cmd.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
        Cmd.Parameters.AddWithValue("@NomCheque", Trim(TxtNomCheque.Text))
        ' CDbl then CStr turns the amount text into a plain number string, e.g. "1,500.50" becomes
        ' "1500.5" under a culture that uses comma thousands separators. Text that is not a number
        ' raises an error here.
        Cmd.Parameters.AddWithValue("@ImpCheque", CStr(CDbl(TxtImpCheque.Text)))
        Cmd.Parameters.AddWithValue("@Cifra", CStr(CDbl(TxtCifControl.Text)))
        Cmd.Parameters.AddWithValue("@Fum", Format(Now, "yyyy/MM/dd HH:mm:ss"))
        Cmd.Parameters.AddWithValue("@Referencia", Trim(txtReferencia.Text))
        Cmd.Parameters.AddWithValue("@PolizaAnt", PolizaAnt)

        Rec = Cmd.ExecuteNonQuery
        Cmd = Nothing

        ' Zero inserted rows means no header exists under PolizaAnt. The function then exits with
        ' its default False before touching any detail row.
        If Rec <= 0 Then
            MsgBox("No se grabó el maestro de la poliza en captura.", MsgBoxStyle.Critical, "Poliza '" & Poliza & "'")
            Exit Function
        Else

            'Insertar detalle de poliza
            Rec = -1

            vSql = " Insert Into "
            vSql = vSql & " PolizasCapturaDet (   "
            vSql = vSql & " Id_Empresa ,          "
            vSql = vSql & " Id_Sucursal,  "
            vSql = vSql & " Fecha,        "
            vSql = vSql & " Serie,        "
            vSql = vSql & " Numero,       "
            vSql = vSql & " Poliza,       "
            vSql = vSql & " Renglon,      "
            vSql = vSql & " Periodo,      "
            vSql = vSql & " id_cuentactb, "
            vSql = vSql & " NomCuenta,    "
            vSql = vSql & " Concepto,     "
            vSql = vSql & " id_cuentactb2,"
            vSql = vSql & " nomcuenta2,   "
            vSql = vSql & " concepto2,    "
            vSql = vSql & " Debe,         "
            vSql = vSql & " Haber,        "
            vSql = vSql & " Referencia,   "
            vSql = vSql & " AutoNumSuc)   "
            vSql = vSql & " Select        "
            vSql = vSql & " id_Empresa,   "
            vSql = vSql & " id_Sucursal,  "
            vSql = vSql & "@Fecha, "
            vSql = vSql & "@Serie As serie,   "
            vSql = vSql & "@Numero AS numero, "
            vSql = vSql & " @Poliza AS poliza,   "
            vSql = vSql & " Renglon,  "
            vSql = vSql & " @Periodo,"
            vSql = vSql & " id_cuentactb,     "
            vSql = vSql & " nomcuenta,        "
            vSql = vSql & " concepto,         "
            vSql = vSql & " id_cuentactb2,    "
            vSql = vSql & " nomcuenta2,       "
            vSql = vSql & " concepto2,        "
            vSql = vSql & " debe,             "
            vSql = vSql & " haber,            "
            vSql = vSql & " referencia,       "
            vSql = vSql & " autonumsuc        "
            vSql = vSql & " From PolizasCapturaDet"
            vSql = vSql & " Where Poliza = @PolizaAnt "

            Cmd = New SqlClient.SqlCommand(vSql, Glb_cnnServer, Transa)
            Cmd.Parameters.AddWithValue("@Fecha", Format(DpFecha.Value, "yyyy/MM/dd"))
            Cmd.Parameters.AddWithValue("@Serie", Trim(CmbSerie.Text))
            Cmd.Parameters.AddWithValue("@Numero", Trim(TxtFolioPoliza.Text))
            Cmd.Parameters.AddWithValue("@Poliza", Poliza)
            Cmd.Parameters.AddWithValue("@Periodo", Format(DpFecha.Value, "yyyyMM"))
            Cmd.Parameters.AddWithValue("@PolizaAnt", PolizaAnt)
            Rec = Cmd.ExecuteNonQuery
            Cmd = Nothing

            ' Only a negative count stops here. A voucher with no detail rows copies zero rows and
            ' still goes on to the deletes.
            If Rec < 0 Then
                MsgBox("No se grabó el detalle de la poliza de la poliza en captura.", MsgBoxStyle.Critical, "Poliza '" & Poliza & "'")
                Exit Function
            Else
                Rec = -1
                vSql = ""
                ' The old detail is deleted before the old header, the reverse of the order of the
                ' inserts.
                vSql = vSql & " Delete PolizasCapturaDet "
                vSql = vSql & " Where Poliza = @PolizaAnt"

                Dim Cmd4 As New SqlClient.SqlCommand(vSql, Glb_cnnServer, Transa)
                Cmd4.Parameters.AddWithValue("@PolizaAnt", PolizaAnt)
                Rec = Cmd4.ExecuteNonQuery
                Cmd4 = Nothing
                If Rec < 0 Then
                    MsgBox("No se pudo eliminar el detalle de la póliza en Captura.", MsgBoxStyle.Critical, "Póliza '" & Poliza & "'")
                    Return False
                Else
                    Rec = -1
                    vSql = ""
                    vSql = vSql & " Delete PolizasCaptura             "
                    vSql = vSql & " Where Poliza = @PolizaAnt"
                    Dim Cmd8 As New SqlClient.SqlCommand(vSql, Glb_cnnServer, Transa)
                    Cmd8.Parameters.AddWithValue("@PolizaAnt", PolizaAnt)
                    Rec = Cmd8.ExecuteNonQuery
                    Cmd8 = Nothing
                    If Rec < 0 Then
                        MsgBox("No se pudo eliminar el encabezado de la póliza en Captura.", MsgBoxStyle.Critical, "Póliza '" & Poliza & "'")
                        Return False
                    End If

                    vSql = ""
                    vSql = vSql & " Update MovtosInvent                   "
                    vSql = vSql & " Set Poliza    = @Poliza      "
                    vSql = vSql & " Where Poliza  = @PolizaAnt   "

                    Dim Cmd5 As New SqlClient.SqlCommand(vSql, Glb_cnnServer, Transa)
                    Cmd5.Parameters.AddWithValue("@Poliza", Poliza)
                    Cmd5.Parameters.AddWithValue("@PolizaAnt", PolizaAnt)
                    ' The row count is not checked, because a voucher with no inventory movements
                    ' legitimately updates zero rows.
                    Cmd5.ExecuteNonQuery()

                    Return True
                End If
            End If
        End If
    End Function

    Private Sub CmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the series list for the company just chosen and clears the selection, so a series
    ''' belonging to the previous company is not kept. The company's existence is checked after
    ''' that.
    ''' </summary>
    Private Sub CmbEmpresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbEmpresa.LostFocus

        If BtnCancelar Then Return
        Conexiones.pubRellenarCboSeries(CmbSerie, Trim(CmbEmpresa.Text), False, Trim(CmbSerie.Text))
        CmbSerie.SelectedIndex = -1

        'Validar Empresa
        If Conexiones.ExisteEmpresa(Trim(CmbEmpresa.Text)) > 0 Then
        Else
            MsgBox("La empresa especificada no se localizo en la base de Datos, Verifica Empresa", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Empresa no Existe")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Copies the header values into frmCtbPolizaDet and opens it modally in ALTA mode. The grid
    ''' and totals are reloaded once the dialog closes, so rows added there show up here.
    ''' </summary>
    Private Sub CmdNuevo_Click(sender As Object, e As EventArgs) Handles CmdNuevo.Click
        frmCtbPolizaDet.Text = "Agregar Asientos a Poliza : " & Trim(TxtPoliza.Text)

        frmCtbPolizaDet.TxtAccion.Text = "ALTA"
        frmCtbPolizaDet.TxtPoliza.Text = Trim(TxtPoliza.Text)
        frmCtbPolizaDet.TxtEmpresa.Text = Trim(CmbEmpresa.Text)
        frmCtbPolizaDet.TxtSerie.Text = Trim(CmbSerie.Text)
        frmCtbPolizaDet.TxtFolioPoliza.Text = Trim(TxtFolioPoliza.Text)
        frmCtbPolizaDet.TxtConcepto.Text = Trim(TxtConcepto.Text)
        frmCtbPolizaDet.DpFecha.Value = DpFecha.Value
        frmCtbPolizaDet.ShowDialog()
        MuestraPolizaDet(CmbEmpresa.Text, TxtPoliza.Text)
    End Sub

    'Clave de la póliza, clave anterior (MODIFICA/BAJA), serie, cifra de control y estatus.
    Dim Poliza As String = ""
    ''' <summary>
    ''' PolizaAnt holds the key that Load read. MODIFICA sends it as the old key, and it is compared
    ''' with the key that comes back.
    ''' </summary>
    Dim PolizaAnt As String = ""
    Dim Serie As String = ""
    Dim Cifra As String = ""
    Dim Estatus As String = ""
    'Renglones y totales del detalle (MuestraPanel).
    Dim NumDebe As Integer, NumHaber As Integer, NumAsientos As Integer
    Dim TotDebe As Decimal, TotHaber As Decimal
    ''' <summary>
    ''' Set to False only just before the form closes after a successful delete.
    ''' </summary>
    Dim Activar As Boolean = True
    ''' <summary>
    ''' Rows affected by the folio update in TraerFolio. A value of zero or less there counts as
    ''' failure.
    ''' </summary>
    Dim RecAfe As Integer

    ''' <summary>
    ''' Prepara la forma según TxtAccion, que deja quien la abre: ALTA con la empresa de trabajo y
    ''' la fecha de hoy; MODIFICA o BAJA con el encabezado y los renglones de la póliza en captura
    ''' de TxtPoliza.
    ''' </summary>
    Private Sub frmCtbPoliza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Conexiones.pubRellenarCboEmpresas(CmbEmpresa, False)
        ' The company defaults to the global working company. The series list is then filled for
        ' that company.
        CmbEmpresa.Text = Trim(Glb_Id_Empresa)
        Conexiones.pubRellenarCboSeries(CmbSerie, Trim(CmbEmpresa.Text), False, "")

        If Trim(TxtAccion.Text) = "ALTA" Then
            Text = "Nueva Póliza de Captura"
            DpFecha.Value = Date.Today
            TxtUsuario.Text = Glb_Usuario
            Estatus = "AGREGAR"
            CmbEmpresa.Enabled = True
        Else
            ' The loaded key is kept in PolizaAnt before any field can change. MODIFICA needs it
            ' to find the old rows, even if the date, series or folio are edited.
            PolizaAnt = Trim(TxtPoliza.Text)
            Dim Cmd As New SqlClient.SqlCommand("Select * From PolizasCaptura Where Poliza = @Poliza", Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Poliza", PolizaAnt)
            Dim Dt As New DataTable
            Dt.Load(Cmd.ExecuteReader())
            ' Only the first matching header row is used. If none exists, Estatus stays empty,
            ' which triggers the check below.
            If Dt.Rows.Count > 0 Then
                Dim Dr As DataRow = Dt.Rows(0)
                CmbEmpresa.Text = Trim(Dr("Id_Empresa"))
                DpFecha.Value = Dr("Fecha")
                CmbSerie.Text = Trim(Dr("Serie"))
                TxtFolioPoliza.Text = String.Format("{0:000000}", Dr("Numero"))
                TxtConcepto.Text = Trim(Dr("Concepto"))
                TxtNomCheque.Text = Trim(Dr("NomCheque"))
                TxtImpCheque.Text = Dr("ImpCheque")
                TxtCifControl.Text = Dr("Cifra")
                txtReferencia.Text = Trim(Dr("Referencia"))
                TxtAutonumSuc.Text = Trim(Dr("AutoNumSuc"))
                TxtUsuario.Text = Trim(Dr("Usuario"))
                DpFechaCaptura.Value = Dr("FechaCap")
                TxtFum.Text = Format(Dr("FUM"), "dd/MM/yyyy HH:mm:ss")
                Estatus = Trim(Dr("Estatus"))
                Cifra = TxtCifControl.Text
            End If
            ' An empty status means the header was not found, or was stored with a blank status.
            ' Saving is then disabled, but the form stays open.
            If Estatus = "" Then
                MsgBox("La póliza '" & PolizaAnt & "' no existe en Pólizas en Captura.", MsgBoxStyle.Critical, "Póliza no Existe")
                CmdAceptar.Enabled = False
            End If
            Text = If(Trim(TxtAccion.Text) = "BAJA", "Eliminar", "Modificar") & " Póliza de Captura '" & sPoliza(PolizaAnt) & "' (" & PolizaAnt & ")"
            MuestraPolizaDet(CmbEmpresa.Text, PolizaAnt)
        End If
        TxtEstatus.Text = Estatus

        ' BAJA shows the voucher read-only. MODIFICA and ALTA leave the header fields editable.
        Dim Editar As Boolean = Trim(TxtAccion.Text) <> "BAJA"
        CmbSerie.Enabled = Editar : TxtFolioPoliza.Enabled = Editar : DpFecha.Enabled = Editar
        TxtConcepto.Enabled = Editar : TxtNomCheque.Enabled = Editar : TxtImpCheque.Enabled = Editar
        TxtCifControl.Enabled = Editar : txtReferencia.Enabled = Editar
        ' Al modificar, el foco empieza en el concepto: salir de la serie trae un folio nuevo.
        If Editar And Trim(TxtAccion.Text) <> "ALTA" Then ActiveControl = TxtConcepto
    End Sub

    ''' <summary>
    ''' Limpia los datos del encabezado y del detalle.
    ''' </summary>
    Private Sub Reset()
        ' Clears only the header text fields, the keys and the grid. The company, series, dates
        ' and the debit/credit totals keep their values.
        TxtFolioPoliza.Text = "" : TxtConcepto.Text = "" : TxtNomCheque.Text = ""
        TxtImpCheque.Text = "" : TxtCifControl.Text = "" : txtReferencia.Text = ""
        TxtAutonumSuc.Text = "" : TxtPoliza.Text = "" : TxtEstatus.Text = ""
        Poliza = "" : PolizaAnt = "" : Cifra = "" : Estatus = ""
        Grid.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Deja la serie escrita como se guarda en Series (sin espacios, en mayúsculas).
    ''' </summary>
    Private Sub TraerSeriePoliza()
        ' Writes only when the text actually differs, e.g. " ab " becomes "AB".
        If CmbSerie.Text <> UCase(Trim(CmbSerie.Text)) Then CmbSerie.Text = UCase(Trim(CmbSerie.Text))
    End Sub

    ''' <summary>
    ''' Llena el grid con los renglones de la póliza en captura y muestra los totales.
    ''' </summary>
    Private Sub MuestraPolizaDet(Empresa As String, Poliza As String)
        ' The counters are reset before each reload, so repeated calls never accumulate. A row
        ' with both amounts non-zero counts on both sides, and NumAsientos counts every row,
        ' including rows with both amounts zero. For example, rows (100,0), (0,60) and (0,40) give
        ' NumDebe 1, NumHaber 2 and totals 100/100, so the panel shows "(3) 0.00" on white.
        NumDebe = 0 : NumHaber = 0 : TotDebe = 0 : TotHaber = 0 : NumAsientos = 0
        Grid.Rows.Clear()
        Dim Cmd As New SqlClient.SqlCommand("Select * From PolizasCapturaDet Where Id_Empresa = @Empresa And Poliza = @Poliza Order By Renglon", Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        Cmd.Parameters.AddWithValue("@Poliza", Trim(Poliza))
        Dim Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader()
        While Dr.Read()
            ' The column order must match the grid's column order, with Renglon first in
            ' COLRENGLON.
            Grid.Rows.Add(Dr("Renglon"), Trim(Dr("id_cuentactb")), Trim(Dr("Id_Sucursal")), Trim(Dr("NomCuenta")),
                          FormatNumber(Dr("Debe"), 2), FormatNumber(Dr("Haber"), 2), Trim(Dr("Concepto")), Trim(Dr("Referencia")),
                          Trim(Dr("id_cuentactb2")), Trim(Dr("nomcuenta2")))
            If Dr("Debe") <> 0 Then NumDebe = NumDebe + 1 : TotDebe = TotDebe + Dr("Debe")
            If Dr("Haber") <> 0 Then NumHaber = NumHaber + 1 : TotHaber = TotHaber + Dr("Haber")
            NumAsientos = NumAsientos + 1
        End While
        Dr.Close()
        MuestraPanel()
    End Sub

    ''' <summary>
    ''' Con captura manual los renglones se agregan, modifican, consultan y eliminan uno a uno.
    ''' </summary>
    Private Sub MetodoLlenado()
        ' The same checkbox state governs all four row buttons.
        CmdNuevo.Enabled = rdoManual.Checked : CmdModificar.Enabled = rdoManual.Checked
        CmdConsultar.Enabled = rdoManual.Checked : CmdEliminar.Enabled = rdoManual.Checked
    End Sub

    ''' <summary>
    ''' Abre frmCtbPolizaDet en el renglón elegido del grid con la acción dada.
    ''' </summary>
    Private Sub AbrirRenglon(Accion As String)
        ' Every row action needs a selected row. Without one the user is told and nothing opens.
        If Grid.CurrentRow Is Nothing Then
            MsgBox("Seleccione un renglón de la póliza.", MsgBoxStyle.Information, "Sin Renglón")
            Exit Sub
        End If
        frmCtbPolizaDet.Text = Accion & " Asiento de Poliza : " & Trim(TxtPoliza.Text)
        frmCtbPolizaDet.TxtAccion.Text = Accion
        ' The row number is taken from the COLRENGLON cell of the current row, so it identifies
        ' the detail row to work on. Unlike CmdNuevo, the concept is not passed.
        frmCtbPolizaDet.TxtRenglon.Text = Grid.CurrentRow.Cells("COLRENGLON").Value
        frmCtbPolizaDet.TxtPoliza.Text = Trim(TxtPoliza.Text)
        frmCtbPolizaDet.TxtEmpresa.Text = Trim(CmbEmpresa.Text)
        frmCtbPolizaDet.TxtSerie.Text = Trim(CmbSerie.Text)
        frmCtbPolizaDet.TxtFolioPoliza.Text = Trim(TxtFolioPoliza.Text)
        frmCtbPolizaDet.DpFecha.Value = DpFecha.Value
        frmCtbPolizaDet.ShowDialog()
        MuestraPolizaDet(CmbEmpresa.Text, TxtPoliza.Text)
    End Sub

    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        AbrirRenglon("MODIFICA")
    End Sub

    Private Sub CmdConsultar_Click(sender As Object, e As EventArgs) Handles CmdConsultar.Click
        AbrirRenglon("CONSULTA")
    End Sub

    Private Sub CmdEliminar_Click(sender As Object, e As EventArgs) Handles CmdEliminar.Click
        AbrirRenglon("BAJA")
    End Sub

    ''' <summary>
    ''' El botón "Ren" del renglón lo muestra en frmCtbPolizaDet.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' Clicks on the header row (index -1) or on any column other than COLRENGLON are ignored.
        If e.RowIndex < 0 OrElse Grid.Columns(e.ColumnIndex).Name <> "COLRENGLON" Then Exit Sub
        ' Making the clicked cell current ensures AbrirRenglon reads the clicked row rather than
        ' an earlier selection.
        Grid.CurrentCell = Grid.Rows(e.RowIndex).Cells(e.ColumnIndex)
        AbrirRenglon("CONSULTA")
    End Sub

    ''' <summary>
    ''' Al elegir la serie en la lista se trae su folio, como al salir del combo.
    ''' </summary>
    Private Sub CmbSerie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSerie.SelectedIndexChanged
        ' Runs only when the combo has focus, so changes made in code, such as Load setting the
        ' text or the company handler clearing the selection, do not fetch a folio.
        If CmbSerie.Focused Then CmbSerie_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Entering or hovering over Cancel or Exit raises the flag, and leaving clears it. The flag is
    ''' only read by the LostFocus handlers of the company, cheque amount and control figure fields.
    ''' </summary>
    Private Sub CmdCancela_MouseEnter(sender As Object, e As EventArgs) Handles CmdCancela.MouseEnter
        BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseHover(sender As Object, e As EventArgs) Handles CmdCancela.MouseHover
        BtnCancelar = True
    End Sub

    Private Sub CmdCancela_MouseLeave(sender As Object, e As EventArgs) Handles CmdCancela.MouseLeave
        BtnCancelar = False
    End Sub

    Private Sub CmdSalir_MouseEnter(sender As Object, e As EventArgs) Handles CmdSalir.MouseEnter
        BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseHover(sender As Object, e As EventArgs) Handles CmdSalir.MouseHover
        BtnCancelar = True
    End Sub

    Private Sub CmdSalir_MouseLeave(sender As Object, e As EventArgs) Handles CmdSalir.MouseLeave
        BtnCancelar = False
    End Sub

End Class
