Partial Class frmAbcAfeContableAlmacen
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbcAfeContableAlmacen))
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.chkPorArticulo = New System.Windows.Forms.CheckBox()
        Me.txtCodigoSDK = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboDivisionConsulta = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CboDeptoConsulta = New System.Windows.Forms.ComboBox()
        Me.CboFamiliaConsulta = New System.Windows.Forms.ComboBox()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.txt_CostoRemision = New System.Windows.Forms.TextBox()
        Me.txt_CostoRemision_Ini = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_CostoRemision_Fin = New System.Windows.Forms.TextBox()
        Me.btn_ = New System.Windows.Forms.Button()
        Me.txt_Costos = New System.Windows.Forms.TextBox()
        Me.txt_GtiaReem = New System.Windows.Forms.TextBox()
        Me.txt_GtiaNoReem = New System.Windows.Forms.TextBox()
        Me.txt_TransferDes = New System.Windows.Forms.TextBox()
        Me.txt_TransferOri = New System.Windows.Forms.TextBox()
        Me.txt_DevoRefact = New System.Windows.Forms.TextBox()
        Me.txt_Devo = New System.Windows.Forms.TextBox()
        Me.Txt_Canc = New System.Windows.Forms.TextBox()
        Me.Txt_Ventas = New System.Windows.Forms.TextBox()
        Me.Txt_Almacen = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCtaini = New System.Windows.Forms.TextBox()
        Me.txtCtaFin = New System.Windows.Forms.TextBox()
        Me.txt_Costos_Ini = New System.Windows.Forms.TextBox()
        Me.txt_GtiaReem_Ini = New System.Windows.Forms.TextBox()
        Me.txt_GtiaNoReem_Ini = New System.Windows.Forms.TextBox()
        Me.txt_TransferDes_Ini = New System.Windows.Forms.TextBox()
        Me.txt_TransferOri_Ini = New System.Windows.Forms.TextBox()
        Me.txt_DevoRefact_Ini = New System.Windows.Forms.TextBox()
        Me.txt_Devo_Ini = New System.Windows.Forms.TextBox()
        Me.Txt_Canc_Ini = New System.Windows.Forms.TextBox()
        Me.Txt_Ventas_Ini = New System.Windows.Forms.TextBox()
        Me.Txt_Almacen_Ini = New System.Windows.Forms.TextBox()
        Me.lblCostos = New System.Windows.Forms.Label()
        Me.lblGtiaReem = New System.Windows.Forms.Label()
        Me.lblGtiaNoReem = New System.Windows.Forms.Label()
        Me.lblTransferDes = New System.Windows.Forms.Label()
        Me.lblTransferOri = New System.Windows.Forms.Label()
        Me.lblDevoReFact = New System.Windows.Forms.Label()
        Me.lblDevo = New System.Windows.Forms.Label()
        Me.lblCanc = New System.Windows.Forms.Label()
        Me.lblVentas = New System.Windows.Forms.Label()
        Me.lblAlmacen = New System.Windows.Forms.Label()
        Me.txtFamilia = New System.Windows.Forms.TextBox()
        Me.txtDepto = New System.Windows.Forms.TextBox()
        Me.txtDivision = New System.Windows.Forms.TextBox()
        Me.txtFam = New System.Windows.Forms.TextBox()
        Me.txtDep = New System.Windows.Forms.TextBox()
        Me.txtDiv = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_Costos_Fin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_GtiaReem_Fin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_GtiaNoReem_Fin = New System.Windows.Forms.TextBox()
        Me.chkPorArtiE = New System.Windows.Forms.CheckBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.BtnBuscArticuloConsulta = New System.Windows.Forms.Button()
        Me.txt_Articulo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_TransferDes_Fin = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_TransferOri_Fin = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_DevoRefact_Fin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Devo_Fin = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_Canc_Fin = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_Ventas_Fin = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Almacen_Fin = New System.Windows.Forms.TextBox()
        Me.ColEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDivision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFamilia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaAlmacen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaVentas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaCanc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaDevo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaDevoRefact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaTransferOri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaTransferDes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaGtiaNoReem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaGtiaReem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaCostos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_VOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaCtoVtaRemision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaCtoAlmRemision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorArt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_VOR_Ini = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_VOR_Fin = New System.Windows.Forms.TextBox()
        Me.txt_VOR = New System.Windows.Forms.TextBox()
        Me.txt_AlmRemision = New System.Windows.Forms.TextBox()
        Me.txt_AlmRemision_Ini = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_AlmRemision_Fin = New System.Windows.Forms.TextBox()
        Me.FrameOpciones.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.TabCaptura.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameOpciones
        '
        Me.FrameOpciones.Controls.Add(Me.CmdCancela)
        Me.FrameOpciones.Controls.Add(Me.CmdSalir)
        Me.FrameOpciones.Controls.Add(Me.CmdAceptar)
        Me.FrameOpciones.Controls.Add(Me.CmdEliminar)
        Me.FrameOpciones.Controls.Add(Me.CmdConsultar)
        Me.FrameOpciones.Controls.Add(Me.CmdModificar)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOpciones.Location = New System.Drawing.Point(0, 554)
        Me.FrameOpciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameOpciones.Size = New System.Drawing.Size(1045, 80)
        Me.FrameOpciones.TabIndex = 6
        Me.FrameOpciones.TabStop = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(797, 17)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(113, 55)
        Me.CmdCancela.TabIndex = 15
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(915, 17)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(113, 55)
        Me.CmdSalir.TabIndex = 16
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(680, 17)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(113, 55)
        Me.CmdAceptar.TabIndex = 14
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdEliminar
        '
        Me.CmdEliminar.BackColor = System.Drawing.Color.White
        Me.CmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEliminar.Image = CType(resources.GetObject("CmdEliminar.Image"), System.Drawing.Image)
        Me.CmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdEliminar.Location = New System.Drawing.Point(247, 17)
        Me.CmdEliminar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(113, 55)
        Me.CmdEliminar.TabIndex = 13
        Me.CmdEliminar.Text = "&Eliminar"
        Me.CmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdEliminar.UseVisualStyleBackColor = False
        '
        'CmdConsultar
        '
        Me.CmdConsultar.BackColor = System.Drawing.Color.White
        Me.CmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdConsultar.Image = CType(resources.GetObject("CmdConsultar.Image"), System.Drawing.Image)
        Me.CmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdConsultar.Location = New System.Drawing.Point(131, 17)
        Me.CmdConsultar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(113, 55)
        Me.CmdConsultar.TabIndex = 12
        Me.CmdConsultar.Text = "&Consultar"
        Me.CmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdConsultar.UseVisualStyleBackColor = False
        '
        'CmdModificar
        '
        Me.CmdModificar.BackColor = System.Drawing.Color.White
        Me.CmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdModificar.Image = CType(resources.GetObject("CmdModificar.Image"), System.Drawing.Image)
        Me.CmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdModificar.Location = New System.Drawing.Point(15, 17)
        Me.CmdModificar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(113, 55)
        Me.CmdModificar.TabIndex = 11
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdModificar.UseVisualStyleBackColor = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1045, 563)
        Me.SSTab.TabIndex = 0
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Size = New System.Drawing.Size(1037, 458)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEmpresa, Me.ColDivision, Me.ColDepto, Me.ColFamilia, Me.ColArticulo, Me.ColDescripcion, Me.ColCtaAlmacen, Me.ColCtaVentas, Me.ColCtaCanc, Me.ColCtaDevo, Me.ColCtaDevoRefact, Me.ColCtaTransferOri, Me.ColCtaTransferDes, Me.ColCtaGtiaNoReem, Me.ColCtaGtiaReem, Me.ColCtaCostos, Me.Col_VOR, Me.ColCtaCtoVtaRemision, Me.ColCtaCtoAlmRemision, Me.ColPorArt, Me.ColFum, Me.ColId_Usuario})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 51
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1029, 337)
        Me.Grid.TabIndex = 1
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.chkPorArticulo)
        Me.FrameConsultas.Controls.Add(Me.txtCodigoSDK)
        Me.FrameConsultas.Controls.Add(Me.Label25)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CboDivisionConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label13)
        Me.FrameConsultas.Controls.Add(Me.Label16)
        Me.FrameConsultas.Controls.Add(Me.CboDeptoConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboFamiliaConsulta)
        Me.FrameConsultas.Controls.Add(Me.BtnExporta_a_Excel)
        Me.FrameConsultas.Controls.Add(Me.BtnReporte)
        Me.FrameConsultas.Controls.Add(Me.Barra)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 341)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1029, 113)
        Me.FrameConsultas.TabIndex = 2
        Me.FrameConsultas.TabStop = False
        '
        'chkPorArticulo
        '
        Me.chkPorArticulo.AutoSize = True
        Me.chkPorArticulo.Location = New System.Drawing.Point(325, 80)
        Me.chkPorArticulo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkPorArticulo.Name = "chkPorArticulo"
        Me.chkPorArticulo.Size = New System.Drawing.Size(132, 21)
        Me.chkPorArticulo.TabIndex = 339
        Me.chkPorArticulo.Text = "Ver PorArticulos"
        Me.chkPorArticulo.UseVisualStyleBackColor = True
        '
        'txtCodigoSDK
        '
        Me.txtCodigoSDK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodigoSDK.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoSDK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoSDK.Location = New System.Drawing.Point(468, 78)
        Me.txtCodigoSDK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigoSDK.MaxLength = 20
        Me.txtCodigoSDK.Name = "txtCodigoSDK"
        Me.txtCodigoSDK.Size = New System.Drawing.Size(184, 24)
        Me.txtCodigoSDK.TabIndex = 338
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(464, 57)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 17)
        Me.Label25.TabIndex = 337
        Me.Label25.Text = "Articulo SDK     :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 336
        Me.Label1.Text = "Division :"
        '
        'CboDivisionConsulta
        '
        Me.CboDivisionConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboDivisionConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDivisionConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboDivisionConsulta.FormattingEnabled = True
        Me.CboDivisionConsulta.Location = New System.Drawing.Point(77, 23)
        Me.CboDivisionConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboDivisionConsulta.Name = "CboDivisionConsulta"
        Me.CboDivisionConsulta.Size = New System.Drawing.Size(225, 25)
        Me.CboDivisionConsulta.TabIndex = 331
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 81)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 17)
        Me.Label13.TabIndex = 335
        Me.Label13.Text = "Familia :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 57)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 17)
        Me.Label16.TabIndex = 334
        Me.Label16.Text = "Depto :"
        '
        'CboDeptoConsulta
        '
        Me.CboDeptoConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboDeptoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDeptoConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboDeptoConsulta.FormattingEnabled = True
        Me.CboDeptoConsulta.Location = New System.Drawing.Point(77, 49)
        Me.CboDeptoConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboDeptoConsulta.Name = "CboDeptoConsulta"
        Me.CboDeptoConsulta.Size = New System.Drawing.Size(225, 25)
        Me.CboDeptoConsulta.TabIndex = 332
        '
        'CboFamiliaConsulta
        '
        Me.CboFamiliaConsulta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboFamiliaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFamiliaConsulta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboFamiliaConsulta.FormattingEnabled = True
        Me.CboFamiliaConsulta.Location = New System.Drawing.Point(77, 78)
        Me.CboFamiliaConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CboFamiliaConsulta.Name = "CboFamiliaConsulta"
        Me.CboFamiliaConsulta.Size = New System.Drawing.Size(225, 25)
        Me.CboFamiliaConsulta.TabIndex = 333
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
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(907, 49)
        Me.BtnExporta_a_Excel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(113, 55)
        Me.BtnExporta_a_Excel.TabIndex = 9
        Me.BtnExporta_a_Excel.Text = "Exportar Excel"
        Me.BtnExporta_a_Excel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExporta_a_Excel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'BtnReporte
        '
        Me.BtnReporte.BackColor = System.Drawing.Color.White
        Me.BtnReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporte.Image = CType(resources.GetObject("BtnReporte.Image"), System.Drawing.Image)
        Me.BtnReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporte.Location = New System.Drawing.Point(789, 49)
        Me.BtnReporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(113, 55)
        Me.BtnReporte.TabIndex = 8
        Me.BtnReporte.Text = "&Reporte"
        Me.BtnReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnReporte.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(667, 15)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(353, 12)
        Me.Barra.TabIndex = 3
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.Location = New System.Drawing.Point(672, 49)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(113, 55)
        Me.CmdRefrescar.TabIndex = 7
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabCaptura
        '
        Me.TabCaptura.Controls.Add(Me.txt_AlmRemision)
        Me.TabCaptura.Controls.Add(Me.txt_AlmRemision_Ini)
        Me.TabCaptura.Controls.Add(Me.Label19)
        Me.TabCaptura.Controls.Add(Me.txt_AlmRemision_Fin)
        Me.TabCaptura.Controls.Add(Me.txt_VOR)
        Me.TabCaptura.Controls.Add(Me.txt_VOR_Ini)
        Me.TabCaptura.Controls.Add(Me.Label15)
        Me.TabCaptura.Controls.Add(Me.txt_VOR_Fin)
        Me.TabCaptura.Controls.Add(Me.txt_CostoRemision)
        Me.TabCaptura.Controls.Add(Me.txt_CostoRemision_Ini)
        Me.TabCaptura.Controls.Add(Me.Label14)
        Me.TabCaptura.Controls.Add(Me.txt_CostoRemision_Fin)
        Me.TabCaptura.Controls.Add(Me.btn_)
        Me.TabCaptura.Controls.Add(Me.txt_Costos)
        Me.TabCaptura.Controls.Add(Me.txt_GtiaReem)
        Me.TabCaptura.Controls.Add(Me.txt_GtiaNoReem)
        Me.TabCaptura.Controls.Add(Me.txt_TransferDes)
        Me.TabCaptura.Controls.Add(Me.txt_TransferOri)
        Me.TabCaptura.Controls.Add(Me.txt_DevoRefact)
        Me.TabCaptura.Controls.Add(Me.txt_Devo)
        Me.TabCaptura.Controls.Add(Me.Txt_Canc)
        Me.TabCaptura.Controls.Add(Me.Txt_Ventas)
        Me.TabCaptura.Controls.Add(Me.Txt_Almacen)
        Me.TabCaptura.Controls.Add(Me.Label10)
        Me.TabCaptura.Controls.Add(Me.Label9)
        Me.TabCaptura.Controls.Add(Me.txtCtaini)
        Me.TabCaptura.Controls.Add(Me.txtCtaFin)
        Me.TabCaptura.Controls.Add(Me.txt_Costos_Ini)
        Me.TabCaptura.Controls.Add(Me.txt_GtiaReem_Ini)
        Me.TabCaptura.Controls.Add(Me.txt_GtiaNoReem_Ini)
        Me.TabCaptura.Controls.Add(Me.txt_TransferDes_Ini)
        Me.TabCaptura.Controls.Add(Me.txt_TransferOri_Ini)
        Me.TabCaptura.Controls.Add(Me.txt_DevoRefact_Ini)
        Me.TabCaptura.Controls.Add(Me.txt_Devo_Ini)
        Me.TabCaptura.Controls.Add(Me.Txt_Canc_Ini)
        Me.TabCaptura.Controls.Add(Me.Txt_Ventas_Ini)
        Me.TabCaptura.Controls.Add(Me.Txt_Almacen_Ini)
        Me.TabCaptura.Controls.Add(Me.lblCostos)
        Me.TabCaptura.Controls.Add(Me.lblGtiaReem)
        Me.TabCaptura.Controls.Add(Me.lblGtiaNoReem)
        Me.TabCaptura.Controls.Add(Me.lblTransferDes)
        Me.TabCaptura.Controls.Add(Me.lblTransferOri)
        Me.TabCaptura.Controls.Add(Me.lblDevoReFact)
        Me.TabCaptura.Controls.Add(Me.lblDevo)
        Me.TabCaptura.Controls.Add(Me.lblCanc)
        Me.TabCaptura.Controls.Add(Me.lblVentas)
        Me.TabCaptura.Controls.Add(Me.lblAlmacen)
        Me.TabCaptura.Controls.Add(Me.txtFamilia)
        Me.TabCaptura.Controls.Add(Me.txtDepto)
        Me.TabCaptura.Controls.Add(Me.txtDivision)
        Me.TabCaptura.Controls.Add(Me.txtFam)
        Me.TabCaptura.Controls.Add(Me.txtDep)
        Me.TabCaptura.Controls.Add(Me.txtDiv)
        Me.TabCaptura.Controls.Add(Me.Label6)
        Me.TabCaptura.Controls.Add(Me.txt_Costos_Fin)
        Me.TabCaptura.Controls.Add(Me.Label4)
        Me.TabCaptura.Controls.Add(Me.txt_GtiaReem_Fin)
        Me.TabCaptura.Controls.Add(Me.Label3)
        Me.TabCaptura.Controls.Add(Me.txt_GtiaNoReem_Fin)
        Me.TabCaptura.Controls.Add(Me.chkPorArtiE)
        Me.TabCaptura.Controls.Add(Me.txtDescripcion)
        Me.TabCaptura.Controls.Add(Me.BtnBuscArticuloConsulta)
        Me.TabCaptura.Controls.Add(Me.txt_Articulo)
        Me.TabCaptura.Controls.Add(Me.Label5)
        Me.TabCaptura.Controls.Add(Me.Label33)
        Me.TabCaptura.Controls.Add(Me.Label30)
        Me.TabCaptura.Controls.Add(Me.Label18)
        Me.TabCaptura.Controls.Add(Me.txt_TransferDes_Fin)
        Me.TabCaptura.Controls.Add(Me.Label17)
        Me.TabCaptura.Controls.Add(Me.txt_TransferOri_Fin)
        Me.TabCaptura.Controls.Add(Me.Label12)
        Me.TabCaptura.Controls.Add(Me.txt_DevoRefact_Fin)
        Me.TabCaptura.Controls.Add(Me.Label2)
        Me.TabCaptura.Controls.Add(Me.txt_Devo_Fin)
        Me.TabCaptura.Controls.Add(Me.ListBox1)
        Me.TabCaptura.Controls.Add(Me.Label11)
        Me.TabCaptura.Controls.Add(Me.Txt_Canc_Fin)
        Me.TabCaptura.Controls.Add(Me.Label8)
        Me.TabCaptura.Controls.Add(Me.Txt_Ventas_Fin)
        Me.TabCaptura.Controls.Add(Me.Label7)
        Me.TabCaptura.Controls.Add(Me.Txt_Almacen_Fin)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 25)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabCaptura.Size = New System.Drawing.Size(1037, 534)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'txt_CostoRemision
        '
        Me.txt_CostoRemision.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_CostoRemision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_CostoRemision.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CostoRemision.ForeColor = System.Drawing.Color.Black
        Me.txt_CostoRemision.Location = New System.Drawing.Point(675, 200)
        Me.txt_CostoRemision.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_CostoRemision.MaxLength = 25
        Me.txt_CostoRemision.Name = "txt_CostoRemision"
        Me.txt_CostoRemision.Size = New System.Drawing.Size(180, 24)
        Me.txt_CostoRemision.TabIndex = 411
        '
        'txt_CostoRemision_Ini
        '
        Me.txt_CostoRemision_Ini.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_CostoRemision_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_CostoRemision_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CostoRemision_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_CostoRemision_Ini.Location = New System.Drawing.Point(125, 200)
        Me.txt_CostoRemision_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_CostoRemision_Ini.MaxLength = 25
        Me.txt_CostoRemision_Ini.Name = "txt_CostoRemision_Ini"
        Me.txt_CostoRemision_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_CostoRemision_Ini.TabIndex = 410
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(4, 202)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 17)
        Me.Label14.TabIndex = 409
        Me.Label14.Text = "Costo Remision"
        '
        'txt_CostoRemision_Fin
        '
        Me.txt_CostoRemision_Fin.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_CostoRemision_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_CostoRemision_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CostoRemision_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_CostoRemision_Fin.Location = New System.Drawing.Point(219, 200)
        Me.txt_CostoRemision_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_CostoRemision_Fin.MaxLength = 25
        Me.txt_CostoRemision_Fin.Name = "txt_CostoRemision_Fin"
        Me.txt_CostoRemision_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_CostoRemision_Fin.TabIndex = 408
        '
        'btn_
        '
        Me.btn_.Location = New System.Drawing.Point(492, 257)
        Me.btn_.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_.Name = "btn_"
        Me.btn_.Size = New System.Drawing.Size(80, 30)
        Me.btn_.TabIndex = 407
        Me.btn_.Text = ">>>>"
        Me.btn_.UseVisualStyleBackColor = True
        '
        'txt_Costos
        '
        Me.txt_Costos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Costos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Costos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Costos.ForeColor = System.Drawing.Color.Black
        Me.txt_Costos.Location = New System.Drawing.Point(675, 175)
        Me.txt_Costos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Costos.MaxLength = 25
        Me.txt_Costos.Name = "txt_Costos"
        Me.txt_Costos.Size = New System.Drawing.Size(180, 24)
        Me.txt_Costos.TabIndex = 406
        '
        'txt_GtiaReem
        '
        Me.txt_GtiaReem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_GtiaReem.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GtiaReem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GtiaReem.ForeColor = System.Drawing.Color.Black
        Me.txt_GtiaReem.Location = New System.Drawing.Point(675, 454)
        Me.txt_GtiaReem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_GtiaReem.MaxLength = 25
        Me.txt_GtiaReem.Name = "txt_GtiaReem"
        Me.txt_GtiaReem.Size = New System.Drawing.Size(180, 24)
        Me.txt_GtiaReem.TabIndex = 405
        '
        'txt_GtiaNoReem
        '
        Me.txt_GtiaNoReem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_GtiaNoReem.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GtiaNoReem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GtiaNoReem.ForeColor = System.Drawing.Color.Black
        Me.txt_GtiaNoReem.Location = New System.Drawing.Point(675, 424)
        Me.txt_GtiaNoReem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_GtiaNoReem.MaxLength = 25
        Me.txt_GtiaNoReem.Name = "txt_GtiaNoReem"
        Me.txt_GtiaNoReem.Size = New System.Drawing.Size(180, 24)
        Me.txt_GtiaNoReem.TabIndex = 404
        '
        'txt_TransferDes
        '
        Me.txt_TransferDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_TransferDes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_TransferDes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_TransferDes.ForeColor = System.Drawing.Color.Black
        Me.txt_TransferDes.Location = New System.Drawing.Point(675, 279)
        Me.txt_TransferDes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_TransferDes.MaxLength = 25
        Me.txt_TransferDes.Name = "txt_TransferDes"
        Me.txt_TransferDes.Size = New System.Drawing.Size(180, 24)
        Me.txt_TransferDes.TabIndex = 403
        '
        'txt_TransferOri
        '
        Me.txt_TransferOri.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_TransferOri.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_TransferOri.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_TransferOri.ForeColor = System.Drawing.Color.Black
        Me.txt_TransferOri.Location = New System.Drawing.Point(675, 253)
        Me.txt_TransferOri.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_TransferOri.MaxLength = 25
        Me.txt_TransferOri.Name = "txt_TransferOri"
        Me.txt_TransferOri.Size = New System.Drawing.Size(180, 24)
        Me.txt_TransferOri.TabIndex = 402
        '
        'txt_DevoRefact
        '
        Me.txt_DevoRefact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_DevoRefact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_DevoRefact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DevoRefact.ForeColor = System.Drawing.Color.Black
        Me.txt_DevoRefact.Location = New System.Drawing.Point(675, 395)
        Me.txt_DevoRefact.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_DevoRefact.MaxLength = 25
        Me.txt_DevoRefact.Name = "txt_DevoRefact"
        Me.txt_DevoRefact.Size = New System.Drawing.Size(180, 24)
        Me.txt_DevoRefact.TabIndex = 401
        '
        'txt_Devo
        '
        Me.txt_Devo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_Devo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Devo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Devo.ForeColor = System.Drawing.Color.Black
        Me.txt_Devo.Location = New System.Drawing.Point(675, 365)
        Me.txt_Devo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Devo.MaxLength = 25
        Me.txt_Devo.Name = "txt_Devo"
        Me.txt_Devo.Size = New System.Drawing.Size(180, 24)
        Me.txt_Devo.TabIndex = 400
        '
        'Txt_Canc
        '
        Me.Txt_Canc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Txt_Canc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Canc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Canc.ForeColor = System.Drawing.Color.Black
        Me.Txt_Canc.Location = New System.Drawing.Point(675, 336)
        Me.Txt_Canc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Canc.MaxLength = 25
        Me.Txt_Canc.Name = "Txt_Canc"
        Me.Txt_Canc.Size = New System.Drawing.Size(180, 24)
        Me.Txt_Canc.TabIndex = 399
        '
        'Txt_Ventas
        '
        Me.Txt_Ventas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Txt_Ventas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Ventas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Ventas.ForeColor = System.Drawing.Color.Black
        Me.Txt_Ventas.Location = New System.Drawing.Point(675, 306)
        Me.Txt_Ventas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Ventas.MaxLength = 25
        Me.Txt_Ventas.Name = "Txt_Ventas"
        Me.Txt_Ventas.Size = New System.Drawing.Size(180, 24)
        Me.Txt_Ventas.TabIndex = 398
        '
        'Txt_Almacen
        '
        Me.Txt_Almacen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Txt_Almacen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Almacen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Almacen.ForeColor = System.Drawing.Color.Black
        Me.Txt_Almacen.Location = New System.Drawing.Point(675, 148)
        Me.Txt_Almacen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Almacen.MaxLength = 25
        Me.Txt_Almacen.Name = "Txt_Almacen"
        Me.Txt_Almacen.Size = New System.Drawing.Size(180, 24)
        Me.Txt_Almacen.TabIndex = 397
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(548, 14)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 17)
        Me.Label10.TabIndex = 396
        Me.Label10.Text = "Aux Cta Fin"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(457, 12)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 17)
        Me.Label9.TabIndex = 395
        Me.Label9.Text = "Aux Cta Ini"
        '
        'txtCtaini
        '
        Me.txtCtaini.BackColor = System.Drawing.Color.Cornsilk
        Me.txtCtaini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCtaini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaini.ForeColor = System.Drawing.Color.Black
        Me.txtCtaini.Location = New System.Drawing.Point(461, 39)
        Me.txtCtaini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCtaini.MaxLength = 25
        Me.txtCtaini.Name = "txtCtaini"
        Me.txtCtaini.Size = New System.Drawing.Size(79, 24)
        Me.txtCtaini.TabIndex = 394
        '
        'txtCtaFin
        '
        Me.txtCtaFin.BackColor = System.Drawing.Color.Cornsilk
        Me.txtCtaFin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCtaFin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCtaFin.ForeColor = System.Drawing.Color.Black
        Me.txtCtaFin.Location = New System.Drawing.Point(552, 39)
        Me.txtCtaFin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCtaFin.MaxLength = 25
        Me.txtCtaFin.Name = "txtCtaFin"
        Me.txtCtaFin.Size = New System.Drawing.Size(180, 24)
        Me.txtCtaFin.TabIndex = 393
        '
        'txt_Costos_Ini
        '
        Me.txt_Costos_Ini.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_Costos_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Costos_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Costos_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_Costos_Ini.Location = New System.Drawing.Point(125, 175)
        Me.txt_Costos_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Costos_Ini.MaxLength = 25
        Me.txt_Costos_Ini.Name = "txt_Costos_Ini"
        Me.txt_Costos_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_Costos_Ini.TabIndex = 392
        '
        'txt_GtiaReem_Ini
        '
        Me.txt_GtiaReem_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_GtiaReem_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GtiaReem_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GtiaReem_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_GtiaReem_Ini.Location = New System.Drawing.Point(125, 455)
        Me.txt_GtiaReem_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_GtiaReem_Ini.MaxLength = 25
        Me.txt_GtiaReem_Ini.Name = "txt_GtiaReem_Ini"
        Me.txt_GtiaReem_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_GtiaReem_Ini.TabIndex = 391
        '
        'txt_GtiaNoReem_Ini
        '
        Me.txt_GtiaNoReem_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_GtiaNoReem_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GtiaNoReem_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GtiaNoReem_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_GtiaNoReem_Ini.Location = New System.Drawing.Point(125, 425)
        Me.txt_GtiaNoReem_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_GtiaNoReem_Ini.MaxLength = 25
        Me.txt_GtiaNoReem_Ini.Name = "txt_GtiaNoReem_Ini"
        Me.txt_GtiaNoReem_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_GtiaNoReem_Ini.TabIndex = 390
        '
        'txt_TransferDes_Ini
        '
        Me.txt_TransferDes_Ini.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_TransferDes_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_TransferDes_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_TransferDes_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_TransferDes_Ini.Location = New System.Drawing.Point(125, 280)
        Me.txt_TransferDes_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_TransferDes_Ini.MaxLength = 25
        Me.txt_TransferDes_Ini.Name = "txt_TransferDes_Ini"
        Me.txt_TransferDes_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_TransferDes_Ini.TabIndex = 389
        '
        'txt_TransferOri_Ini
        '
        Me.txt_TransferOri_Ini.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_TransferOri_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_TransferOri_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_TransferOri_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_TransferOri_Ini.Location = New System.Drawing.Point(125, 254)
        Me.txt_TransferOri_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_TransferOri_Ini.MaxLength = 25
        Me.txt_TransferOri_Ini.Name = "txt_TransferOri_Ini"
        Me.txt_TransferOri_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_TransferOri_Ini.TabIndex = 388
        '
        'txt_DevoRefact_Ini
        '
        Me.txt_DevoRefact_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_DevoRefact_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_DevoRefact_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DevoRefact_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_DevoRefact_Ini.Location = New System.Drawing.Point(125, 396)
        Me.txt_DevoRefact_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_DevoRefact_Ini.MaxLength = 25
        Me.txt_DevoRefact_Ini.Name = "txt_DevoRefact_Ini"
        Me.txt_DevoRefact_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_DevoRefact_Ini.TabIndex = 387
        '
        'txt_Devo_Ini
        '
        Me.txt_Devo_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Devo_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Devo_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Devo_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_Devo_Ini.Location = New System.Drawing.Point(125, 366)
        Me.txt_Devo_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Devo_Ini.MaxLength = 25
        Me.txt_Devo_Ini.Name = "txt_Devo_Ini"
        Me.txt_Devo_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_Devo_Ini.TabIndex = 386
        '
        'Txt_Canc_Ini
        '
        Me.Txt_Canc_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_Canc_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Canc_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Canc_Ini.ForeColor = System.Drawing.Color.Black
        Me.Txt_Canc_Ini.Location = New System.Drawing.Point(125, 337)
        Me.Txt_Canc_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Canc_Ini.MaxLength = 25
        Me.Txt_Canc_Ini.Name = "Txt_Canc_Ini"
        Me.Txt_Canc_Ini.Size = New System.Drawing.Size(79, 24)
        Me.Txt_Canc_Ini.TabIndex = 385
        '
        'Txt_Ventas_Ini
        '
        Me.Txt_Ventas_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_Ventas_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Ventas_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Ventas_Ini.ForeColor = System.Drawing.Color.Black
        Me.Txt_Ventas_Ini.Location = New System.Drawing.Point(125, 307)
        Me.Txt_Ventas_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Ventas_Ini.MaxLength = 25
        Me.Txt_Ventas_Ini.Name = "Txt_Ventas_Ini"
        Me.Txt_Ventas_Ini.Size = New System.Drawing.Size(79, 24)
        Me.Txt_Ventas_Ini.TabIndex = 384
        '
        'Txt_Almacen_Ini
        '
        Me.Txt_Almacen_Ini.BackColor = System.Drawing.Color.Cornsilk
        Me.Txt_Almacen_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Almacen_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Almacen_Ini.ForeColor = System.Drawing.Color.Black
        Me.Txt_Almacen_Ini.Location = New System.Drawing.Point(125, 148)
        Me.Txt_Almacen_Ini.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Almacen_Ini.MaxLength = 25
        Me.Txt_Almacen_Ini.Name = "Txt_Almacen_Ini"
        Me.Txt_Almacen_Ini.Size = New System.Drawing.Size(79, 24)
        Me.Txt_Almacen_Ini.TabIndex = 383
        '
        'lblCostos
        '
        Me.lblCostos.AutoSize = True
        Me.lblCostos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostos.ForeColor = System.Drawing.Color.Red
        Me.lblCostos.Location = New System.Drawing.Point(457, 435)
        Me.lblCostos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCostos.Name = "lblCostos"
        Me.lblCostos.Size = New System.Drawing.Size(0, 17)
        Me.lblCostos.TabIndex = 382
        '
        'lblGtiaReem
        '
        Me.lblGtiaReem.AutoSize = True
        Me.lblGtiaReem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGtiaReem.ForeColor = System.Drawing.Color.Red
        Me.lblGtiaReem.Location = New System.Drawing.Point(457, 406)
        Me.lblGtiaReem.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGtiaReem.Name = "lblGtiaReem"
        Me.lblGtiaReem.Size = New System.Drawing.Size(0, 17)
        Me.lblGtiaReem.TabIndex = 381
        '
        'lblGtiaNoReem
        '
        Me.lblGtiaNoReem.AutoSize = True
        Me.lblGtiaNoReem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGtiaNoReem.ForeColor = System.Drawing.Color.Red
        Me.lblGtiaNoReem.Location = New System.Drawing.Point(457, 377)
        Me.lblGtiaNoReem.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGtiaNoReem.Name = "lblGtiaNoReem"
        Me.lblGtiaNoReem.Size = New System.Drawing.Size(0, 17)
        Me.lblGtiaNoReem.TabIndex = 380
        '
        'lblTransferDes
        '
        Me.lblTransferDes.AutoSize = True
        Me.lblTransferDes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferDes.ForeColor = System.Drawing.Color.Red
        Me.lblTransferDes.Location = New System.Drawing.Point(457, 346)
        Me.lblTransferDes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTransferDes.Name = "lblTransferDes"
        Me.lblTransferDes.Size = New System.Drawing.Size(0, 17)
        Me.lblTransferDes.TabIndex = 379
        '
        'lblTransferOri
        '
        Me.lblTransferOri.AutoSize = True
        Me.lblTransferOri.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferOri.ForeColor = System.Drawing.Color.Red
        Me.lblTransferOri.Location = New System.Drawing.Point(457, 317)
        Me.lblTransferOri.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTransferOri.Name = "lblTransferOri"
        Me.lblTransferOri.Size = New System.Drawing.Size(0, 17)
        Me.lblTransferOri.TabIndex = 378
        '
        'lblDevoReFact
        '
        Me.lblDevoReFact.AutoSize = True
        Me.lblDevoReFact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevoReFact.ForeColor = System.Drawing.Color.Red
        Me.lblDevoReFact.Location = New System.Drawing.Point(457, 287)
        Me.lblDevoReFact.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDevoReFact.Name = "lblDevoReFact"
        Me.lblDevoReFact.Size = New System.Drawing.Size(0, 17)
        Me.lblDevoReFact.TabIndex = 377
        '
        'lblDevo
        '
        Me.lblDevo.AutoSize = True
        Me.lblDevo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevo.ForeColor = System.Drawing.Color.Red
        Me.lblDevo.Location = New System.Drawing.Point(457, 258)
        Me.lblDevo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDevo.Name = "lblDevo"
        Me.lblDevo.Size = New System.Drawing.Size(0, 17)
        Me.lblDevo.TabIndex = 376
        '
        'lblCanc
        '
        Me.lblCanc.AutoSize = True
        Me.lblCanc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanc.ForeColor = System.Drawing.Color.Red
        Me.lblCanc.Location = New System.Drawing.Point(457, 230)
        Me.lblCanc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCanc.Name = "lblCanc"
        Me.lblCanc.Size = New System.Drawing.Size(0, 17)
        Me.lblCanc.TabIndex = 375
        '
        'lblVentas
        '
        Me.lblVentas.AutoSize = True
        Me.lblVentas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVentas.ForeColor = System.Drawing.Color.Red
        Me.lblVentas.Location = New System.Drawing.Point(457, 202)
        Me.lblVentas.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVentas.Name = "lblVentas"
        Me.lblVentas.Size = New System.Drawing.Size(0, 17)
        Me.lblVentas.TabIndex = 374
        '
        'lblAlmacen
        '
        Me.lblAlmacen.AutoSize = True
        Me.lblAlmacen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlmacen.ForeColor = System.Drawing.Color.Red
        Me.lblAlmacen.Location = New System.Drawing.Point(457, 175)
        Me.lblAlmacen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlmacen.Name = "lblAlmacen"
        Me.lblAlmacen.Size = New System.Drawing.Size(0, 17)
        Me.lblAlmacen.TabIndex = 373
        '
        'txtFamilia
        '
        Me.txtFamilia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFamilia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFamilia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFamilia.ForeColor = System.Drawing.Color.Black
        Me.txtFamilia.Location = New System.Drawing.Point(219, 70)
        Me.txtFamilia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFamilia.MaxLength = 12
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(180, 24)
        Me.txtFamilia.TabIndex = 372
        '
        'txtDepto
        '
        Me.txtDepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDepto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepto.ForeColor = System.Drawing.Color.Black
        Me.txtDepto.Location = New System.Drawing.Point(219, 44)
        Me.txtDepto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDepto.MaxLength = 12
        Me.txtDepto.Name = "txtDepto"
        Me.txtDepto.Size = New System.Drawing.Size(180, 24)
        Me.txtDepto.TabIndex = 371
        '
        'txtDivision
        '
        Me.txtDivision.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDivision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDivision.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivision.ForeColor = System.Drawing.Color.Black
        Me.txtDivision.Location = New System.Drawing.Point(219, 18)
        Me.txtDivision.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDivision.MaxLength = 12
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(180, 24)
        Me.txtDivision.TabIndex = 370
        '
        'txtFam
        '
        Me.txtFam.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFam.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFam.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFam.ForeColor = System.Drawing.Color.Black
        Me.txtFam.Location = New System.Drawing.Point(147, 73)
        Me.txtFam.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFam.MaxLength = 12
        Me.txtFam.Name = "txtFam"
        Me.txtFam.Size = New System.Drawing.Size(64, 24)
        Me.txtFam.TabIndex = 369
        '
        'txtDep
        '
        Me.txtDep.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDep.ForeColor = System.Drawing.Color.Black
        Me.txtDep.Location = New System.Drawing.Point(147, 46)
        Me.txtDep.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDep.MaxLength = 12
        Me.txtDep.Name = "txtDep"
        Me.txtDep.Size = New System.Drawing.Size(64, 24)
        Me.txtDep.TabIndex = 368
        '
        'txtDiv
        '
        Me.txtDiv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDiv.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiv.ForeColor = System.Drawing.Color.Black
        Me.txtDiv.Location = New System.Drawing.Point(147, 18)
        Me.txtDiv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDiv.MaxLength = 12
        Me.txtDiv.Name = "txtDiv"
        Me.txtDiv.Size = New System.Drawing.Size(64, 24)
        Me.txtDiv.TabIndex = 367
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 177)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 17)
        Me.Label6.TabIndex = 366
        Me.Label6.Text = "Costo Ventas"
        '
        'txt_Costos_Fin
        '
        Me.txt_Costos_Fin.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_Costos_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Costos_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Costos_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_Costos_Fin.Location = New System.Drawing.Point(219, 175)
        Me.txt_Costos_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Costos_Fin.MaxLength = 25
        Me.txt_Costos_Fin.Name = "txt_Costos_Fin"
        Me.txt_Costos_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_Costos_Fin.TabIndex = 365
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(4, 459)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 364
        Me.Label4.Text = "Gtia-Reem"
        '
        'txt_GtiaReem_Fin
        '
        Me.txt_GtiaReem_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_GtiaReem_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GtiaReem_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GtiaReem_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_GtiaReem_Fin.Location = New System.Drawing.Point(219, 455)
        Me.txt_GtiaReem_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_GtiaReem_Fin.MaxLength = 25
        Me.txt_GtiaReem_Fin.Name = "txt_GtiaReem_Fin"
        Me.txt_GtiaReem_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_GtiaReem_Fin.TabIndex = 363
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(4, 429)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 17)
        Me.Label3.TabIndex = 362
        Me.Label3.Text = "Gtia-No Reem"
        '
        'txt_GtiaNoReem_Fin
        '
        Me.txt_GtiaNoReem_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_GtiaNoReem_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GtiaNoReem_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GtiaNoReem_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_GtiaNoReem_Fin.Location = New System.Drawing.Point(219, 425)
        Me.txt_GtiaNoReem_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_GtiaNoReem_Fin.MaxLength = 25
        Me.txt_GtiaNoReem_Fin.Name = "txt_GtiaNoReem_Fin"
        Me.txt_GtiaNoReem_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_GtiaNoReem_Fin.TabIndex = 361
        '
        'chkPorArtiE
        '
        Me.chkPorArtiE.AutoSize = True
        Me.chkPorArtiE.Location = New System.Drawing.Point(8, 102)
        Me.chkPorArtiE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkPorArtiE.Name = "chkPorArtiE"
        Me.chkPorArtiE.Size = New System.Drawing.Size(103, 21)
        Me.chkPorArtiE.TabIndex = 360
        Me.chkPorArtiE.Text = "Por Articulo"
        Me.chkPorArtiE.UseVisualStyleBackColor = True
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.White
        Me.txtDescripcion.Enabled = False
        Me.txtDescripcion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(147, 123)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(347, 24)
        Me.txtDescripcion.TabIndex = 358
        Me.txtDescripcion.TabStop = False
        '
        'BtnBuscArticuloConsulta
        '
        Me.BtnBuscArticuloConsulta.Image = CType(resources.GetObject("BtnBuscArticuloConsulta.Image"), System.Drawing.Image)
        Me.BtnBuscArticuloConsulta.Location = New System.Drawing.Point(336, 97)
        Me.BtnBuscArticuloConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnBuscArticuloConsulta.Name = "BtnBuscArticuloConsulta"
        Me.BtnBuscArticuloConsulta.Size = New System.Drawing.Size(32, 30)
        Me.BtnBuscArticuloConsulta.TabIndex = 357
        Me.BtnBuscArticuloConsulta.UseVisualStyleBackColor = True
        '
        'txt_Articulo
        '
        Me.txt_Articulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Articulo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Articulo.Location = New System.Drawing.Point(147, 98)
        Me.txt_Articulo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Articulo.MaxLength = 0
        Me.txt_Articulo.Name = "txt_Articulo"
        Me.txt_Articulo.Size = New System.Drawing.Size(180, 24)
        Me.txt_Articulo.TabIndex = 356
        Me.txt_Articulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 17)
        Me.Label5.TabIndex = 355
        Me.Label5.Text = "Departamento  :"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 23)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(111, 17)
        Me.Label33.TabIndex = 354
        Me.Label33.Text = "Division             :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(7, 74)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(108, 17)
        Me.Label30.TabIndex = 353
        Me.Label30.Text = "Familia              :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(4, 284)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 17)
        Me.Label18.TabIndex = 349
        Me.Label18.Text = "Transfer-Des"
        '
        'txt_TransferDes_Fin
        '
        Me.txt_TransferDes_Fin.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_TransferDes_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_TransferDes_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_TransferDes_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_TransferDes_Fin.Location = New System.Drawing.Point(219, 280)
        Me.txt_TransferDes_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_TransferDes_Fin.MaxLength = 25
        Me.txt_TransferDes_Fin.Name = "txt_TransferDes_Fin"
        Me.txt_TransferDes_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_TransferDes_Fin.TabIndex = 348
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 256)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 17)
        Me.Label17.TabIndex = 347
        Me.Label17.Text = "Transfer-Ori"
        '
        'txt_TransferOri_Fin
        '
        Me.txt_TransferOri_Fin.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_TransferOri_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_TransferOri_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_TransferOri_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_TransferOri_Fin.Location = New System.Drawing.Point(219, 254)
        Me.txt_TransferOri_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_TransferOri_Fin.MaxLength = 25
        Me.txt_TransferOri_Fin.Name = "txt_TransferOri_Fin"
        Me.txt_TransferOri_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_TransferOri_Fin.TabIndex = 346
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 399)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 17)
        Me.Label12.TabIndex = 345
        Me.Label12.Text = "Devo-ReFact"
        '
        'txt_DevoRefact_Fin
        '
        Me.txt_DevoRefact_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_DevoRefact_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_DevoRefact_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DevoRefact_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_DevoRefact_Fin.Location = New System.Drawing.Point(219, 396)
        Me.txt_DevoRefact_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_DevoRefact_Fin.MaxLength = 25
        Me.txt_DevoRefact_Fin.Name = "txt_DevoRefact_Fin"
        Me.txt_DevoRefact_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_DevoRefact_Fin.TabIndex = 344
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(4, 370)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 17)
        Me.Label2.TabIndex = 343
        Me.Label2.Text = "Devo"
        '
        'txt_Devo_Fin
        '
        Me.txt_Devo_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Devo_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Devo_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Devo_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_Devo_Fin.Location = New System.Drawing.Point(219, 366)
        Me.txt_Devo_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_Devo_Fin.MaxLength = 25
        Me.txt_Devo_Fin.Name = "txt_Devo_Fin"
        Me.txt_Devo_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_Devo_Fin.TabIndex = 342
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 17
        Me.ListBox1.Items.AddRange(New Object() {"@cta1prov", "@cta2prov", "@prov", "@ctabanco1", "@ctabanco2", "@ctaacr1", "@ctaacr2", "@ctaacli1", "@ctaacli2", "@ce", "@cs", "@zona", "@eje", "@mes", "@pventa", "@cp", "@super", "@vta", "@cta1art", "@division", "@depto", "@familia", "@articulo", "@ctacco1", "@ctacco2", "@ctacco3", "@ctauni1", "@ctauni2", "@ctauni3", "@ctaflu1", "@ctaflu2", "@ctaflu3", "@ccostocta1", "@ccostocta2", "@ccostocta3", "@ctafamilia", "@ctadepto", "@ctadivision", "@ctaarticulo", ""})
        Me.ListBox1.Location = New System.Drawing.Point(753, 10)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(272, 89)
        Me.ListBox1.TabIndex = 31
        Me.ListBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(4, 340)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 17)
        Me.Label11.TabIndex = 324
        Me.Label11.Text = "Canc"
        '
        'Txt_Canc_Fin
        '
        Me.Txt_Canc_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_Canc_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Canc_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Canc_Fin.ForeColor = System.Drawing.Color.Black
        Me.Txt_Canc_Fin.Location = New System.Drawing.Point(219, 337)
        Me.Txt_Canc_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Canc_Fin.MaxLength = 25
        Me.Txt_Canc_Fin.Name = "Txt_Canc_Fin"
        Me.Txt_Canc_Fin.Size = New System.Drawing.Size(180, 24)
        Me.Txt_Canc_Fin.TabIndex = 29
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(4, 311)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 322
        Me.Label8.Text = "Ventas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Txt_Ventas_Fin
        '
        Me.Txt_Ventas_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_Ventas_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Ventas_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Ventas_Fin.ForeColor = System.Drawing.Color.Black
        Me.Txt_Ventas_Fin.Location = New System.Drawing.Point(219, 307)
        Me.Txt_Ventas_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Ventas_Fin.MaxLength = 25
        Me.Txt_Ventas_Fin.Name = "Txt_Ventas_Fin"
        Me.Txt_Ventas_Fin.Size = New System.Drawing.Size(180, 24)
        Me.Txt_Ventas_Fin.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 152)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 17)
        Me.Label7.TabIndex = 320
        Me.Label7.Text = "Almacen"
        '
        'Txt_Almacen_Fin
        '
        Me.Txt_Almacen_Fin.BackColor = System.Drawing.Color.Cornsilk
        Me.Txt_Almacen_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Almacen_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Almacen_Fin.ForeColor = System.Drawing.Color.Black
        Me.Txt_Almacen_Fin.Location = New System.Drawing.Point(219, 148)
        Me.Txt_Almacen_Fin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Txt_Almacen_Fin.MaxLength = 25
        Me.Txt_Almacen_Fin.Name = "Txt_Almacen_Fin"
        Me.Txt_Almacen_Fin.Size = New System.Drawing.Size(180, 24)
        Me.Txt_Almacen_Fin.TabIndex = 27
        '
        'ColEmpresa
        '
        Me.ColEmpresa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEmpresa.Frozen = True
        Me.ColEmpresa.HeaderText = "Empresa"
        Me.ColEmpresa.MinimumWidth = 6
        Me.ColEmpresa.Name = "ColEmpresa"
        Me.ColEmpresa.Width = 93
        '
        'ColDivision
        '
        Me.ColDivision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDivision.HeaderText = "Division"
        Me.ColDivision.MinimumWidth = 6
        Me.ColDivision.Name = "ColDivision"
        Me.ColDivision.Width = 86
        '
        'ColDepto
        '
        Me.ColDepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.MinimumWidth = 6
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 75
        '
        'ColFamilia
        '
        Me.ColFamilia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFamilia.HeaderText = "Familia"
        Me.ColFamilia.MinimumWidth = 6
        Me.ColFamilia.Name = "ColFamilia"
        Me.ColFamilia.Width = 81
        '
        'ColArticulo
        '
        Me.ColArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColArticulo.HeaderText = "Articulo"
        Me.ColArticulo.MinimumWidth = 6
        Me.ColArticulo.Name = "ColArticulo"
        Me.ColArticulo.Width = 84
        '
        'ColDescripcion
        '
        Me.ColDescripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.MinimumWidth = 6
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 111
        '
        'ColCtaAlmacen
        '
        Me.ColCtaAlmacen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaAlmacen.HeaderText = "Cta Ctb Almacen"
        Me.ColCtaAlmacen.MinimumWidth = 6
        Me.ColCtaAlmacen.Name = "ColCtaAlmacen"
        Me.ColCtaAlmacen.Width = 129
        '
        'ColCtaVentas
        '
        Me.ColCtaVentas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaVentas.HeaderText = "Cta Ctb Ventas"
        Me.ColCtaVentas.MinimumWidth = 6
        Me.ColCtaVentas.Name = "ColCtaVentas"
        Me.ColCtaVentas.Width = 120
        '
        'ColCtaCanc
        '
        Me.ColCtaCanc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaCanc.HeaderText = "Cta Ctb CANC"
        Me.ColCtaCanc.MinimumWidth = 6
        Me.ColCtaCanc.Name = "ColCtaCanc"
        Me.ColCtaCanc.Width = 114
        '
        'ColCtaDevo
        '
        Me.ColCtaDevo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaDevo.HeaderText = "Cta Ctb Devo"
        Me.ColCtaDevo.MinimumWidth = 6
        Me.ColCtaDevo.Name = "ColCtaDevo"
        Me.ColCtaDevo.Width = 110
        '
        'ColCtaDevoRefact
        '
        Me.ColCtaDevoRefact.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaDevoRefact.HeaderText = "Cta Ctb DevoReFact"
        Me.ColCtaDevoRefact.MinimumWidth = 6
        Me.ColCtaDevoRefact.Name = "ColCtaDevoRefact"
        Me.ColCtaDevoRefact.Width = 151
        '
        'ColCtaTransferOri
        '
        Me.ColCtaTransferOri.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaTransferOri.HeaderText = "Cta Ctb Transfer Origen"
        Me.ColCtaTransferOri.MinimumWidth = 6
        Me.ColCtaTransferOri.Name = "ColCtaTransferOri"
        Me.ColCtaTransferOri.Width = 172
        '
        'ColCtaTransferDes
        '
        Me.ColCtaTransferDes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaTransferDes.HeaderText = "Cta Ctb Transfer Destino"
        Me.ColCtaTransferDes.MinimumWidth = 6
        Me.ColCtaTransferDes.Name = "ColCtaTransferDes"
        Me.ColCtaTransferDes.Width = 176
        '
        'ColCtaGtiaNoReem
        '
        Me.ColCtaGtiaNoReem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaGtiaNoReem.HeaderText = "Cta Ctb Garantia No Reem"
        Me.ColCtaGtiaNoReem.MinimumWidth = 6
        Me.ColCtaGtiaNoReem.Name = "ColCtaGtiaNoReem"
        Me.ColCtaGtiaNoReem.Width = 154
        '
        'ColCtaGtiaReem
        '
        Me.ColCtaGtiaReem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaGtiaReem.HeaderText = "Cta Ctb Gtia Reembolsable"
        Me.ColCtaGtiaReem.MinimumWidth = 6
        Me.ColCtaGtiaReem.Name = "ColCtaGtiaReem"
        Me.ColCtaGtiaReem.Width = 189
        '
        'ColCtaCostos
        '
        Me.ColCtaCostos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaCostos.HeaderText = "Cta Ctb Costos"
        Me.ColCtaCostos.MinimumWidth = 6
        Me.ColCtaCostos.Name = "ColCtaCostos"
        Me.ColCtaCostos.Width = 119
        '
        'Col_VOR
        '
        Me.Col_VOR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_VOR.HeaderText = "Cta VOR"
        Me.Col_VOR.Name = "Col_VOR"
        Me.Col_VOR.Width = 85
        '
        'ColCtaCtoVtaRemision
        '
        Me.ColCtaCtoVtaRemision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaCtoVtaRemision.HeaderText = "Cta Costo Vta Remision"
        Me.ColCtaCtoVtaRemision.Name = "ColCtaCtoVtaRemision"
        Me.ColCtaCtoVtaRemision.Width = 169
        '
        'ColCtaCtoAlmRemision
        '
        Me.ColCtaCtoAlmRemision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCtaCtoAlmRemision.HeaderText = "Cta Ctb Alm Remision"
        Me.ColCtaCtoAlmRemision.Name = "ColCtaCtoAlmRemision"
        Me.ColCtaCtoAlmRemision.Width = 157
        '
        'ColPorArt
        '
        Me.ColPorArt.HeaderText = "PorArt"
        Me.ColPorArt.MinimumWidth = 6
        Me.ColPorArt.Name = "ColPorArt"
        Me.ColPorArt.Width = 125
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.MinimumWidth = 6
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 120
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.HeaderText = "Id_Usuario"
        Me.ColId_Usuario.MinimumWidth = 6
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 80
        '
        'txt_VOR_Ini
        '
        Me.txt_VOR_Ini.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_VOR_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_VOR_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VOR_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_VOR_Ini.Location = New System.Drawing.Point(125, 487)
        Me.txt_VOR_Ini.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_VOR_Ini.MaxLength = 25
        Me.txt_VOR_Ini.Name = "txt_VOR_Ini"
        Me.txt_VOR_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_VOR_Ini.TabIndex = 414
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(4, 491)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 17)
        Me.Label15.TabIndex = 413
        Me.Label15.Text = "VOR"
        '
        'txt_VOR_Fin
        '
        Me.txt_VOR_Fin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_VOR_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_VOR_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VOR_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_VOR_Fin.Location = New System.Drawing.Point(219, 487)
        Me.txt_VOR_Fin.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_VOR_Fin.MaxLength = 25
        Me.txt_VOR_Fin.Name = "txt_VOR_Fin"
        Me.txt_VOR_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_VOR_Fin.TabIndex = 412
        '
        'txt_VOR
        '
        Me.txt_VOR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_VOR.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_VOR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VOR.ForeColor = System.Drawing.Color.Black
        Me.txt_VOR.Location = New System.Drawing.Point(675, 483)
        Me.txt_VOR.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_VOR.MaxLength = 25
        Me.txt_VOR.Name = "txt_VOR"
        Me.txt_VOR.Size = New System.Drawing.Size(180, 24)
        Me.txt_VOR.TabIndex = 415
        '
        'txt_AlmRemision
        '
        Me.txt_AlmRemision.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_AlmRemision.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_AlmRemision.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AlmRemision.ForeColor = System.Drawing.Color.Black
        Me.txt_AlmRemision.Location = New System.Drawing.Point(675, 226)
        Me.txt_AlmRemision.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_AlmRemision.MaxLength = 25
        Me.txt_AlmRemision.Name = "txt_AlmRemision"
        Me.txt_AlmRemision.Size = New System.Drawing.Size(180, 24)
        Me.txt_AlmRemision.TabIndex = 419
        '
        'txt_AlmRemision_Ini
        '
        Me.txt_AlmRemision_Ini.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_AlmRemision_Ini.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_AlmRemision_Ini.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AlmRemision_Ini.ForeColor = System.Drawing.Color.Black
        Me.txt_AlmRemision_Ini.Location = New System.Drawing.Point(125, 226)
        Me.txt_AlmRemision_Ini.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_AlmRemision_Ini.MaxLength = 25
        Me.txt_AlmRemision_Ini.Name = "txt_AlmRemision_Ini"
        Me.txt_AlmRemision_Ini.Size = New System.Drawing.Size(79, 24)
        Me.txt_AlmRemision_Ini.TabIndex = 418
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(4, 230)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(117, 17)
        Me.Label19.TabIndex = 417
        Me.Label19.Text = "Almacen Remision"
        '
        'txt_AlmRemision_Fin
        '
        Me.txt_AlmRemision_Fin.BackColor = System.Drawing.Color.Cornsilk
        Me.txt_AlmRemision_Fin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_AlmRemision_Fin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AlmRemision_Fin.ForeColor = System.Drawing.Color.Black
        Me.txt_AlmRemision_Fin.Location = New System.Drawing.Point(219, 226)
        Me.txt_AlmRemision_Fin.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_AlmRemision_Fin.MaxLength = 25
        Me.txt_AlmRemision_Fin.Name = "txt_AlmRemision_Fin"
        Me.txt_AlmRemision_Fin.Size = New System.Drawing.Size(180, 24)
        Me.txt_AlmRemision_Fin.TabIndex = 416
        '
        'frmAbcAfeContableAlmacen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 634)
        Me.Controls.Add(Me.FrameOpciones)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmAbcAfeContableAlmacen"
        Me.Text = "Afectacion Contable Almacen"
        Me.FrameOpciones.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.TabCaptura.ResumeLayout(False)
        Me.TabCaptura.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
