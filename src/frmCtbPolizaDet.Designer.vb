<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCtbPolizaDet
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
        Me.TxtPoliza = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtRenglon = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtEmpresa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSerie = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtFolioPoliza = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCuenta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CboSucursal = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtDebe = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtHaber = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtReferencia = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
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
        Me.Label1.Text = "Póliza :"
        '
        'TxtPoliza
        '
        Me.TxtPoliza.Location = New System.Drawing.Point(90, 12)
        Me.TxtPoliza.Name = "TxtPoliza"
        Me.TxtPoliza.Size = New System.Drawing.Size(220, 20)
        Me.TxtPoliza.Enabled = False
        Me.TxtPoliza.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(330, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Renglón :"
        '
        'TxtRenglon
        '
        Me.TxtRenglon.Location = New System.Drawing.Point(400, 12)
        Me.TxtRenglon.Name = "TxtRenglon"
        Me.TxtRenglon.Size = New System.Drawing.Size(60, 20)
        Me.TxtRenglon.Enabled = False
        Me.TxtRenglon.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Empresa :"
        '
        'TxtEmpresa
        '
        Me.TxtEmpresa.Location = New System.Drawing.Point(90, 40)
        Me.TxtEmpresa.Name = "TxtEmpresa"
        Me.TxtEmpresa.Size = New System.Drawing.Size(100, 20)
        Me.TxtEmpresa.Enabled = False
        Me.TxtEmpresa.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(330, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Serie :"
        '
        'TxtSerie
        '
        Me.TxtSerie.Location = New System.Drawing.Point(400, 40)
        Me.TxtSerie.Name = "TxtSerie"
        Me.TxtSerie.Size = New System.Drawing.Size(60, 20)
        Me.TxtSerie.Enabled = False
        Me.TxtSerie.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Folio :"
        '
        'TxtFolioPoliza
        '
        Me.TxtFolioPoliza.Location = New System.Drawing.Point(90, 68)
        Me.TxtFolioPoliza.Name = "TxtFolioPoliza"
        Me.TxtFolioPoliza.Size = New System.Drawing.Size(100, 20)
        Me.TxtFolioPoliza.Enabled = False
        Me.TxtFolioPoliza.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fecha :"
        '
        'DpFecha
        '
        Me.DpFecha.Location = New System.Drawing.Point(400, 68)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(100, 20)
        Me.DpFecha.Enabled = False
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFecha.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Cuenta :"
        '
        'TxtCuenta
        '
        Me.TxtCuenta.Location = New System.Drawing.Point(90, 96)
        Me.TxtCuenta.Name = "TxtCuenta"
        Me.TxtCuenta.Size = New System.Drawing.Size(140, 20)
        Me.TxtCuenta.MaxLength = 25
        Me.TxtCuenta.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Sucursal :"
        '
        'CboSucursal
        '
        Me.CboSucursal.Location = New System.Drawing.Point(400, 96)
        Me.CboSucursal.Name = "CboSucursal"
        Me.CboSucursal.Size = New System.Drawing.Size(100, 20)
        Me.CboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSucursal.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Nombre :"
        '
        'TxtNombre
        '
        Me.TxtNombre.Location = New System.Drawing.Point(90, 124)
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Size = New System.Drawing.Size(360, 20)
        Me.TxtNombre.ReadOnly = True
        Me.TxtNombre.TabStop = False
        Me.TxtNombre.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Debe :"
        '
        'TxtDebe
        '
        Me.TxtDebe.Location = New System.Drawing.Point(90, 152)
        Me.TxtDebe.Name = "TxtDebe"
        Me.TxtDebe.Size = New System.Drawing.Size(120, 20)
        Me.TxtDebe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtDebe.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(330, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Haber :"
        '
        'TxtHaber
        '
        Me.TxtHaber.Location = New System.Drawing.Point(400, 152)
        Me.TxtHaber.Name = "TxtHaber"
        Me.TxtHaber.Size = New System.Drawing.Size(120, 20)
        Me.TxtHaber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtHaber.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 183)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Concepto :"
        '
        'TxtConcepto
        '
        Me.TxtConcepto.Location = New System.Drawing.Point(90, 180)
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(360, 20)
        Me.TxtConcepto.MaxLength = 100
        Me.TxtConcepto.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 211)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Referencia :"
        '
        'TxtReferencia
        '
        Me.TxtReferencia.Location = New System.Drawing.Point(90, 208)
        Me.TxtReferencia.Name = "TxtReferencia"
        Me.TxtReferencia.Size = New System.Drawing.Size(200, 20)
        Me.TxtReferencia.MaxLength = 30
        Me.TxtReferencia.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(330, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Acción :"
        '
        'TxtAccion
        '
        Me.TxtAccion.Location = New System.Drawing.Point(400, 208)
        Me.TxtAccion.Name = "TxtAccion"
        Me.TxtAccion.Size = New System.Drawing.Size(80, 20)
        Me.TxtAccion.Enabled = False
        Me.TxtAccion.TabIndex = 13
        '
        'CmdAceptar
        '
        Me.CmdAceptar.Location = New System.Drawing.Point(316, 244)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(80, 28)
        Me.CmdAceptar.TabIndex = 14
        Me.CmdAceptar.Text = "&Aceptar"
        '
        'CmdCancelar
        '
        Me.CmdCancelar.Location = New System.Drawing.Point(402, 244)
        Me.CmdCancelar.Name = "CmdCancelar"
        Me.CmdCancelar.Size = New System.Drawing.Size(80, 28)
        Me.CmdCancelar.TabIndex = 15
        Me.CmdCancelar.Text = "&Cancelar"
        '
        'frmCtbPolizaDet
        '
        Me.AcceptButton = Me.CmdAceptar
        Me.CancelButton = Me.CmdCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 284)
        Me.Controls.Add(Me.CmdCancelar)
        Me.Controls.Add(Me.CmdAceptar)
        Me.Controls.Add(Me.TxtAccion)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtReferencia)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtConcepto)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtHaber)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtDebe)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtNombre)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CboSucursal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtCuenta)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DpFecha)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtFolioPoliza)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtSerie)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtEmpresa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtRenglon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPoliza)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCtbPolizaDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asiento de Póliza"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPoliza As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtRenglon As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtFolioPoliza As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtCuenta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtDebe As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtHaber As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtAccion As System.Windows.Forms.TextBox
    Friend WithEvents CmdAceptar As System.Windows.Forms.Button
    Friend WithEvents CmdCancelar As System.Windows.Forms.Button
End Class
