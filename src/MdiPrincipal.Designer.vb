<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MdiPrincipal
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
        Me.MenuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.MnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuContabilidad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDevolucionesIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFlujoConceptos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAfeContableAlmacen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPolizaNueva = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPolizaModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPolizaEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRepPolPend = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCtbReorgAfect = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCtbReorganizarNiveles = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCuentasCtbCodigoSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuImpCuentasCtbSAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuBalanzaCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuBalanzaComFechas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAuxCuentasCTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAuxMayorCtb = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFacturasEmitidas = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelEmpresa = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboEmpresas = New System.Windows.Forms.ComboBox()
        Me.LblNombreEmpresa = New System.Windows.Forms.Label()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.MenuPrincipal.SuspendLayout()
        Me.PanelEmpresa.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuArchivo, Me.MnuContabilidad, Me.MnuReportes, Me.MnuSAT})
        Me.MenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Size = New System.Drawing.Size(1024, 24)
        Me.MenuPrincipal.TabIndex = 0
        '
        'MnuArchivo
        '
        Me.MnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSalir})
        Me.MnuArchivo.Name = "MnuArchivo"
        Me.MnuArchivo.Text = "&Archivo"
        '
        'MnuSalir
        '
        Me.MnuSalir.Name = "MnuSalir"
        Me.MnuSalir.Text = "&Salir"
        '
        'MnuContabilidad
        '
        Me.MnuContabilidad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuDevolucionesIva, Me.MnuAfeContableAlmacen, Me.MnuPolizaNueva, Me.MnuPolizaModificar, Me.MnuPolizaEliminar, Me.MnuCtbReorgAfect, Me.MnuCtbReorganizarNiveles})
        Me.MnuContabilidad.Name = "MnuContabilidad"
        Me.MnuContabilidad.Text = "&Contabilidad"
        '
        'MnuAfeContableAlmacen
        '
        Me.MnuAfeContableAlmacen.Name = "MnuAfeContableAlmacen"
        Me.MnuAfeContableAlmacen.Text = "Afectacion Contable &Almacen"
        '
        'MnuCtbReorgAfect
        '
        Me.MnuCtbReorgAfect.Name = "MnuCtbReorgAfect"
        Me.MnuCtbReorgAfect.Text = "Reorganizar &Afectabilidad de Cuentas"
        '
        'MnuCtbReorganizarNiveles
        '
        Me.MnuCtbReorganizarNiveles.Name = "MnuCtbReorganizarNiveles"
        Me.MnuCtbReorganizarNiveles.Text = "Reorganizar &Niveles de Cuentas"
        '
        'MnuReportes
        '
        Me.MnuReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFlujoConceptos, Me.MnuRepPolPend, Me.MnuBalanzaCom, Me.MnuBalanzaComFechas, Me.MnuAuxCuentasCTB, Me.MnuAuxMayorCtb})
        Me.MnuReportes.Name = "MnuReportes"
        Me.MnuReportes.Text = "&Reportes"
        '
        'MnuAuxCuentasCTB
        '
        Me.MnuAuxCuentasCTB.Name = "MnuAuxCuentasCTB"
        Me.MnuAuxCuentasCTB.Text = "Auxiliar de &Cuentas Contables"
        '
        'MnuAuxMayorCtb
        '
        Me.MnuAuxMayorCtb.Name = "MnuAuxMayorCtb"
        Me.MnuAuxMayorCtb.Text = "Auxiliar de &Mayor"
        '
        'MnuSAT
        '
        Me.MnuSAT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCuentasCtbCodigoSAT, Me.MnuImpCuentasCtbSAT, Me.MnuFacturasEmitidas})
        Me.MnuSAT.Name = "MnuSAT"
        Me.MnuSAT.Text = "S&AT"
        '
        'MnuDevolucionesIva
        '
        Me.MnuDevolucionesIva.Name = "MnuDevolucionesIva"
        Me.MnuDevolucionesIva.Text = "&Devoluciones de IVA"
        'MnuFlujoConceptos
        '
        Me.MnuFlujoConceptos.Name = "MnuFlujoConceptos"
        Me.MnuFlujoConceptos.Text = "Conceptos de &Flujo de Efectivo"
        '
        'MnuPolizaNueva
        '
        Me.MnuPolizaNueva.Name = "MnuPolizaNueva"
        Me.MnuPolizaNueva.Text = "&Nueva Póliza"
        '
        'MnuPolizaModificar
        '
        Me.MnuPolizaModificar.Name = "MnuPolizaModificar"
        Me.MnuPolizaModificar.Text = "&Modificar Póliza en Captura"
        '
        'MnuPolizaEliminar
        '
        Me.MnuPolizaEliminar.Name = "MnuPolizaEliminar"
        Me.MnuPolizaEliminar.Text = "&Eliminar Póliza en Captura"
        '
        'MnuRepPolPend
        '
        Me.MnuRepPolPend.Name = "MnuRepPolPend"
        Me.MnuRepPolPend.Text = "&Pólizas Pendientes"
        '
        'MnuCuentasCtbCodigoSAT
        '
        Me.MnuCuentasCtbCodigoSAT.Name = "MnuCuentasCtbCodigoSAT"
        Me.MnuCuentasCtbCodigoSAT.Text = "&Codigos Agrupadores de las Cuentas Contables"
        '
        'MnuImpCuentasCtbSAT
        '
        Me.MnuImpCuentasCtbSAT.Name = "MnuImpCuentasCtbSAT"
        Me.MnuImpCuentasCtbSAT.Text = "&Importar Catalogo de Codigos Agrupadores"
        '
        'MnuBalanzaCom
        '
        Me.MnuBalanzaCom.Name = "MnuBalanzaCom"
        Me.MnuBalanzaCom.Text = "&Balanza de Comprobación Mensual"
        '
        'MnuBalanzaComFechas
        '
        Me.MnuBalanzaComFechas.Name = "MnuBalanzaComFechas"
        Me.MnuBalanzaComFechas.Text = "Balanza de Comprobación por &Rango de Fechas"
        '
        'MnuFacturasEmitidas
        '
        Me.MnuFacturasEmitidas.Name = "MnuFacturasEmitidas"
        Me.MnuFacturasEmitidas.Text = "&Facturas Electronicas"
        '
        'PanelEmpresa
        '
        Me.PanelEmpresa.Controls.Add(Me.LblUsuario)
        Me.PanelEmpresa.Controls.Add(Me.LblNombreEmpresa)
        Me.PanelEmpresa.Controls.Add(Me.CboEmpresas)
        Me.PanelEmpresa.Controls.Add(Me.Label1)
        Me.PanelEmpresa.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEmpresa.Location = New System.Drawing.Point(0, 24)
        Me.PanelEmpresa.Name = "PanelEmpresa"
        Me.PanelEmpresa.Size = New System.Drawing.Size(1024, 32)
        Me.PanelEmpresa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Empresa :"
        '
        'CboEmpresas
        '
        Me.CboEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEmpresas.Location = New System.Drawing.Point(80, 5)
        Me.CboEmpresas.Name = "CboEmpresas"
        Me.CboEmpresas.Size = New System.Drawing.Size(120, 21)
        Me.CboEmpresas.TabIndex = 0
        '
        'LblNombreEmpresa
        '
        Me.LblNombreEmpresa.AutoSize = True
        Me.LblNombreEmpresa.Location = New System.Drawing.Point(210, 9)
        Me.LblNombreEmpresa.Name = "LblNombreEmpresa"
        '
        'LblUsuario
        '
        Me.LblUsuario.AutoSize = True
        Me.LblUsuario.Location = New System.Drawing.Point(640, 9)
        Me.LblUsuario.Name = "LblUsuario"
        '
        'MdiPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.PanelEmpresa)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Name = "MdiPrincipal"
        Me.Text = "elraVia - Contabilidad"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.PanelEmpresa.ResumeLayout(False)
        Me.PanelEmpresa.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MenuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuContabilidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDevolucionesIva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFlujoConceptos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPolizaNueva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPolizaModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPolizaEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRepPolPend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuBalanzaCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuBalanzaComFechas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelEmpresa As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboEmpresas As System.Windows.Forms.ComboBox
    Friend WithEvents LblNombreEmpresa As System.Windows.Forms.Label
    Friend WithEvents LblUsuario As System.Windows.Forms.Label
    Friend WithEvents MnuAfeContableAlmacen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCtbReorgAfect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCtbReorganizarNiveles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCuentasCtbCodigoSAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImpCuentasCtbSAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAuxCuentasCTB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAuxMayorCtb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFacturasEmitidas As System.Windows.Forms.ToolStripMenuItem
End Class
