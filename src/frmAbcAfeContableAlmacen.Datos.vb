' Maintains the per-company account codes (the ctactb_ columns of AfContable_Almacen) for the item
' hierarchy of division, department, family and, optionally, article. EstableceSql builds one
' query used in two ways: mode 1 filters by the consultation combo boxes and feeds RellenaGrid,
' and any other mode targets the single key held in sDiv, sDep, sFam and sArt and feeds
' TraerDatosAfContable. The chkPorArticulo box decides whether that query lists family-level rows
' or article-level rows. The remaining helpers switch buttons and text boxes between browsing and
' editing, clear the fields, preload default codes from Cli_TipoDoctos, count article entries
' beneath a level and insert a new assignment. Every query runs on the shared open connection
' Glb_cnnServer and is scoped to Glb_Id_Empresa.
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports System.Drawing.Color


Partial Public Class frmAbcAfeContableAlmacen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Locks every range box (_Ini and _Fin) and every single-entry account box, so the user can
    ''' only type in the account range boxes. The AlmRemision and VOR boxes are not touched here and
    ''' keep whatever enabled state they already had.
    ''' </summary>
    Private Sub DesActivaControles()
        Txt_Almacen_Ini.Enabled = False
        Txt_Ventas_Ini.Enabled = False
        Txt_Canc_Ini.Enabled = False
        txt_Devo_Ini.Enabled = False
        txt_DevoRefact_Ini.Enabled = False
        txt_TransferOri_Ini.Enabled = False
        txt_TransferDes_Ini.Enabled = False
        txt_GtiaNoReem_Ini.Enabled = False
        txt_GtiaReem_Ini.Enabled = False
        txt_Costos_Ini.Enabled = False
        txt_CostoRemision_Ini.Enabled = False
        Txt_Almacen_Fin.Enabled = False
        Txt_Ventas_Fin.Enabled = False
        Txt_Canc_Fin.Enabled = False
        txt_Devo_Fin.Enabled = False
        txt_DevoRefact_Fin.Enabled = False
        txt_TransferOri_Fin.Enabled = False
        txt_TransferDes_Fin.Enabled = False
        txt_GtiaNoReem_Fin.Enabled = False
        txt_GtiaReem_Fin.Enabled = False
        txt_Costos_Fin.Enabled = False
        txt_CostoRemision_Fin.Enabled = False

        Txt_Almacen.Enabled = False
        Txt_Ventas.Enabled = False
        Txt_Canc.Enabled = False
        txt_Devo.Enabled = False
        txt_DevoRefact.Enabled = False
        txt_TransferOri.Enabled = False

        txt_TransferDes.Enabled = False
        txt_GtiaNoReem.Enabled = False
        txt_GtiaReem.Enabled = False
        txt_Costos.Enabled = False
        txt_CostoRemision.Enabled = False

        ' These two range boxes are the only inputs this method leaves editable.
        txtCtaini.Enabled = True
        txtCtaFin.Enabled = True

    End Sub

    ''' <summary>
    ''' Enables the row actions (modify, query, delete), while ActivaOpciones and DesActivaOpciones
    ''' govern the accept and cancel pair. Callers move between browsing and editing by calling one
    ''' method from each pair.
    ''' </summary>
    Private Sub ActivaAcciones()
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    Private Sub DesActivaAcciones()
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdEliminar.Enabled = False
    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the text of every range box, single-entry box, hierarchy box and description box, and
    ''' unchecks chkPorArtiE. Enabled states are left as they are, so callers still choose the mode
    ''' with the methods above.
    ''' </summary>
    Private Sub Reset()
        Txt_Almacen_Ini.Text = ""
        Txt_Ventas_Ini.Text = ""
        Txt_Canc_Ini.Text = ""
        txt_Devo_Ini.Text = ""
        txt_DevoRefact_Ini.Text = ""
        txt_TransferOri_Ini.Text = ""
        txt_TransferDes_Ini.Text = ""
        txt_GtiaNoReem_Ini.Text = ""
        txt_GtiaReem_Ini.Text = ""
        txt_Costos_Ini.Text = ""
        txt_CostoRemision_Ini.Text = ""
        txt_AlmRemision_Ini.Text = ""
        txt_VOR_Ini.Text = ""
        Txt_Almacen_Fin.Text = ""
        Txt_Ventas_Fin.Text = ""
        Txt_Canc_Fin.Text = ""
        txt_Devo_Fin.Text = ""
        txt_DevoRefact_Fin.Text = ""
        txt_TransferOri_Fin.Text = ""
        txt_TransferDes_Fin.Text = ""
        txt_GtiaNoReem_Fin.Text = ""
        txt_GtiaReem_Fin.Text = ""
        txt_Costos_Fin.Text = ""
        txt_CostoRemision_Fin.Text = ""
        txt_AlmRemision_Fin.Text = ""
        txt_VOR_Fin.Text = ""

        Txt_Almacen.Text = ""
        Txt_Ventas.Text = ""
        Txt_Canc.Text = ""
        txt_Devo.Text = ""
        txt_DevoRefact.Text = ""
        txt_TransferOri.Text = ""

        txt_TransferDes.Text = ""
        txt_GtiaNoReem.Text = ""
        txt_GtiaReem.Text = ""
        txt_Costos.Text = ""
        txt_CostoRemision.Text = ""
        txt_AlmRemision.Text = ""
        txt_VOR.Text = ""
        txtCtaini.Text = ""
        txtCtaFin.Text = ""

        txtDep.Text = ""
        txtDepto.Text = ""
        txtDiv.Text = ""
        txtDivision.Text = ""
        txtFam.Text = ""
        txtFamilia.Text = ""
        txt_Articulo.Text = ""
        txtDescripcion.Text = ""
        chkPorArtiE.Checked = False
    End Sub

    ''' <summary>
    ''' Returns the SELECT text and does not execute it. An iOpc of 1 builds the grid listing, and
    ''' any other value builds the single-record lookup. Literal values are embedded with each
    ''' single quote doubled by Replace, so a family typed as O'X is sent as 'O''X'.
    ''' </summary>
    Private Function EstableceSql(ByVal iOpc As Integer) As String
        Dim sSql As String = ""
        ' Family-level listing. alm.Familias is left-joined to the assignments so that every
        ' family appears, even one with no assignment. A family without a match returns empty
        ' strings for its codes, 1990/01/01 for Fum and 0 for PorArticulo.
        If chkPorArticulo.Checked = False Then
            sSql = sSql + " SELECT '" & Replace(Glb_Id_Empresa, "'", "''") & "' as Id_Empresa, " &
                   "COALESCE (F.Division, '') AS Division, " &
                   "COALESCE (F.Depto, '') AS Depto, " &
                   "COALESCE (F.Familia, '') AS Familia, " &
                   "COALESCE (Articulo, '') AS Articulo, " &
                   "COALESCE (F.Nombre, '') AS Descripcion ,"

            sSql = sSql + " COALESCE (ctactb_Almacen, '') AS Almacen, " &
                   "COALESCE (ctactb_Ventas, '') AS Ventas, " &
                   "COALESCE (ctactb_Canc, '') AS Canc, " &
                   "COALESCE (ctactb_Devo, '') AS Devo, "

            sSql = sSql + " COALESCE (ctactb_DevoReFact, '') AS DevoReFact, " &
                   "COALESCE (ctactb_TransferOri, '') AS TransferOri, " &
                   "COALESCE (ctactb_TransferDes, '') AS TransferDes, "

            sSql = sSql + " COALESCE (ctactb_GtiaNoReem, '') AS GtiaNoReem, " &
                   "COALESCE (ctactb_GtiaReem, '') AS GtiaReem,COALESCE (ctactb_VOR, '') AS VOR," &
                   " COALESCE (ctactb_Costos, '') AS Costos,COALESCE (ctactb_CostoRemision, '') AS CostoRemision, COALESCE (ctactb_AlmRemision, '') AS AlmRemision, "

            sSql = sSql + " COALESCE (A.Fum,'1990/01/01') AS Fum, " &
                   "COALESCE (A.Id_Usuario, '') AS Id_Usuario,Coalesce(A.PorArticulo ,0) as PorArticulo "
            sSql = sSql + " FROM   alm.Familias F "

            sSql = sSql + " Left Join "
            ' The extra condition on the length of Articulo keeps only assignments whose Articulo
            ' is empty or null, so article-level entries never add duplicate rows to a family.
            sSql = sSql + " afcontable_Almacen A on A.Id_Empresa = '" & Replace(Glb_Id_Empresa, "'", "''") & "' and F.familia=A.Familia   and F.depto=A.Depto and F.division = A.Division  and len(Coalesce(A.Articulo,'')) <=0"
            ' A combo value of "0" means that level is not filtered. For example, family "0",
            ' department "D1" and division "0" add only the Depto condition.
            If iOpc = 1 Then
                sSql = sSql + " Where F.Familia <> ''"
                If CboFamiliaConsulta.SelectedValue <> "0" Then sSql = sSql + " And F.Familia ='" & Replace(Trim(CboFamiliaConsulta.SelectedValue), "'", "''") + "'"
                If CboDeptoConsulta.SelectedValue <> "0" Then sSql = sSql + " And F.Depto ='" & Replace(Trim(CboDeptoConsulta.SelectedValue), "'", "''") + "'"
                If CboDivisionConsulta.SelectedValue <> "0" Then sSql = sSql + " And F.Division ='" & Replace(Trim(CboDivisionConsulta.SelectedValue), "'", "''") + "'"
            Else
                ' Lookup mode depends on sFam, sDep and sDiv being set before the call. The
                ' article condition is added only when sArt is not blank.
                sSql = sSql + " Where F.Familia <> ''"
                sSql = sSql + " And F.Familia ='" & Replace(Trim(sFam), "'", "''") + "'"
                sSql = sSql + " And F.Depto ='" & Replace(Trim(sDep), "'", "''") + "'"
                sSql = sSql + " And F.Division ='" & Replace(Trim(sDiv), "'", "''") + "'"
                If Len(Trim(sArt)) > 0 Then
                    sSql = sSql + " And F.Articulo ='" & Replace(Trim(sArt), "'", "''") + "'"
                End If

            End If
        Else

            ' Article-level listing. alm.Articulos is joined to the assignments on all four keys,
            ' so each article shows its own codes, or empty strings when it has none.
            sSql = sSql + " SELECT  '" & Replace(Glb_Id_Empresa, "'", "''") & "' as Id_Empresa, " &
                   "COALESCE (F.Division, '') AS Division, " &
                   "COALESCE (F.Depto, '') AS Depto, " &
                   "COALESCE (F.Familia, '') AS Familia, " &
                   "COALESCE (F.Articulo, '') AS Articulo,COALESCE (F.Nombre, '') AS Descripcion, "

            sSql = sSql + " COALESCE (ctactb_Almacen, '') AS Almacen, " &
                   "COALESCE (ctactb_Ventas, '') AS Ventas, " &
                   "COALESCE (ctactb_Canc, '') AS Canc, " &
                   "COALESCE (ctactb_Devo, '') AS Devo, "

            sSql = sSql + " COALESCE (ctactb_DevoReFact, '') AS DevoReFact, " &
                   "COALESCE (ctactb_TransferOri, '') AS TransferOri, " &
                   "COALESCE (ctactb_TransferDes, '') AS TransferDes, "

            sSql = sSql + " COALESCE (ctactb_GtiaNoReem, '') AS GtiaNoReem, " &
                   "COALESCE (ctactb_GtiaReem, '') AS GtiaReem,COALESCE (ctactb_VOR, '') AS VOR, " &
                   "COALESCE (ctactb_Costos, '') AS Costos, " &
                   " COALESCE (ctactb_Costos, '') AS Costos,COALESCE (ctactb_CostoRemision, '') AS CostoRemision,COALESCE (ctactb_AlmRemision, '') AS AlmRemision,  "

            sSql = sSql + " COALESCE (A.Fum,'1990/01/01') AS Fum, " &
                   "COALESCE (A.Id_Usuario, '') AS Id_Usuario,Coalesce(A.PorArticulo ,0) as PorArticulo "
            sSql = sSql + " FROM   alm.Articulos F "
            sSql = sSql + " Left Join "
            sSql = sSql + " afcontable_Almacen A on A.Id_Empresa = '" & Replace(Glb_Id_Empresa, "'", "''") & "' and F.familia=A.Familia   and F.depto=A.Depto and F.division = A.Division and F.Articulo =A.Articulo  "
            If iOpc = 1 Then
                sSql = sSql + " Where F.articulo <> ''"
                If CboFamiliaConsulta.SelectedValue <> "0" Then sSql = sSql + " And F.Familia ='" & Replace(Trim(CboFamiliaConsulta.SelectedValue), "'", "''") + "'"
                If CboDeptoConsulta.SelectedValue <> "0" Then sSql = sSql + " And F.Depto ='" & Replace(Trim(CboDeptoConsulta.SelectedValue), "'", "''") + "'"
                If CboDivisionConsulta.SelectedValue <> "0" Then sSql = sSql + " And F.Division ='" & Replace(Trim(CboDivisionConsulta.SelectedValue), "'", "''") + "'"
                ' txtCodigoSDK is matched as a substring with LIKE, so typing 12 lists every
                ' article whose code contains 12.
                If Len(Trim(txtCodigoSDK.Text)) > 0 Then sSql = sSql + " And F.Articulo like '%" & Replace(Trim(txtCodigoSDK.Text), "'", "''") + "%'"
                ' Article rows are listed only for families that have at least one assignment
                ' flagged PorArticulo = 1 for this company.
                sSql = sSql + " And F.Familia in  (select distinct(Familia) From afcontable_Almacen where PorArticulo =1 and Id_Empresa = '" & Replace(Glb_Id_Empresa, "'", "''") & "')"

            Else
                ' In article lookup mode all four keys are required, and sArt is compared even
                ' when it is blank.
                sSql = sSql + " Where F.articulo <> ''"
                sSql = sSql + " And F.Familia ='" & Replace(Trim(sFam), "'", "''") + "'"
                sSql = sSql + " And F.Depto ='" & Replace(Trim(sDep), "'", "''") + "'"
                sSql = sSql + " And F.Division ='" & Replace(Trim(sDiv), "'", "''") + "'"
                sSql = sSql + " And F.Articulo ='" & Replace(Trim(sArt), "'", "''") + "'"
            End If

        End If
        ' Both branches end with the same ordering. The names used here are the output aliases, so
        ' the grid reads top-down through the hierarchy.
        sSql = sSql + " Order By " &
                      "  Division, " &
                      "Depto, " &
                      "Familia, " &
                      "Articulo  " &
                      " "
        Return sSql

    End Function

    ''' <summary>
    ''' Reloads the grid from the mode 1 query. Each record becomes one row, shaded light green when
    ''' PorArticulo is 1 and light yellow otherwise, and the progress bar advances as rows arrive.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo ErrHandler
        Dim iReg As Integer
        Dim sSql As String

        sSql = EstableceSql(1)

        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()

        iReg = 0
        Barra.Value = 0
        Dim cmd As New SqlCommand(sSql, Glb_cnnServer)
        Dim tmpReader As SqlDataReader = cmd.ExecuteReader()

        If tmpReader.HasRows Then
            Do While tmpReader.Read()
                ' The values are added by position, so their order must match the Grid column
                ' order, not the column order of the query (VOR comes after Costos here).
                ' PorArticulo is passed raw, and Fum is formatted as day/month/year with a 24-hour
                ' time.
                Grid.Rows.Add(Trim(tmpReader("Id_empresa")),
                                        Trim(tmpReader("Division")),
                                        Trim(tmpReader("Depto")),
                                        Trim(tmpReader("Familia")),
                                        Trim(tmpReader("Articulo")),
                                        Trim(tmpReader("Descripcion")),
                                        Trim(tmpReader("Almacen")),
                                        Trim(tmpReader("Ventas")),
                                        Trim(tmpReader("Canc")),
                                        Trim(tmpReader("Devo")),
                                        Trim(tmpReader("DevoReFact")),
                                        Trim(tmpReader("TransferOri")),
                                        Trim(tmpReader("TransferDes")),
                                        Trim(tmpReader("GtiaNoReem")),
                                        Trim(tmpReader("GtiaReem")),
                                        Trim(tmpReader("Costos")),
                                        Trim(tmpReader("VOR")),
                                        Trim(tmpReader("CostoRemision")),
                                        Trim(tmpReader("AlmRemision")),
                                        tmpReader("PorArticulo"),
                      Format(tmpReader("fum"), "dd/MM/yyyy HH:mm:ss"),
                      Trim(tmpReader("Id_Usuario")))

                ' Only a value of exactly 1 gets the green shade. A missing assignment comes back
                ' as 0 through COALESCE and is shaded yellow.
                If tmpReader("PorArticulo") = 1 Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                End If

                iReg = iReg + 1
                ' Maximum is kept one above the count so that setting Value never exceeds it. For
                ' example, after 3 rows Maximum is 4 and Value is 3, and the line after the loop
                ' sets Value to 4.
                Barra.Maximum = iReg + 1
                Barra.Value = iReg
            Loop
        End If
        Barra.Value = Barra.Maximum
        ' The title count is iReg, which counts data rows only and excludes the trailing row added
        ' below.
        Me.Text = " ( " & iReg & " ) Afectaciones Contables Encontradas  "
        Cursor = Cursors.Default
        ' A yellow trailing row is appended after the data every time, even when nothing matched.
        ' Only nine cells are given, and the rest stay empty.
        Grid.Rows.Add("", "", "", "", "", "", "", "", "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow


        tmpReader.Close()
        tmpReader = Nothing
        cmd = Nothing

        Exit Sub

' Closing the reader matters because an open reader on the shared Glb_cnnServer blocks later
' commands on that connection. Rows already added stay in the grid after the message is shown.
ErrHandler:
        If Not tmpReader Is Nothing Then tmpReader.Close()
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")

    End Sub

    ''' <summary>
    ''' Fills the edit fields from the first row of the mode 2 query, so sDiv, sDep, sFam and sArt
    ''' must be set before the call. It returns True when a row was found, and False after showing a
    ''' message on any error.
    ''' </summary>
    Public Function TraerDatosAfContable() As Boolean
        On Error GoTo ErrHandler
        Dim sSql As String
        Dim cmd As SqlCommand
        Dim tmpReader As SqlDataReader

        sSql = EstableceSql(2)

        cmd = New SqlCommand(sSql, Glb_cnnServer)
        tmpReader = cmd.ExecuteReader()

        ' Only the first row is read. When nothing matches, the fields keep their previous values
        ' and the function returns False.
        If tmpReader.HasRows Then
            TraerDatosAfContable = True
            tmpReader.Read()
            txtDiv.Text = Trim(tmpReader("Division"))
            txtDep.Text = Trim(tmpReader("Depto"))
            txtFam.Text = Trim(tmpReader("Familia"))
            txtDescripcion.Text = Trim(tmpReader("Descripcion"))
            txt_Articulo.Text = Trim(tmpReader("Articulo"))
            Txt_Almacen.Text = Trim(tmpReader("Almacen"))
            Txt_Ventas.Text = Trim(tmpReader("Ventas"))
            Txt_Canc.Text = Trim(tmpReader("Canc"))
            txt_Devo.Text = Trim(tmpReader("Devo"))
            txt_DevoRefact.Text = Trim(tmpReader("DevoReFact"))
            txt_TransferOri.Text = Trim(tmpReader("TransferOri"))
            txt_TransferDes.Text = Trim(tmpReader("TransferDes"))
            txt_GtiaNoReem.Text = Trim(tmpReader("GtiaNoReem"))
            txt_GtiaReem.Text = Trim(tmpReader("GtiaReem"))
            txt_Costos.Text = Trim(tmpReader("Costos"))
            txt_CostoRemision.Text = Trim(tmpReader("CostoRemision"))
            txt_AlmRemision.Text = Trim(tmpReader("AlmRemision"))
            txt_VOR.Text = Trim(tmpReader("VOR"))
            ' A PorArticulo of 1 checks the box, and any other value unchecks it.
            chkPorArtiE.Checked = IIf(tmpReader("PorArticulo") = 1, True, False)
            ' The per-article flag stays editable only on a family-level record (blank article).
            ' On an article record it is locked.
            If Len(Trim(txt_Articulo.Text)) = 0 Then
                chkPorArtiE.Enabled = True
            Else
                chkPorArtiE.Enabled = False
            End If
        End If
        tmpReader.Close()
        cmd = Nothing
        tmpReader = Nothing
        Exit Function

ErrHandler:

        cmd = Nothing
        If Not tmpReader Is Nothing Then tmpReader.Close()
        tmpReader = Nothing
        TraerDatosAfContable = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosAfContable )")

    End Function

    ''' <summary>
    ''' Preloads six of the _Ini boxes with the ctactb_AfContableAlm code of matching document
    ''' types. The key T is Tipo, or Tipo_Subtipo when a subtype exists. For example, Tipo
    ''' CANCELACION with subtipo FACTURA gives CANCELACION_FACTURA.
    ''' </summary>
    Public Sub TraerCtasCliTipoDoctos()
        On Error GoTo ErrHandler
        Dim sSql As String
        Dim cmd As SqlCommand
        Dim tmpReader As SqlDataReader

        sSql = " Select rtrim(Tipo)  + case when len(rtrim(subtipo))>0 then   '_' + rtrim(subtipo) else '' end    as T ,"
        sSql = sSql & " ctactb_AfContableAlm From Cli_TipoDoctos Where  Id_Empresa = @Id_Empresa"

        cmd = New SqlCommand(sSql, Glb_cnnServer)
        ' Concatenating with an empty string turns a Nothing company id into an empty string, so
        ' the parameter always has a value.
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        tmpReader = cmd.ExecuteReader()

        If tmpReader.HasRows Then
            Do While tmpReader.Read()

                ' Matching ignores case through UCase. Types not listed here are skipped, and when
                ' several rows give the same key, the last one read wins.
                If UCase(Trim(tmpReader("T"))) = "FACTURA" Then
                    Txt_Ventas_Ini.Text = Trim(tmpReader("ctactb_AfContableAlm"))
                End If
                If UCase(Trim(tmpReader("T"))) = "CANCELACION_FACTURA" Then
                    Txt_Canc_Ini.Text = Trim(tmpReader("ctactb_AfContableAlm"))
                End If
                If UCase(Trim(tmpReader("T"))) = "DEVOLUCION_PRODUCTO" Then
                    txt_Devo_Ini.Text = Trim(tmpReader("ctactb_AfContableAlm"))
                End If
                If UCase(Trim(tmpReader("T"))) = "DEVOLUCION_REFACTURACION" Then
                    txt_DevoRefact_Ini.Text = Trim(tmpReader("ctactb_AfContableAlm"))
                End If
                If UCase(Trim(tmpReader("T"))) = "GARANTIA_NO_REEMBOLZABLE" Then
                    txt_GtiaNoReem_Ini.Text = Trim(tmpReader("ctactb_AfContableAlm"))
                End If
                If UCase(Trim(tmpReader("T"))) = "GARANTIA_REEMBOLZABLE" Then
                    txt_GtiaReem_Ini.Text = Trim(tmpReader("ctactb_AfContableAlm"))
                End If
            Loop
        End If
        tmpReader.Close()
        cmd = Nothing
        tmpReader = Nothing
        Exit Sub

ErrHandler:

        cmd = Nothing
        If Not tmpReader Is Nothing Then tmpReader.Close()
        tmpReader = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerCtasCliTipoDoctos )")
    End Sub

    ''' <summary>
    ''' Reports whether any article-level assignment exists beneath the hierarchy level in the edit
    ''' boxes. It returns True when the count is above zero.
    ''' </summary>
    Public Function ValidaAfContableNivelInferior() As Boolean
        On Error GoTo ErrHandler

        ValidaAfContableNivelInferior = False
        Dim sSql As String
        Dim cmd As SqlCommand
        Dim tmpReader As SqlDataReader

        ' The filter narrows as more of the hierarchy is filled in. With only a division, every
        ' article entry under that division is counted.
        sSql = " select count(*) From AfContable_Almacen"
        sSql = sSql & " Where id_empresa = @Id_Empresa And Articulo <> ''"
        sSql = sSql & " And Division= @Division"
        If Len(Trim(txtDep.Text)) > 0 Then sSql = sSql & " And Depto = @Depto"
        If Len(Trim(txtFam.Text)) > 0 Then sSql = sSql & " And Familia = @Familia"
        If Len(Trim(txt_Articulo.Text)) > 0 Then sSql = sSql & " And Articulo = @Articulo"

        ' All five parameters are always added. Those whose condition was not appended are simply
        ' not referenced by the query text.
        cmd = New SqlCommand(sSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Division", Trim(txtDiv.Text))
        cmd.Parameters.AddWithValue("@Depto", Trim(txtDep.Text))
        cmd.Parameters.AddWithValue("@Familia", Trim(txtFam.Text))
        cmd.Parameters.AddWithValue("@Articulo", Trim(txt_Articulo.Text))
        tmpReader = cmd.ExecuteReader()

        If tmpReader.HasRows Then
            tmpReader.Read()
            ValidaAfContableNivelInferior = tmpReader(0) > 0
        End If

        tmpReader.Close()
        cmd = Nothing
        Exit Function
ErrHandler:
        ' Any error yields True without a message, so a failed check is reported the same as
        ' finding lower-level entries.
        ValidaAfContableNivelInferior = True
        Exit Function
    End Function

    ''' <summary>
    ''' Inserts one assignment built from the edit boxes, stamped with Glb_Usuario and the time on
    ''' the client machine. It returns True on success. Any database error, such as a rejected
    ''' duplicate, shows a message and returns False.
    ''' </summary>
    Private Function InsertaAfeContable() As Boolean
        On Error GoTo ErrHandler
        InsertaAfeContable = False

        Dim sSql As String = ""
        Dim cmd As SqlCommand

        sSql = sSql + " Insert Into   " &
        " AfContable_Almacen    " &
        " (id_empresa,  " &
        " Division,   " &
        " Depto,         " &
        " Familia,        " &
        " Articulo,  " &
        " ctactb_Almacen," &
        " ctactb_Ventas," &
        " ctactb_Canc," &
        " ctactb_Devo," &
        " ctactb_DevoReFact," &
        " ctactb_TransferOri," &
        " ctactb_TransferDes," &
        " ctactb_GtiaNoReem," &
        " ctactb_GtiaReem," &
        " ctactb_Costos," &
        " ctactb_CostoRemision," &
        " ctactb_AlmRemision," &
        " ctactb_VOR," &
        " PorArticulo," &
        " Fum,          " &
        " id_Usuario)   "


        sSql = sSql + " Values    (   " &
         "@Id_Empresa,   " &
         "@Division,         " &
         "@Depto,         " &
         "@Familia,  " &
         "@Articulo,  " &
         "@Almacen,  " &
         "@Ventas,  " &
         "@Canc,  " &
         "@Devo,  " &
         "@DevoReFact,  " &
         "@TransferOri,  " &
         "@TransferDes,  " &
         "@GtiaNoReem,  " &
         "@GtiaReem,  " &
         "@Costos,  " &
         "@CostoRemision,  " &
         "@AlmRemision,  " &
         "@VOR,  "
        ' PorArticulo is written as a literal 1 or 0 taken from chkPorArtiE, not as a parameter.
        If chkPorArtiE.Checked = True Then
            sSql = sSql + "1,"
        Else
            sSql = sSql + "0,"
        End If
        ' Fum is written as text in year/month/day order with a 24-hour time, for example
        ' 2000/01/31 14:05:00.
        sSql = sSql + "'" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "', " &
            "@Id_Usuario)            "

        cmd = New SqlCommand(sSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Division", Trim(txtDiv.Text))
        cmd.Parameters.AddWithValue("@Depto", Trim(txtDep.Text))
        cmd.Parameters.AddWithValue("@Familia", Trim(txtFam.Text))
        cmd.Parameters.AddWithValue("@Articulo", Trim(txt_Articulo.Text))
        cmd.Parameters.AddWithValue("@Almacen", Trim(Txt_Almacen.Text))
        cmd.Parameters.AddWithValue("@Ventas", Trim(Txt_Ventas.Text))
        cmd.Parameters.AddWithValue("@Canc", Trim(Txt_Canc.Text))
        cmd.Parameters.AddWithValue("@Devo", Trim(txt_Devo.Text))
        cmd.Parameters.AddWithValue("@DevoReFact", Trim(txt_DevoRefact.Text))
        cmd.Parameters.AddWithValue("@TransferOri", Trim(txt_TransferOri.Text))
        cmd.Parameters.AddWithValue("@TransferDes", Trim(txt_TransferDes.Text))
        cmd.Parameters.AddWithValue("@GtiaNoReem", Trim(txt_GtiaNoReem.Text))
        cmd.Parameters.AddWithValue("@GtiaReem", Trim(txt_GtiaReem.Text))
        cmd.Parameters.AddWithValue("@Costos", Trim(txt_Costos.Text))
        cmd.Parameters.AddWithValue("@CostoRemision", Trim(txt_CostoRemision.Text))
        cmd.Parameters.AddWithValue("@AlmRemision", Trim(txt_AlmRemision.Text))
        cmd.Parameters.AddWithValue("@VOR", Trim(txt_VOR.Text))
        cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        cmd.ExecuteNonQuery()
        cmd = Nothing
        ' Returning before the label keeps a successful insert from falling into the error handler
        ' and its message.
        Return True
ErrHandler:
        cmd = Nothing
        InsertaAfeContable = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaAfeContable )")
    End Function
End Class
