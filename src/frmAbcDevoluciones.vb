' Declares the controls of a Windows Forms window for recording a movement, each as a Friend
' WithEvents field so that Handles clauses can bind to its events. The inputs cover the cobro and
' invoice dates, cheque, invoice number, rate, subtotal, IVA and total, RFC, CURP, company,
' movement type and observations. A grid, whose columns mirror those inputs plus status, Fum and
' user, shows the rows, with a progress bar and a Crystal Reports document alongside. The
' DesignerGenerated attribute marks the class as maintained by the Windows Forms designer, and the
' two private fields at the end are state that every member of the class can reach.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAbcDevoluciones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dpFechaCob As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCheque As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtIVA As System.Windows.Forms.TextBox
    Friend WithEvents txtSubtotal As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its txt prefix this is a ComboBox, not a TextBox, so any code that reads or sets the
    ''' rate must use ComboBox members.
    ''' </summary>
    Friend WithEvents txtTasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dpFechaFact As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRFC As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCurp As System.Windows.Forms.TextBox
    Friend WithEvents cmbEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The ProgressBar's Value must stay between its Minimum and Maximum, or setting it throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents cmbTipoMov As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Being a WithEvents field, the report document can raise events to Handles clauses in this
    ''' class like the controls do.
    ''' </summary>
    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Every column declared below is a text box column, so its cells are shown and edited as text
    ''' whatever type of value they hold.
    ''' </summary>
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents ColMovto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaMovto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRFCProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCheque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIvaTrasl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImporteTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoMovto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaCobro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColObservaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Its typed table enforces the column names and types of the dataset schema, so values put
    ''' into its rows must match that schema.
    ''' </summary>
    Private DtCuentas As New dsContabilidad.rptReporteIVADataTable
    ''' <summary>
    ''' The row is declared without a value, so it stays Nothing until assigned, and reading its
    ''' fields before then throws NullReferenceException.
    ''' </summary>
    Private RowTemp As DataRow

End Class
