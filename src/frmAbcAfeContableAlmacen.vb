' Declares the controls and form-level state for a form that inherits System.Windows.Forms.Form,
' as a designer-generated partial class whose members every other partial part of
' frmAbcAfeContableAlmacen shares. The controls are labels, text boxes, one button and a set of
' DataGridViewTextBoxColumn objects. Every control field is Friend WithEvents, so handlers
' declared with Handles clauses in any part of the class attach to whatever instance the field
' holds at the time. Seven private fields at the end hold strings and integers that the class's
' methods share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAbcAfeContableAlmacen
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new Label to one of these WithEvents fields detaches Handles-based handlers from
    ''' the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents lblTransferOri As System.Windows.Forms.Label
    Friend WithEvents lblDevoReFact As System.Windows.Forms.Label
    Friend WithEvents lblDevo As System.Windows.Forms.Label
    Friend WithEvents lblCanc As System.Windows.Forms.Label
    Friend WithEvents lblVentas As System.Windows.Forms.Label
    Friend WithEvents lblAlmacen As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtCtaini and txtCtaFin form a standalone pair with an Ini and a Fin suffix, apart from the
    ''' per-account groups that follow.
    ''' </summary>
    Friend WithEvents txtCtaini As System.Windows.Forms.TextBox
    Friend WithEvents txtCtaFin As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each of the ten text boxes with an _Ini suffix here matches a box of the same name without
    ''' the suffix further down. Only CostoRemision, VOR and AlmRemision also get a _Fin box.
    ''' </summary>
    Friend WithEvents txt_Costos_Ini As System.Windows.Forms.TextBox
    Friend WithEvents txt_GtiaReem_Ini As System.Windows.Forms.TextBox
    Friend WithEvents txt_GtiaNoReem_Ini As System.Windows.Forms.TextBox
    Friend WithEvents txt_TransferDes_Ini As System.Windows.Forms.TextBox
    Friend WithEvents txt_TransferOri_Ini As System.Windows.Forms.TextBox
    Friend WithEvents txt_DevoRefact_Ini As System.Windows.Forms.TextBox
    Friend WithEvents txt_Devo_Ini As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Canc_Ini As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Ventas_Ini As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Almacen_Ini As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are the unsuffixed counterparts of the ten _Ini boxes above, declared in the same
    ''' order.
    ''' </summary>
    Friend WithEvents txt_Costos As System.Windows.Forms.TextBox
    Friend WithEvents txt_GtiaReem As System.Windows.Forms.TextBox
    Friend WithEvents txt_GtiaNoReem As System.Windows.Forms.TextBox
    Friend WithEvents txt_TransferDes As System.Windows.Forms.TextBox
    Friend WithEvents txt_TransferOri As System.Windows.Forms.TextBox
    Friend WithEvents txt_DevoRefact As System.Windows.Forms.TextBox
    Friend WithEvents txt_Devo As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Canc As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Ventas As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Almacen As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Any handler wired to this button through a Handles clause must name the field btn_ exactly
    ''' as it stands.
    ''' </summary>
    Friend WithEvents btn_ As System.Windows.Forms.Button
    Friend WithEvents txt_CostoRemision As System.Windows.Forms.TextBox
    Friend WithEvents txt_CostoRemision_Ini As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_CostoRemision_Fin As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaring the grid columns as fields lets code refer to each column object directly instead
    ''' of looking it up by name or index.
    ''' </summary>
    Friend WithEvents ColEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDivision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFamilia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaAlmacen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaVentas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaCanc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaDevo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaDevoRefact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaTransferOri As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaTransferDes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaGtiaNoReem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaGtiaReem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaCostos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_VOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaCtoVtaRemision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCtaCtoAlmRemision As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Like every column declared here, these are text box columns, so their cell values are shown
    ''' and edited as text.
    ''' </summary>
    Friend WithEvents ColPorArt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' VOR, AlmRemision and CostoRemision each have a base box plus _Ini and _Fin boxes. A label
    ''' field is declared between the _Ini and _Fin box of each.
    ''' </summary>
    Friend WithEvents txt_VOR_Ini As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_VOR_Fin As System.Windows.Forms.TextBox
    Friend WithEvents txt_AlmRemision As System.Windows.Forms.TextBox
    Friend WithEvents txt_AlmRemision_Ini As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_AlmRemision_Fin As System.Windows.Forms.TextBox
    Friend WithEvents txt_VOR As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes these fields Private to the class but visible across all its
    ''' partial parts. The strings start as Nothing and the integers as 0 until some code assigns
    ''' them.
    ''' </summary>
    Dim Empresa As String
    Dim sDiv As String
    Dim sDep As String
    Dim sFam As String
    Dim sArt As String
    ''' <summary>
    ''' iPorArt and iOpt are Integer rather than Boolean, so they can hold values other than 0 and
    ''' 1.
    ''' </summary>
    Dim iPorArt As Integer
    Dim iOpt As Integer
End Class
