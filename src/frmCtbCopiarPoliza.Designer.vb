<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCtbCopiarPoliza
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
        Me.CboEmpresa0 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboSerie0 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNumero0 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DpFecha0 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtConcepto0 = New System.Windows.Forms.TextBox()
        Me.TxtAccion = New System.Windows.Forms.TextBox()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Empresa"
        '
        'CboEmpresa0
        '
        Me.CboEmpresa0.Location = New System.Drawing.Point(80, 12)
        Me.CboEmpresa0.Name = "CboEmpresa0"
        Me.CboEmpresa0.Size = New System.Drawing.Size(100, 21)
        Me.CboEmpresa0.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Serie"
        '
        'CboSerie0
        '
        Me.CboSerie0.Location = New System.Drawing.Point(80, 39)
        Me.CboSerie0.Name = "CboSerie0"
        Me.CboSerie0.Size = New System.Drawing.Size(60, 21)
        Me.CboSerie0.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Numero"
        '
        'TxtNumero0
        '
        Me.TxtNumero0.Location = New System.Drawing.Point(80, 66)
        Me.TxtNumero0.Name = "TxtNumero0"
        Me.TxtNumero0.Size = New System.Drawing.Size(80, 20)
        Me.TxtNumero0.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Fecha"
        '
        'DpFecha0
        '
        Me.DpFecha0.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFecha0.Location = New System.Drawing.Point(80, 93)
        Me.DpFecha0.Name = "DpFecha0"
        Me.DpFecha0.Size = New System.Drawing.Size(100, 20)
        Me.DpFecha0.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Concepto"
        '
        'TxtConcepto0
        '
        Me.TxtConcepto0.Location = New System.Drawing.Point(80, 120)
        Me.TxtConcepto0.Name = "TxtConcepto0"
        Me.TxtConcepto0.Size = New System.Drawing.Size(300, 20)
        Me.TxtConcepto0.TabIndex = 9
        '
        'TxtAccion
        '
        Me.TxtAccion.Location = New System.Drawing.Point(300, 12)
        Me.TxtAccion.Name = "TxtAccion"
        Me.TxtAccion.Size = New System.Drawing.Size(80, 20)
        Me.TxtAccion.TabIndex = 10
        Me.TxtAccion.Visible = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.Location = New System.Drawing.Point(224, 152)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(75, 23)
        Me.CmdAceptar.TabIndex = 11
        Me.CmdAceptar.Text = "&Aceptar"
        '
        'CmdCancelar
        '
        Me.CmdCancelar.Location = New System.Drawing.Point(305, 152)
        Me.CmdCancelar.Name = "CmdCancelar"
        Me.CmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.CmdCancelar.TabIndex = 12
        Me.CmdCancelar.Text = "&Cancelar"
        '
        'frmCtbCopiarPoliza
        '
        Me.AcceptButton = Me.CmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancelar
        Me.ClientSize = New System.Drawing.Size(394, 187)
        Me.Controls.Add(Me.CmdCancelar)
        Me.Controls.Add(Me.CmdAceptar)
        Me.Controls.Add(Me.TxtAccion)
        Me.Controls.Add(Me.TxtConcepto0)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DpFecha0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtNumero0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CboSerie0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CboEmpresa0)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCtbCopiarPoliza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Desactualizar Poliza"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboEmpresa0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboSerie0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNumero0 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DpFecha0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAccion As System.Windows.Forms.TextBox
    Friend WithEvents CmdAceptar As System.Windows.Forms.Button
    Friend WithEvents CmdCancelar As System.Windows.Forms.Button
End Class
