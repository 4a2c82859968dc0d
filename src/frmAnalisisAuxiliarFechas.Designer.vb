<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalisisAuxiliarFechas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtCuentaInicial = New System.Windows.Forms.TextBox()
        Me.LblTxtCuentaInicial = New System.Windows.Forms.Label()
        Me.TxtNombreCuentaInicial = New System.Windows.Forms.TextBox()
        Me.CboSucursal = New System.Windows.Forms.ComboBox()
        Me.LblCboSucursal = New System.Windows.Forms.Label()
        Me.dpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.LbldpFechaIni = New System.Windows.Forms.Label()
        Me.dpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.LbldpFechaFin = New System.Windows.Forms.Label()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTxtCuentaInicial
        '
        Me.LblTxtCuentaInicial.AutoSize = True
        Me.LblTxtCuentaInicial.Location = New System.Drawing.Point(12, 15)
        Me.LblTxtCuentaInicial.Name = "LblTxtCuentaInicial"
        Me.LblTxtCuentaInicial.Text = "Cuenta :"
        '
        'TxtCuentaInicial
        '
        Me.TxtCuentaInicial.Location = New System.Drawing.Point(82, 12)
        Me.TxtCuentaInicial.Name = "TxtCuentaInicial"
        Me.TxtCuentaInicial.Size = New System.Drawing.Size(120, 20)
        Me.TxtCuentaInicial.TabIndex = 0
        '
        'TxtNombreCuentaInicial
        '
        Me.TxtNombreCuentaInicial.Location = New System.Drawing.Point(205, 12)
        Me.TxtNombreCuentaInicial.Name = "TxtNombreCuentaInicial"
        Me.TxtNombreCuentaInicial.Size = New System.Drawing.Size(300, 20)
        Me.TxtNombreCuentaInicial.TabIndex = 1
        Me.TxtNombreCuentaInicial.ReadOnly = True
        '
        'LblCboSucursal
        '
        Me.LblCboSucursal.AutoSize = True
        Me.LblCboSucursal.Location = New System.Drawing.Point(12, 45)
        Me.LblCboSucursal.Name = "LblCboSucursal"
        Me.LblCboSucursal.Text = "Sucursal :"
        '
        'CboSucursal
        '
        Me.CboSucursal.Location = New System.Drawing.Point(82, 42)
        Me.CboSucursal.Name = "CboSucursal"
        Me.CboSucursal.Size = New System.Drawing.Size(80, 20)
        Me.CboSucursal.TabIndex = 2
        '
        'LbldpFechaIni
        '
        Me.LbldpFechaIni.AutoSize = True
        Me.LbldpFechaIni.Location = New System.Drawing.Point(175, 45)
        Me.LbldpFechaIni.Name = "LbldpFechaIni"
        Me.LbldpFechaIni.Text = "Del :"
        '
        'dpFechaIni
        '
        Me.dpFechaIni.Location = New System.Drawing.Point(245, 42)
        Me.dpFechaIni.Name = "dpFechaIni"
        Me.dpFechaIni.Size = New System.Drawing.Size(100, 20)
        Me.dpFechaIni.TabIndex = 3
        Me.dpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'LbldpFechaFin
        '
        Me.LbldpFechaFin.AutoSize = True
        Me.LbldpFechaFin.Location = New System.Drawing.Point(360, 45)
        Me.LbldpFechaFin.Name = "LbldpFechaFin"
        Me.LbldpFechaFin.Text = "Al :"
        '
        'dpFechaFin
        '
        Me.dpFechaFin.Location = New System.Drawing.Point(430, 42)
        Me.dpFechaFin.Name = "dpFechaFin"
        Me.dpFechaFin.Size = New System.Drawing.Size(100, 20)
        Me.dpFechaFin.TabIndex = 4
        Me.dpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(600, 10)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(90, 25)
        Me.cmdRefrescar.TabIndex = 5
        Me.cmdRefrescar.Text = "&Refrescar"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Grid.Location = New System.Drawing.Point(12, 75)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.Size = New System.Drawing.Size(760, 375)
        Me.Grid.TabIndex = 6
        '
        'frmAnalisisAuxiliarFechas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdRefrescar)
        Me.Controls.Add(Me.TxtCuentaInicial)
        Me.Controls.Add(Me.LblTxtCuentaInicial)
        Me.Controls.Add(Me.TxtNombreCuentaInicial)
        Me.Controls.Add(Me.CboSucursal)
        Me.Controls.Add(Me.LblCboSucursal)
        Me.Controls.Add(Me.dpFechaIni)
        Me.Controls.Add(Me.LbldpFechaIni)
        Me.Controls.Add(Me.dpFechaFin)
        Me.Controls.Add(Me.LbldpFechaFin)
        Me.Name = "frmAnalisisAuxiliarFechas"
        Me.Text = "Análisis Auxiliar de la Cuenta por Rango de Fechas"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TxtCuentaInicial As System.Windows.Forms.TextBox
    Friend WithEvents LblTxtCuentaInicial As System.Windows.Forms.Label
    Friend WithEvents TxtNombreCuentaInicial As System.Windows.Forms.TextBox
    Friend WithEvents CboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents LblCboSucursal As System.Windows.Forms.Label
    Friend WithEvents dpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents LbldpFechaIni As System.Windows.Forms.Label
    Friend WithEvents dpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents LbldpFechaFin As System.Windows.Forms.Label
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
End Class
