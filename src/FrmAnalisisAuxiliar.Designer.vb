<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnalisisAuxiliar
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
        Me.CboEjercicioConsulta = New System.Windows.Forms.ComboBox()
        Me.LblCboEjercicioConsulta = New System.Windows.Forms.Label()
        Me.CboMesConsulta = New System.Windows.Forms.ComboBox()
        Me.LblCboMesConsulta = New System.Windows.Forms.Label()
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
        'LblCboEjercicioConsulta
        '
        Me.LblCboEjercicioConsulta.AutoSize = True
        Me.LblCboEjercicioConsulta.Location = New System.Drawing.Point(175, 45)
        Me.LblCboEjercicioConsulta.Name = "LblCboEjercicioConsulta"
        Me.LblCboEjercicioConsulta.Text = "Ejercicio :"
        '
        'CboEjercicioConsulta
        '
        Me.CboEjercicioConsulta.Location = New System.Drawing.Point(245, 42)
        Me.CboEjercicioConsulta.Name = "CboEjercicioConsulta"
        Me.CboEjercicioConsulta.Size = New System.Drawing.Size(70, 20)
        Me.CboEjercicioConsulta.TabIndex = 3
        '
        'LblCboMesConsulta
        '
        Me.LblCboMesConsulta.AutoSize = True
        Me.LblCboMesConsulta.Location = New System.Drawing.Point(330, 45)
        Me.LblCboMesConsulta.Name = "LblCboMesConsulta"
        Me.LblCboMesConsulta.Text = "Mes :"
        '
        'CboMesConsulta
        '
        Me.CboMesConsulta.Location = New System.Drawing.Point(400, 42)
        Me.CboMesConsulta.Name = "CboMesConsulta"
        Me.CboMesConsulta.Size = New System.Drawing.Size(50, 20)
        Me.CboMesConsulta.TabIndex = 4
        Me.CboMesConsulta.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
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
        'FrmAnalisisAuxiliar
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
        Me.Controls.Add(Me.CboEjercicioConsulta)
        Me.Controls.Add(Me.LblCboEjercicioConsulta)
        Me.Controls.Add(Me.CboMesConsulta)
        Me.Controls.Add(Me.LblCboMesConsulta)
        Me.Name = "FrmAnalisisAuxiliar"
        Me.Text = "Análisis Auxiliar de la Cuenta (Movimientos del Mes)"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TxtCuentaInicial As System.Windows.Forms.TextBox
    Friend WithEvents LblTxtCuentaInicial As System.Windows.Forms.Label
    Friend WithEvents TxtNombreCuentaInicial As System.Windows.Forms.TextBox
    Friend WithEvents CboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents LblCboSucursal As System.Windows.Forms.Label
    Friend WithEvents CboEjercicioConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents LblCboEjercicioConsulta As System.Windows.Forms.Label
    Friend WithEvents CboMesConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents LblCboMesConsulta As System.Windows.Forms.Label
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
End Class
