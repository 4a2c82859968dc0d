Imports System.Data.SqlClient

''' <summary>
''' Saldos de una cuenta por mes en el ejercicio (CtbSaldos, deudor menos acreedor), de la sucursal
''' ("" = todas), con el renglón del mes consultado elegido. La forma que la abre llena los campos;
''' consulta al activarse y con Refrescar.
''' </summary>
Public Class frmAnalisisCta

    Private Sub frmAnalisisCta_Activated(sender As Object, e As EventArgs) Handles Me.Activated, cmdRefrescar.Click
        ' Builds one aggregate over the CtbSaldos rows of the company, account and year. It holds
        ' the opening balance, then debe_, haber_ and saldo_ for each of the twelve months, and
        ' then the closing-entry debits and credits. Each month's column name ends in the
        ' lowercased pubMesCorto(M). With no Group By the query returns exactly one row, and
        ' Coalesce turns the sums of an empty match into zeros.
        Dim Sql As String = "Select CoalEsce(Sum(saldo_ant), 0) As saldo_ant"
        For M As Integer = 1 To 12
            For Each Campo As String In {"debe_", "haber_", "saldo_"}
                Sql &= ", CoalEsce(Sum(" & Campo & LCase(pubMesCorto(M)) & "), 0) As " & Campo & LCase(pubMesCorto(M))
            Next
        Next
        Sql &= ", CoalEsce(Sum(debe_cie), 0) As debe_cie, CoalEsce(Sum(haber_cie), 0) As haber_cie From CtbSaldos " &
               "Where id_empresa = @Empresa And id_cuentactb = @Cuenta And ejercicio = @Ejercicio"
        ' @Sucursal is always added below, but the statement only names it when a branch is typed;
        ' otherwise all branches are summed.
        If Trim(txtSucursal.Text) <> "" Then Sql &= " And id_sucursal = @Sucursal"
        Dim Dt As New DataTable
        Dt.Columns.Add("Mes")
        Dt.Columns.Add("Saldo Anterior", GetType(Decimal))
        Dt.Columns.Add("Debe", GetType(Decimal))
        Dt.Columns.Add("Haber", GetType(Decimal))
        Dt.Columns.Add("Saldo", GetType(Decimal))
        Using Cmd As New SqlCommand(Sql, Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            Cmd.Parameters.AddWithValue("@Cuenta", Trim(TxtCuentaInicial.Text))
            Cmd.Parameters.AddWithValue("@Ejercicio", Trim(CboEjercicioConsulta.Text))
            Cmd.Parameters.AddWithValue("@Sucursal", Trim(txtSucursal.Text))
            Using Dr As SqlDataReader = Cmd.ExecuteReader()
                Dr.Read()
                Dim Saldo As Decimal = Dr("saldo_ant")
                ' Each month's Saldo Anterior is the balance carried from the row before. With
                ' saldo_ant 100 and a January saldo of 150, January starts at 100 and February at
                ' 150.
                For M As Integer = 1 To 12
                    Dim Mes As String = LCase(pubMesCorto(M))
                    Dt.Rows.Add(NombreMes(M), Saldo, Dr("debe_" & Mes), Dr("haber_" & Mes), Dr("saldo_" & Mes))
                    Saldo = Dr("saldo_" & Mes)
                Next
                ' The CIERRE row starts from December's balance and applies the closing entries. A
                ' balance of 500 with debe_cie 20 and haber_cie 70 ends at 450.
                Dt.Rows.Add("CIERRE", Saldo, Dr("debe_cie"), Dr("haber_cie"), Saldo + Dr("debe_cie") - Dr("haber_cie"))
            End Using
        End Using
        Grid.DataSource = Dt
        ' A numeric month picks its row by position, so month 3 selects index 2.
        If IsNumeric(CboMesConsulta.Text) Then Grid.CurrentCell = Grid.Rows(CInt(CboMesConsulta.Text) - 1).Cells(0)
        Me.Text = "Análisis de Saldos de la Cuenta " & Trim(TxtCuentaInicial.Text) & " del " & Trim(CboEjercicioConsulta.Text)
    End Sub
End Class
