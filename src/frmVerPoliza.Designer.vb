<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerPoliza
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_Poliza = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFecha = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSerie = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNumero = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Poliza"
        '
        'Txt_Poliza
        '
        Me.Txt_Poliza.Location = New System.Drawing.Point(60, 12)
        Me.Txt_Poliza.Name = "Txt_Poliza"
        Me.Txt_Poliza.ReadOnly = True
        Me.Txt_Poliza.Size = New System.Drawing.Size(200, 20)
        Me.Txt_Poliza.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Fecha"
        '
        'TxtFecha
        '
        Me.TxtFecha.Location = New System.Drawing.Point(312, 12)
        Me.TxtFecha.Name = "TxtFecha"
        Me.TxtFecha.ReadOnly = True
        Me.TxtFecha.Size = New System.Drawing.Size(80, 20)
        Me.TxtFecha.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(400, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Serie"
        '
        'TxtSerie
        '
        Me.TxtSerie.Location = New System.Drawing.Point(436, 12)
        Me.TxtSerie.Name = "TxtSerie"
        Me.TxtSerie.ReadOnly = True
        Me.TxtSerie.Size = New System.Drawing.Size(40, 20)
        Me.TxtSerie.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(484, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Numero"
        '
        'TxtNumero
        '
        Me.TxtNumero.Location = New System.Drawing.Point(534, 12)
        Me.TxtNumero.Name = "TxtNumero"
        Me.TxtNumero.ReadOnly = True
        Me.TxtNumero.Size = New System.Drawing.Size(60, 20)
        Me.TxtNumero.TabIndex = 3
        '
        'CmdSalir
        '
        Me.CmdSalir.Location = New System.Drawing.Point(620, 10)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.CmdSalir.TabIndex = 5
        Me.CmdSalir.Text = "&Salir"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.Location = New System.Drawing.Point(12, 42)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.Size = New System.Drawing.Size(683, 300)
        Me.Grid.TabIndex = 4
        '
        'frmVerPoliza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 354)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.TxtNumero)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtSerie)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtFecha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_Poliza)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmVerPoliza"
        Me.Text = "Consulta de Poliza"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Poliza As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtNumero As System.Windows.Forms.TextBox
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
End Class
