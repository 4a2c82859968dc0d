<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturasEmitidas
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturasEmitidas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.TxtFolioConsulta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboSerieConsulta = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboRfcReceptorConsulta = New System.Windows.Forms.ComboBox()
        Me.cboRfcEmisorConsulta = New System.Windows.Forms.ComboBox()
        Me.CboTipoComprobanteConsulta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBuscaReceptor = New System.Windows.Forms.Button()
        Me.txtNombreReceptor = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdBuscaEmisor = New System.Windows.Forms.Button()
        Me.txtNombreEmisor = New System.Windows.Forms.TextBox()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColImpresion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfcEmisor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreEmisor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfcReceptor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreReceptor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConceptos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescuento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoDeComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolioFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLugarExpedicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMetodoDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNumCtaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFormaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCondicionesDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoCambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColnoCertificado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColnoCertificadoSat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaTimbrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colid_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameAcciones.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.TxtFolioConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label6)
        Me.FrameAcciones.Controls.Add(Me.CboSerieConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label3)
        Me.FrameAcciones.Controls.Add(Me.Label2)
        Me.FrameAcciones.Controls.Add(Me.CboRfcReceptorConsulta)
        Me.FrameAcciones.Controls.Add(Me.cboRfcEmisorConsulta)
        Me.FrameAcciones.Controls.Add(Me.CboTipoComprobanteConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label5)
        Me.FrameAcciones.Controls.Add(Me.DpFechaFin)
        Me.FrameAcciones.Controls.Add(Me.DpFechaIni)
        Me.FrameAcciones.Controls.Add(Me.Label4)
        Me.FrameAcciones.Controls.Add(Me.Label1)
        Me.FrameAcciones.Controls.Add(Me.cmdBuscaReceptor)
        Me.FrameAcciones.Controls.Add(Me.txtNombreReceptor)
        Me.FrameAcciones.Controls.Add(Me.Label12)
        Me.FrameAcciones.Controls.Add(Me.cmdBuscaEmisor)
        Me.FrameAcciones.Controls.Add(Me.txtNombreEmisor)
        Me.FrameAcciones.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 300)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(864, 92)
        Me.FrameAcciones.TabIndex = 12
        Me.FrameAcciones.TabStop = False
        '
        'TxtFolioConsulta
        '
        Me.TxtFolioConsulta.BackColor = System.Drawing.Color.White
        Me.TxtFolioConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFolioConsulta.Location = New System.Drawing.Point(505, 14)
        Me.TxtFolioConsulta.Name = "TxtFolioConsulta"
        Me.TxtFolioConsulta.Size = New System.Drawing.Size(95, 21)
        Me.TxtFolioConsulta.TabIndex = 335
        Me.TxtFolioConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(446, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 334
        Me.Label6.Text = "Folio        :"
        '
        'CboSerieConsulta
        '
        Me.CboSerieConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSerieConsulta.FormattingEnabled = True
        Me.CboSerieConsulta.Location = New System.Drawing.Point(353, 15)
        Me.CboSerieConsulta.Name = "CboSerieConsulta"
        Me.CboSerieConsulta.Size = New System.Drawing.Size(90, 21)
        Me.CboSerieConsulta.TabIndex = 333
        Me.CboSerieConsulta.Text = "TODAS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(253, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 332
        Me.Label3.Text = "Serie de Factura :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(445, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 331
        Me.Label2.Text = "Fecha Fin :"
        '
        'CboRfcReceptorConsulta
        '
        Me.CboRfcReceptorConsulta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboRfcReceptorConsulta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboRfcReceptorConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboRfcReceptorConsulta.FormattingEnabled = True
        Me.CboRfcReceptorConsulta.Location = New System.Drawing.Point(111, 41)
        Me.CboRfcReceptorConsulta.Name = "CboRfcReceptorConsulta"
        Me.CboRfcReceptorConsulta.Size = New System.Drawing.Size(114, 21)
        Me.CboRfcReceptorConsulta.TabIndex = 330
        '
        'cboRfcEmisorConsulta
        '
        Me.cboRfcEmisorConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRfcEmisorConsulta.FormattingEnabled = True
        Me.cboRfcEmisorConsulta.Items.AddRange(New Object() {"TODOS"})
        Me.cboRfcEmisorConsulta.Location = New System.Drawing.Point(110, 66)
        Me.cboRfcEmisorConsulta.Name = "cboRfcEmisorConsulta"
        Me.cboRfcEmisorConsulta.Size = New System.Drawing.Size(114, 21)
        Me.cboRfcEmisorConsulta.TabIndex = 329
        '
        'CboTipoComprobanteConsulta
        '
        Me.CboTipoComprobanteConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoComprobanteConsulta.FormattingEnabled = True
        Me.CboTipoComprobanteConsulta.Items.AddRange(New Object() {"TODOS", "INGRESO", "EGRESO", "TRASLADO"})
        Me.CboTipoComprobanteConsulta.Location = New System.Drawing.Point(111, 14)
        Me.CboTipoComprobanteConsulta.Name = "CboTipoComprobanteConsulta"
        Me.CboTipoComprobanteConsulta.Size = New System.Drawing.Size(114, 21)
        Me.CboTipoComprobanteConsulta.TabIndex = 327
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 326
        Me.Label5.Text = "Tipo Comprobante :"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(505, 66)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(95, 21)
        Me.DpFechaFin.TabIndex = 325
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(505, 40)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(95, 21)
        Me.DpFechaIni.TabIndex = 324
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(446, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 323
        Me.Label4.Text = "Fecha Ini :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 319
        Me.Label1.Text = "RFC Del Receptor :"
        '
        'cmdBuscaReceptor
        '
        Me.cmdBuscaReceptor.Image = CType(resources.GetObject("cmdBuscaReceptor.Image"), System.Drawing.Image)
        Me.cmdBuscaReceptor.Location = New System.Drawing.Point(228, 40)
        Me.cmdBuscaReceptor.Name = "cmdBuscaReceptor"
        Me.cmdBuscaReceptor.Size = New System.Drawing.Size(21, 23)
        Me.cmdBuscaReceptor.TabIndex = 317
        Me.cmdBuscaReceptor.UseVisualStyleBackColor = True
        '
        'txtNombreReceptor
        '
        Me.txtNombreReceptor.BackColor = System.Drawing.Color.White
        Me.txtNombreReceptor.Enabled = False
        Me.txtNombreReceptor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreReceptor.Location = New System.Drawing.Point(253, 40)
        Me.txtNombreReceptor.Name = "txtNombreReceptor"
        Me.txtNombreReceptor.Size = New System.Drawing.Size(190, 21)
        Me.txtNombreReceptor.TabIndex = 318
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 13)
        Me.Label12.TabIndex = 314
        Me.Label12.Text = "RFC Del Emisor     :"
        '
        'cmdBuscaEmisor
        '
        Me.cmdBuscaEmisor.Image = CType(resources.GetObject("cmdBuscaEmisor.Image"), System.Drawing.Image)
        Me.cmdBuscaEmisor.Location = New System.Drawing.Point(228, 65)
        Me.cmdBuscaEmisor.Name = "cmdBuscaEmisor"
        Me.cmdBuscaEmisor.Size = New System.Drawing.Size(21, 23)
        Me.cmdBuscaEmisor.TabIndex = 312
        Me.cmdBuscaEmisor.UseVisualStyleBackColor = True
        '
        'txtNombreEmisor
        '
        Me.txtNombreEmisor.BackColor = System.Drawing.Color.White
        Me.txtNombreEmisor.Enabled = False
        Me.txtNombreEmisor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreEmisor.Location = New System.Drawing.Point(253, 65)
        Me.txtNombreEmisor.Name = "txtNombreEmisor"
        Me.txtNombreEmisor.Size = New System.Drawing.Size(190, 21)
        Me.txtNombreEmisor.TabIndex = 313
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.White
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.Image = CType(resources.GetObject("BtnExporta_a_Excel.Image"), System.Drawing.Image)
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(689, 41)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(85, 45)
        Me.BtnExporta_a_Excel.TabIndex = 12
        Me.BtnExporta_a_Excel.Text = "Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(606, 14)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(251, 21)
        Me.Barra.Step = 1
        Me.Barra.TabIndex = 3
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(606, 41)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(80, 45)
        Me.cmdRefrescar.TabIndex = 10
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(778, 41)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(80, 45)
        Me.CmdSalir.TabIndex = 13
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(864, 299)
        Me.SSTab.TabIndex = 11
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 22)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConsulta.Size = New System.Drawing.Size(856, 273)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion de Facturas Electronicas Recibidas"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColImpresion, Me.ColFecha, Me.ColSerie, Me.ColFolio, Me.ColRfcEmisor, Me.ColNombreEmisor, Me.ColRfcReceptor, Me.ColNombreReceptor, Me.ColConceptos, Me.ColSubTotal, Me.ColDescuento, Me.ColTotal, Me.ColVersion, Me.ColTipoDeComprobante, Me.ColFolioFiscal, Me.ColLugarExpedicion, Me.ColMetodoDePago, Me.ColNumCtaPago, Me.ColFormaDePago, Me.ColCondicionesDePago, Me.ColMoneda, Me.ColTipoCambio, Me.ColnoCertificado, Me.ColnoCertificadoSat, Me.ColFechaFact, Me.ColFechaTimbrado, Me.Colid_Usuario})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.Size = New System.Drawing.Size(850, 267)
        Me.Grid.TabIndex = 1
        '
        'ColImpresion
        '
        Me.ColImpresion.Frozen = True
        Me.ColImpresion.HeaderText = "Imprimir"
        Me.ColImpresion.Name = "ColImpresion"
        Me.ColImpresion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColImpresion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColImpresion.Width = 60
        '
        'ColFecha
        '
        Me.ColFecha.Frozen = True
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 135
        '
        'ColSerie
        '
        Me.ColSerie.Frozen = True
        Me.ColSerie.HeaderText = "Serie"
        Me.ColSerie.Name = "ColSerie"
        Me.ColSerie.Width = 75
        '
        'ColFolio
        '
        Me.ColFolio.Frozen = True
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.Width = 75
        '
        'ColRfcEmisor
        '
        Me.ColRfcEmisor.HeaderText = "RfcEmisor"
        Me.ColRfcEmisor.Name = "ColRfcEmisor"
        '
        'ColNombreEmisor
        '
        Me.ColNombreEmisor.HeaderText = "Nombre Del Emisor"
        Me.ColNombreEmisor.Name = "ColNombreEmisor"
        Me.ColNombreEmisor.Width = 240
        '
        'ColRfcReceptor
        '
        Me.ColRfcReceptor.HeaderText = "RfcReceptor"
        Me.ColRfcReceptor.Name = "ColRfcReceptor"
        '
        'ColNombreReceptor
        '
        Me.ColNombreReceptor.HeaderText = "Nombre Del Receptor"
        Me.ColNombreReceptor.Name = "ColNombreReceptor"
        Me.ColNombreReceptor.Width = 240
        '
        'ColConceptos
        '
        Me.ColConceptos.HeaderText = "Reng"
        Me.ColConceptos.Name = "ColConceptos"
        Me.ColConceptos.Width = 40
        '
        'ColSubTotal
        '
        Me.ColSubTotal.HeaderText = "SubTotal"
        Me.ColSubTotal.Name = "ColSubTotal"
        Me.ColSubTotal.Width = 85
        '
        'ColDescuento
        '
        Me.ColDescuento.HeaderText = "Descuento"
        Me.ColDescuento.Name = "ColDescuento"
        Me.ColDescuento.Width = 85
        '
        'ColTotal
        '
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 85
        '
        'ColVersion
        '
        Me.ColVersion.HeaderText = "Version"
        Me.ColVersion.Name = "ColVersion"
        Me.ColVersion.Width = 50
        '
        'ColTipoDeComprobante
        '
        Me.ColTipoDeComprobante.HeaderText = "Tipo"
        Me.ColTipoDeComprobante.Name = "ColTipoDeComprobante"
        Me.ColTipoDeComprobante.Width = 50
        '
        'ColFolioFiscal
        '
        Me.ColFolioFiscal.HeaderText = "Folio Fiscal"
        Me.ColFolioFiscal.Name = "ColFolioFiscal"
        Me.ColFolioFiscal.Width = 240
        '
        'ColLugarExpedicion
        '
        Me.ColLugarExpedicion.HeaderText = "Lugar de Expedicion"
        Me.ColLugarExpedicion.Name = "ColLugarExpedicion"
        Me.ColLugarExpedicion.Width = 250
        '
        'ColMetodoDePago
        '
        Me.ColMetodoDePago.HeaderText = "Metodo de Pago"
        Me.ColMetodoDePago.Name = "ColMetodoDePago"
        Me.ColMetodoDePago.Width = 130
        '
        'ColNumCtaPago
        '
        Me.ColNumCtaPago.HeaderText = "NumCtaPago"
        Me.ColNumCtaPago.Name = "ColNumCtaPago"
        Me.ColNumCtaPago.Width = 85
        '
        'ColFormaDePago
        '
        Me.ColFormaDePago.HeaderText = "Forma de Pago"
        Me.ColFormaDePago.Name = "ColFormaDePago"
        Me.ColFormaDePago.Width = 170
        '
        'ColCondicionesDePago
        '
        Me.ColCondicionesDePago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCondicionesDePago.HeaderText = "CondicionesDePago"
        Me.ColCondicionesDePago.Name = "ColCondicionesDePago"
        Me.ColCondicionesDePago.Width = 129
        '
        'ColMoneda
        '
        Me.ColMoneda.HeaderText = "Moneda"
        Me.ColMoneda.Name = "ColMoneda"
        Me.ColMoneda.Width = 80
        '
        'ColTipoCambio
        '
        Me.ColTipoCambio.HeaderText = "TipoCambio"
        Me.ColTipoCambio.Name = "ColTipoCambio"
        Me.ColTipoCambio.Width = 70
        '
        'ColnoCertificado
        '
        Me.ColnoCertificado.HeaderText = "NumCertificado"
        Me.ColnoCertificado.Name = "ColnoCertificado"
        Me.ColnoCertificado.Width = 140
        '
        'ColnoCertificadoSat
        '
        Me.ColnoCertificadoSat.HeaderText = "NumCertificadoSat"
        Me.ColnoCertificadoSat.Name = "ColnoCertificadoSat"
        Me.ColnoCertificadoSat.Width = 140
        '
        'ColFechaFact
        '
        Me.ColFechaFact.HeaderText = "Fecha Xml"
        Me.ColFechaFact.Name = "ColFechaFact"
        Me.ColFechaFact.Width = 140
        '
        'ColFechaTimbrado
        '
        Me.ColFechaTimbrado.HeaderText = "Fecha De Timbrado"
        Me.ColFechaTimbrado.Name = "ColFechaTimbrado"
        Me.ColFechaTimbrado.Width = 140
        '
        'Colid_Usuario
        '
        Me.Colid_Usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colid_Usuario.HeaderText = "id_Usuario"
        Me.Colid_Usuario.Name = "Colid_Usuario"
        Me.Colid_Usuario.Width = 82
        '
        'frmFacturasEmitidas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 392)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFacturasEmitidas"
        Me.Text = "Facturas Electronicas Emitidas"
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameAcciones As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFolioConsulta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CboSerieConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboRfcReceptorConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents cboRfcEmisorConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoComprobanteConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscaReceptor As System.Windows.Forms.Button
    Friend WithEvents txtNombreReceptor As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscaEmisor As System.Windows.Forms.Button
    Friend WithEvents txtNombreEmisor As System.Windows.Forms.TextBox
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents ColImpresion As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfcEmisor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreEmisor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfcReceptor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreReceptor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConceptos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoDeComprobante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolioFiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLugarExpedicion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMetodoDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNumCtaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFormaDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCondicionesDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColnoCertificado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColnoCertificadoSat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaFact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaTimbrado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colid_Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
