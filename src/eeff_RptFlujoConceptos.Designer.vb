<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eeff_RptFlujoConceptos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eeff_RptFlujoConceptos))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFiltro = New System.Windows.Forms.TextBox()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Cmd_QuitarTodas = New System.Windows.Forms.Button()
        Me.Cmd_QuitarUna = New System.Windows.Forms.Button()
        Me.Cmd_AgregarTodas = New System.Windows.Forms.Button()
        Me.Cmd_AgregarUna = New System.Windows.Forms.Button()
        Me.Lst_CtasAsignadas = New System.Windows.Forms.ListBox()
        Me.Lst_CtasExistentes = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbTesoTraspasoCtas = New System.Windows.Forms.RadioButton()
        Me.rbTesoOtrosMovtos = New System.Windows.Forms.RadioButton()
        Me.rbTesoPagos = New System.Windows.Forms.RadioButton()
        Me.rbCliRegCobranza = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbtnEgresos = New System.Windows.Forms.RadioButton()
        Me.rbtnIngresos = New System.Windows.Forms.RadioButton()
        Me.TxtIdconcepto = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.Colid_concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colrepcontable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClasificacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNCtasCobCli = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColNCtasPagos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColNCtasOtrosMovtos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColNCtasTransferCtas = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Colusuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colfum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameAcciones.SuspendLayout()
        Me.TabCaptura.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConsultas.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BackColor = System.Drawing.Color.White
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Controls.Add(Me.cmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.cmdConsultar)
        Me.FrameAcciones.Controls.Add(Me.cmdModificar)
        Me.FrameAcciones.Controls.Add(Me.cmdNuevo)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 492)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1043, 68)
        Me.FrameAcciones.TabIndex = 10
        Me.FrameAcciones.TabStop = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(932, 26)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(95, 31)
        Me.CmdSalir.TabIndex = 6
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdCancela.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(831, 26)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(95, 31)
        Me.CmdCancela.TabIndex = 6
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Green
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(730, 26)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(95, 31)
        Me.CmdAceptar.TabIndex = 6
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEliminar.Location = New System.Drawing.Point(317, 26)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(95, 31)
        Me.cmdEliminar.TabIndex = 6
        Me.cmdEliminar.Text = "Eliminar"
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdConsultar
        '
        Me.cmdConsultar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdConsultar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConsultar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConsultar.ForeColor = System.Drawing.Color.Black
        Me.cmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConsultar.Location = New System.Drawing.Point(216, 26)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(95, 31)
        Me.cmdConsultar.TabIndex = 6
        Me.cmdConsultar.Text = "Consultar"
        Me.cmdConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdConsultar.UseVisualStyleBackColor = False
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdModificar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdModificar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModificar.ForeColor = System.Drawing.Color.Black
        Me.cmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdModificar.Location = New System.Drawing.Point(115, 26)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(95, 31)
        Me.cmdModificar.TabIndex = 6
        Me.cmdModificar.Text = "Modificar"
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdNuevo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdNuevo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNuevo.Location = New System.Drawing.Point(14, 26)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(95, 31)
        Me.cmdNuevo.TabIndex = 6
        Me.cmdNuevo.Text = "Nuevo"
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(207, 21)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "Buscar Reporte por nombre:"
        '
        'TxtFiltro
        '
        Me.TxtFiltro.AcceptsReturn = True
        Me.TxtFiltro.BackColor = System.Drawing.Color.White
        Me.TxtFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltro.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltro.Location = New System.Drawing.Point(17, 22)
        Me.TxtFiltro.MaxLength = 50
        Me.TxtFiltro.Name = "TxtFiltro"
        Me.TxtFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltro.Size = New System.Drawing.Size(271, 27)
        Me.TxtFiltro.TabIndex = 3
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRefrescar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.ForeColor = System.Drawing.Color.Black
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(523, 21)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(95, 31)
        Me.cmdRefrescar.TabIndex = 6
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'TabCaptura
        '
        Me.TabCaptura.Controls.Add(Me.Panel2)
        Me.TabCaptura.Controls.Add(Me.Panel1)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 28)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCaptura.Size = New System.Drawing.Size(1035, 465)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        Me.TabCaptura.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Cmd_QuitarTodas)
        Me.Panel2.Controls.Add(Me.Cmd_QuitarUna)
        Me.Panel2.Controls.Add(Me.Cmd_AgregarTodas)
        Me.Panel2.Controls.Add(Me.Cmd_AgregarUna)
        Me.Panel2.Controls.Add(Me.Lst_CtasAsignadas)
        Me.Panel2.Controls.Add(Me.Lst_CtasExistentes)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 179)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1029, 283)
        Me.Panel2.TabIndex = 687
        '
        'Cmd_QuitarTodas
        '
        Me.Cmd_QuitarTodas.BackColor = System.Drawing.Color.White
        Me.Cmd_QuitarTodas.Enabled = False
        Me.Cmd_QuitarTodas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_QuitarTodas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_QuitarTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_QuitarTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_QuitarTodas.Image = CType(resources.GetObject("Cmd_QuitarTodas.Image"), System.Drawing.Image)
        Me.Cmd_QuitarTodas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_QuitarTodas.Location = New System.Drawing.Point(449, 202)
        Me.Cmd_QuitarTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmd_QuitarTodas.Name = "Cmd_QuitarTodas"
        Me.Cmd_QuitarTodas.Size = New System.Drawing.Size(124, 62)
        Me.Cmd_QuitarTodas.TabIndex = 158
        Me.Cmd_QuitarTodas.Text = "&Quitar Todas"
        Me.Cmd_QuitarTodas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_QuitarTodas.UseVisualStyleBackColor = False
        '
        'Cmd_QuitarUna
        '
        Me.Cmd_QuitarUna.BackColor = System.Drawing.Color.White
        Me.Cmd_QuitarUna.Enabled = False
        Me.Cmd_QuitarUna.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_QuitarUna.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_QuitarUna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_QuitarUna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_QuitarUna.Image = CType(resources.GetObject("Cmd_QuitarUna.Image"), System.Drawing.Image)
        Me.Cmd_QuitarUna.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_QuitarUna.Location = New System.Drawing.Point(449, 138)
        Me.Cmd_QuitarUna.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmd_QuitarUna.Name = "Cmd_QuitarUna"
        Me.Cmd_QuitarUna.Size = New System.Drawing.Size(124, 62)
        Me.Cmd_QuitarUna.TabIndex = 157
        Me.Cmd_QuitarUna.Text = "&Quitar Una"
        Me.Cmd_QuitarUna.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_QuitarUna.UseVisualStyleBackColor = False
        '
        'Cmd_AgregarTodas
        '
        Me.Cmd_AgregarTodas.BackColor = System.Drawing.Color.White
        Me.Cmd_AgregarTodas.Enabled = False
        Me.Cmd_AgregarTodas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_AgregarTodas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_AgregarTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_AgregarTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_AgregarTodas.Image = CType(resources.GetObject("Cmd_AgregarTodas.Image"), System.Drawing.Image)
        Me.Cmd_AgregarTodas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_AgregarTodas.Location = New System.Drawing.Point(449, 74)
        Me.Cmd_AgregarTodas.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmd_AgregarTodas.Name = "Cmd_AgregarTodas"
        Me.Cmd_AgregarTodas.Size = New System.Drawing.Size(124, 62)
        Me.Cmd_AgregarTodas.TabIndex = 156
        Me.Cmd_AgregarTodas.Text = "&Agregar Todas"
        Me.Cmd_AgregarTodas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_AgregarTodas.UseVisualStyleBackColor = False
        '
        'Cmd_AgregarUna
        '
        Me.Cmd_AgregarUna.BackColor = System.Drawing.Color.White
        Me.Cmd_AgregarUna.Enabled = False
        Me.Cmd_AgregarUna.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Cmd_AgregarUna.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Cmd_AgregarUna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_AgregarUna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_AgregarUna.Image = CType(resources.GetObject("Cmd_AgregarUna.Image"), System.Drawing.Image)
        Me.Cmd_AgregarUna.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_AgregarUna.Location = New System.Drawing.Point(449, 10)
        Me.Cmd_AgregarUna.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmd_AgregarUna.Name = "Cmd_AgregarUna"
        Me.Cmd_AgregarUna.Size = New System.Drawing.Size(124, 62)
        Me.Cmd_AgregarUna.TabIndex = 155
        Me.Cmd_AgregarUna.Text = "&Agregar Una"
        Me.Cmd_AgregarUna.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_AgregarUna.UseVisualStyleBackColor = False
        '
        'Lst_CtasAsignadas
        '
        Me.Lst_CtasAsignadas.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lst_CtasAsignadas.FormattingEnabled = True
        Me.Lst_CtasAsignadas.ItemHeight = 17
        Me.Lst_CtasAsignadas.Location = New System.Drawing.Point(575, 61)
        Me.Lst_CtasAsignadas.Margin = New System.Windows.Forms.Padding(4)
        Me.Lst_CtasAsignadas.Name = "Lst_CtasAsignadas"
        Me.Lst_CtasAsignadas.Size = New System.Drawing.Size(445, 242)
        Me.Lst_CtasAsignadas.TabIndex = 154
        '
        'Lst_CtasExistentes
        '
        Me.Lst_CtasExistentes.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lst_CtasExistentes.FormattingEnabled = True
        Me.Lst_CtasExistentes.ItemHeight = 17
        Me.Lst_CtasExistentes.Location = New System.Drawing.Point(-1, 10)
        Me.Lst_CtasExistentes.Margin = New System.Windows.Forms.Padding(4)
        Me.Lst_CtasExistentes.Name = "Lst_CtasExistentes"
        Me.Lst_CtasExistentes.Size = New System.Drawing.Size(445, 293)
        Me.Lst_CtasExistentes.TabIndex = 153
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtOrden)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbtnEgresos)
        Me.Panel1.Controls.Add(Me.rbtnIngresos)
        Me.Panel1.Controls.Add(Me.TxtIdconcepto)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TxtConcepto)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1029, 176)
        Me.Panel1.TabIndex = 686
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 137)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1029, 39)
        Me.Panel3.TabIndex = 699
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.rbTesoTraspasoCtas, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rbTesoOtrosMovtos, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rbTesoPagos, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rbCliRegCobranza, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1029, 39)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'rbTesoTraspasoCtas
        '
        Me.rbTesoTraspasoCtas.AutoSize = True
        Me.rbTesoTraspasoCtas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbTesoTraspasoCtas.Location = New System.Drawing.Point(774, 3)
        Me.rbTesoTraspasoCtas.Name = "rbTesoTraspasoCtas"
        Me.rbTesoTraspasoCtas.Size = New System.Drawing.Size(252, 33)
        Me.rbTesoTraspasoCtas.TabIndex = 166
        Me.rbTesoTraspasoCtas.TabStop = True
        Me.rbTesoTraspasoCtas.Text = "Traspasos ente Cuentas "
        Me.rbTesoTraspasoCtas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbTesoTraspasoCtas.UseVisualStyleBackColor = True
        '
        'rbTesoOtrosMovtos
        '
        Me.rbTesoOtrosMovtos.AutoSize = True
        Me.rbTesoOtrosMovtos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbTesoOtrosMovtos.Location = New System.Drawing.Point(517, 3)
        Me.rbTesoOtrosMovtos.Name = "rbTesoOtrosMovtos"
        Me.rbTesoOtrosMovtos.Size = New System.Drawing.Size(251, 33)
        Me.rbTesoOtrosMovtos.TabIndex = 165
        Me.rbTesoOtrosMovtos.TabStop = True
        Me.rbTesoOtrosMovtos.Text = "Otros Movimientos Tesoreria"
        Me.rbTesoOtrosMovtos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbTesoOtrosMovtos.UseVisualStyleBackColor = True
        '
        'rbTesoPagos
        '
        Me.rbTesoPagos.AutoSize = True
        Me.rbTesoPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbTesoPagos.Location = New System.Drawing.Point(260, 3)
        Me.rbTesoPagos.Name = "rbTesoPagos"
        Me.rbTesoPagos.Size = New System.Drawing.Size(251, 33)
        Me.rbTesoPagos.TabIndex = 164
        Me.rbTesoPagos.TabStop = True
        Me.rbTesoPagos.Text = "Pagos Tesoreria"
        Me.rbTesoPagos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbTesoPagos.UseVisualStyleBackColor = True
        '
        'rbCliRegCobranza
        '
        Me.rbCliRegCobranza.AutoSize = True
        Me.rbCliRegCobranza.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbCliRegCobranza.Location = New System.Drawing.Point(3, 3)
        Me.rbCliRegCobranza.Name = "rbCliRegCobranza"
        Me.rbCliRegCobranza.Size = New System.Drawing.Size(251, 33)
        Me.rbCliRegCobranza.TabIndex = 163
        Me.rbCliRegCobranza.TabStop = True
        Me.rbCliRegCobranza.Text = "Cobranza Clientes"
        Me.rbCliRegCobranza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCliRegCobranza.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(339, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(451, 62)
        Me.Label3.TabIndex = 698
        Me.Label3.Text = "Si se establece un numero de orden para listar los conceptos ya existente se recorr" & _
    "eran de maner automatica todos los de orden mayor." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(125, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 17)
        Me.Label2.TabIndex = 697
        Me.Label2.Text = "Orden:"
        '
        'txtOrden
        '
        Me.txtOrden.BackColor = System.Drawing.Color.White
        Me.txtOrden.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrden.Location = New System.Drawing.Point(259, 95)
        Me.txtOrden.MaxLength = 5
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.Size = New System.Drawing.Size(74, 24)
        Me.txtOrden.TabIndex = 696
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(846, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 17)
        Me.Label1.TabIndex = 695
        Me.Label1.Text = "Clasificación"
        '
        'rbtnEgresos
        '
        Me.rbtnEgresos.AutoSize = True
        Me.rbtnEgresos.Location = New System.Drawing.Point(836, 83)
        Me.rbtnEgresos.Name = "rbtnEgresos"
        Me.rbtnEgresos.Size = New System.Drawing.Size(94, 25)
        Me.rbtnEgresos.TabIndex = 694
        Me.rbtnEgresos.TabStop = True
        Me.rbtnEgresos.Text = "EGRESOS"
        Me.rbtnEgresos.UseVisualStyleBackColor = True
        '
        'rbtnIngresos
        '
        Me.rbtnIngresos.AutoSize = True
        Me.rbtnIngresos.Location = New System.Drawing.Point(836, 56)
        Me.rbtnIngresos.Name = "rbtnIngresos"
        Me.rbtnIngresos.Size = New System.Drawing.Size(101, 25)
        Me.rbtnIngresos.TabIndex = 693
        Me.rbtnIngresos.TabStop = True
        Me.rbtnIngresos.Text = "INGRESOS"
        Me.rbtnIngresos.UseVisualStyleBackColor = True
        '
        'TxtIdconcepto
        '
        Me.TxtIdconcepto.BackColor = System.Drawing.Color.White
        Me.TxtIdconcepto.Enabled = False
        Me.TxtIdconcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdconcepto.Location = New System.Drawing.Point(259, 28)
        Me.TxtIdconcepto.MaxLength = 5
        Me.TxtIdconcepto.Name = "TxtIdconcepto"
        Me.TxtIdconcepto.Size = New System.Drawing.Size(191, 24)
        Me.TxtIdconcepto.TabIndex = 692
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(122, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 17)
        Me.Label21.TabIndex = 691
        Me.Label21.Text = "ID Concepto: "
        '
        'TxtConcepto
        '
        Me.TxtConcepto.BackColor = System.Drawing.Color.White
        Me.TxtConcepto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConcepto.Location = New System.Drawing.Point(259, 60)
        Me.TxtConcepto.MaxLength = 50
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(414, 24)
        Me.TxtConcepto.TabIndex = 686
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(123, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 17)
        Me.Label22.TabIndex = 685
        Me.Label22.Text = "Concepto:"
        '
        'TabConsulta
        '
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Location = New System.Drawing.Point(4, 28)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConsulta.Size = New System.Drawing.Size(1035, 465)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        Me.TabConsulta.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        Me.Grid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colid_concepto, Me.Colrepcontable, Me.ColClasificacion, Me.ColOrden, Me.ColNCtasCobCli, Me.ColNCtasPagos, Me.ColNCtasOtrosMovtos, Me.ColNCtasTransferCtas, Me.Colusuario, Me.Colfum})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1029, 399)
        Me.Grid.TabIndex = 86
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.Controls.Add(Me.TxtFiltro)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 402)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1029, 60)
        Me.FrameConsultas.TabIndex = 11
        Me.FrameConsultas.TabStop = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1043, 497)
        Me.SSTab.TabIndex = 0
        '
        'Colid_concepto
        '
        Me.Colid_concepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colid_concepto.HeaderText = "ID Concepto"
        Me.Colid_concepto.Name = "Colid_concepto"
        Me.Colid_concepto.Width = 123
        '
        'Colrepcontable
        '
        Me.Colrepcontable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colrepcontable.HeaderText = "Concepto"
        Me.Colrepcontable.Name = "Colrepcontable"
        Me.Colrepcontable.Width = 105
        '
        'ColClasificacion
        '
        Me.ColClasificacion.HeaderText = "Clasificacion"
        Me.ColClasificacion.Name = "ColClasificacion"
        '
        'ColOrden
        '
        Me.ColOrden.HeaderText = "Orden"
        Me.ColOrden.Name = "ColOrden"
        '
        'ColNCtasCobCli
        '
        Me.ColNCtasCobCli.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCtasCobCli.HeaderText = "Cobranza Clientes"
        Me.ColNCtasCobCli.Name = "ColNCtasCobCli"
        Me.ColNCtasCobCli.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNCtasCobCli.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColNCtasCobCli.Width = 149
        '
        'ColNCtasPagos
        '
        Me.ColNCtasPagos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCtasPagos.HeaderText = "Pagos Tesoreria"
        Me.ColNCtasPagos.Name = "ColNCtasPagos"
        Me.ColNCtasPagos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNCtasPagos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColNCtasPagos.Width = 134
        '
        'ColNCtasOtrosMovtos
        '
        Me.ColNCtasOtrosMovtos.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCtasOtrosMovtos.HeaderText = "OtrosMovtos"
        Me.ColNCtasOtrosMovtos.Name = "ColNCtasOtrosMovtos"
        Me.ColNCtasOtrosMovtos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNCtasOtrosMovtos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColNCtasOtrosMovtos.Width = 132
        '
        'ColNCtasTransferCtas
        '
        Me.ColNCtasTransferCtas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNCtasTransferCtas.HeaderText = "Transferencia Cuentas"
        Me.ColNCtasTransferCtas.Name = "ColNCtasTransferCtas"
        Me.ColNCtasTransferCtas.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColNCtasTransferCtas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColNCtasTransferCtas.Width = 174
        '
        'Colusuario
        '
        Me.Colusuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colusuario.HeaderText = "FUM"
        Me.Colusuario.Name = "Colusuario"
        Me.Colusuario.Width = 73
        '
        'Colfum
        '
        Me.Colfum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Colfum.HeaderText = "Usuario"
        Me.Colfum.Name = "Colfum"
        Me.Colfum.Width = 93
        '
        'eeff_RptFlujoConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 560)
        Me.ControlBox = False
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "eeff_RptFlujoConceptos"
        Me.Text = "Usuarios del Sistema"
        Me.FrameAcciones.ResumeLayout(False)
        Me.TabCaptura.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabConsulta.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameAcciones As System.Windows.Forms.GroupBox
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Private WithEvents CmdCancela As System.Windows.Forms.Button
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents cmdEliminar As System.Windows.Forms.Button
    Private WithEvents cmdConsultar As System.Windows.Forms.Button
    Private WithEvents cmdModificar As System.Windows.Forms.Button
    Private WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents TabCaptura As System.Windows.Forms.TabPage
    Friend WithEvents TabConsulta As System.Windows.Forms.TabPage
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TxtFiltro As System.Windows.Forms.TextBox
    Private WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Cmd_QuitarTodas As System.Windows.Forms.Button
    Private WithEvents Cmd_QuitarUna As System.Windows.Forms.Button
    Private WithEvents Cmd_AgregarTodas As System.Windows.Forms.Button
    Private WithEvents Cmd_AgregarUna As System.Windows.Forms.Button
    Friend WithEvents Lst_CtasAsignadas As System.Windows.Forms.ListBox
    Friend WithEvents Lst_CtasExistentes As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtnEgresos As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIngresos As System.Windows.Forms.RadioButton
    Friend WithEvents TxtIdconcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOrden As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbTesoTraspasoCtas As System.Windows.Forms.RadioButton
    Friend WithEvents rbTesoOtrosMovtos As System.Windows.Forms.RadioButton
    Friend WithEvents rbTesoPagos As System.Windows.Forms.RadioButton
    Friend WithEvents rbCliRegCobranza As System.Windows.Forms.RadioButton
    Friend WithEvents Colid_concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colrepcontable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClasificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNCtasCobCli As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColNCtasPagos As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColNCtasOtrosMovtos As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColNCtasTransferCtas As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Colusuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colfum As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
