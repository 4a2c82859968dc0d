' Formatting helpers for this partial form class: one sets alignment and font on the grid and
' shows any failure in a message box instead of raising it; the other enables the start, end and
' single text box for each of eleven fields, plus two account boxes.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmAbcAfeContableAlmacen
    Inherits System.Windows.Forms.Form

    Private Sub FormateaGrid()

        ' Any error, such as a missing column name, jumps to ErrHandler, so the remaining steps
        ' are skipped.
        On Error GoTo ErrHandler

        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColId_Usuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Only the grid-wide font is set here, so the column alignments set above still apply.
        Me.Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        ' Keeps the success path from falling into the error handler.
        Exit Sub

ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub
    ''' <summary>
    ''' Only sets Enabled to True; nothing here disables the boxes again.
    ''' </summary>
    Private Sub ActivaControles()
        Txt_Almacen_Ini.Enabled = True
        Txt_Ventas_Ini.Enabled = True
        Txt_Canc_Ini.Enabled = True
        txt_Devo_Ini.Enabled = True
        txt_DevoRefact_Ini.Enabled = True
        txt_TransferOri_Ini.Enabled = True
        txt_TransferDes_Ini.Enabled = True
        txt_GtiaNoReem_Ini.Enabled = True
        txt_GtiaReem_Ini.Enabled = True
        txt_Costos_Ini.Enabled = True
        txt_CostoRemision_Ini.Enabled = True
        Txt_Almacen_Fin.Enabled = True
        Txt_Ventas_Fin.Enabled = True
        Txt_Canc_Fin.Enabled = True
        txt_Devo_Fin.Enabled = True
        txt_DevoRefact_Fin.Enabled = True
        txt_TransferOri_Fin.Enabled = True
        txt_TransferDes_Fin.Enabled = True
        txt_GtiaNoReem_Fin.Enabled = True
        txt_GtiaReem_Fin.Enabled = True
        txt_Costos_Fin.Enabled = True
        txt_CostoRemision_Fin.Enabled = True
        Txt_Almacen.Enabled = True
        Txt_Ventas.Enabled = True
        Txt_Canc.Enabled = True
        txt_Devo.Enabled = True
        txt_DevoRefact.Enabled = True
        txt_TransferOri.Enabled = True
        txt_TransferDes.Enabled = True
        txt_GtiaNoReem.Enabled = True
        txt_GtiaReem.Enabled = True
        txt_Costos.Enabled = True
        txt_CostoRemision.Enabled = True
        txtCtaini.Enabled = True
        txtCtaFin.Enabled = True
    End Sub

End Class
