<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_TOTAL_CAJA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_TOTAL_CAJA))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MV_FECHA_INICIO = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.OPT_TODO_TIPO = New System.Windows.Forms.RadioButton()
        Me.RB_ENTRADA = New System.Windows.Forms.RadioButton()
        Me.RB_SALIDA = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OPT_TODO = New System.Windows.Forms.RadioButton()
        Me.RB_METALICO = New System.Windows.Forms.RadioButton()
        Me.RB_TALON = New System.Windows.Forms.RadioButton()
        Me.RB_TARJETA = New System.Windows.Forms.RadioButton()
        Me.GRID_CAJA = New System.Windows.Forms.DataGridView()
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPO_MONEDA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MV_FECHA_FIN = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CMD_BUSCAR = New System.Windows.Forms.Button()
        Me.CMD_HOY = New System.Windows.Forms.Button()
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXT_TI_VISAS = New System.Windows.Forms.TextBox()
        Me.TXT_CI_VISAS = New System.Windows.Forms.TextBox()
        Me.TXT_TI_METALICO = New System.Windows.Forms.TextBox()
        Me.TXT_CI_METALICO = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXT_TG_VISAS = New System.Windows.Forms.TextBox()
        Me.TXT_CG_VISAS = New System.Windows.Forms.TextBox()
        Me.TXT_TG_METALICO = New System.Windows.Forms.TextBox()
        Me.TXT_CG_METALICO = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TST_BOTONERA.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.GRID_CAJA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(22, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(505, 48)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = Global.ERP_OPTICAS.My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.CMD_IMPRIMIR, Me.ToolStripSeparator4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(549, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = Global.ERP_OPTICAS.My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(69, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(161, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menú"
        '
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.Image = Global.ERP_OPTICAS.My.Resources.Iconos._15_Imprimir
        Me.CMD_IMPRIMIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPRIMIR.Name = "CMD_IMPRIMIR"
        Me.CMD_IMPRIMIR.Size = New System.Drawing.Size(93, 40)
        Me.CMD_IMPRIMIR.Text = "Imprimir"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 43)
        '
        'MV_FECHA_INICIO
        '
        Me.MV_FECHA_INICIO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MV_FECHA_INICIO.Location = New System.Drawing.Point(22, 128)
        Me.MV_FECHA_INICIO.Name = "MV_FECHA_INICIO"
        Me.MV_FECHA_INICIO.Size = New System.Drawing.Size(93, 20)
        Me.MV_FECHA_INICIO.TabIndex = 0
        Me.MV_FECHA_INICIO.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(19, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 593
        Me.Label2.Text = "Fecha Inicio"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.OPT_TODO_TIPO)
        Me.Panel3.Controls.Add(Me.RB_ENTRADA)
        Me.Panel3.Controls.Add(Me.RB_SALIDA)
        Me.Panel3.Location = New System.Drawing.Point(374, 488)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(70, 79)
        Me.Panel3.TabIndex = 0
        '
        'OPT_TODO_TIPO
        '
        Me.OPT_TODO_TIPO.AutoSize = True
        Me.OPT_TODO_TIPO.Checked = True
        Me.OPT_TODO_TIPO.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OPT_TODO_TIPO.ForeColor = System.Drawing.Color.White
        Me.OPT_TODO_TIPO.Location = New System.Drawing.Point(5, 8)
        Me.OPT_TODO_TIPO.Name = "OPT_TODO_TIPO"
        Me.OPT_TODO_TIPO.Size = New System.Drawing.Size(54, 18)
        Me.OPT_TODO_TIPO.TabIndex = 0
        Me.OPT_TODO_TIPO.TabStop = True
        Me.OPT_TODO_TIPO.Text = "TODO"
        Me.OPT_TODO_TIPO.UseVisualStyleBackColor = True
        '
        'RB_ENTRADA
        '
        Me.RB_ENTRADA.AutoSize = True
        Me.RB_ENTRADA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ENTRADA.ForeColor = System.Drawing.Color.White
        Me.RB_ENTRADA.Location = New System.Drawing.Point(5, 30)
        Me.RB_ENTRADA.Name = "RB_ENTRADA"
        Me.RB_ENTRADA.Size = New System.Drawing.Size(62, 18)
        Me.RB_ENTRADA.TabIndex = 1
        Me.RB_ENTRADA.Text = "Entrada"
        Me.RB_ENTRADA.UseVisualStyleBackColor = True
        '
        'RB_SALIDA
        '
        Me.RB_SALIDA.AutoSize = True
        Me.RB_SALIDA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_SALIDA.ForeColor = System.Drawing.Color.White
        Me.RB_SALIDA.Location = New System.Drawing.Point(5, 52)
        Me.RB_SALIDA.Name = "RB_SALIDA"
        Me.RB_SALIDA.Size = New System.Drawing.Size(54, 18)
        Me.RB_SALIDA.TabIndex = 2
        Me.RB_SALIDA.Text = "Salida"
        Me.RB_SALIDA.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OPT_TODO)
        Me.Panel1.Controls.Add(Me.RB_METALICO)
        Me.Panel1.Controls.Add(Me.RB_TALON)
        Me.Panel1.Controls.Add(Me.RB_TARJETA)
        Me.Panel1.Location = New System.Drawing.Point(450, 488)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(77, 121)
        Me.Panel1.TabIndex = 1
        '
        'OPT_TODO
        '
        Me.OPT_TODO.AutoSize = True
        Me.OPT_TODO.Checked = True
        Me.OPT_TODO.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OPT_TODO.ForeColor = System.Drawing.Color.White
        Me.OPT_TODO.Location = New System.Drawing.Point(5, 8)
        Me.OPT_TODO.Name = "OPT_TODO"
        Me.OPT_TODO.Size = New System.Drawing.Size(54, 18)
        Me.OPT_TODO.TabIndex = 0
        Me.OPT_TODO.TabStop = True
        Me.OPT_TODO.Text = "TODO"
        Me.OPT_TODO.UseVisualStyleBackColor = True
        '
        'RB_METALICO
        '
        Me.RB_METALICO.AutoSize = True
        Me.RB_METALICO.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_METALICO.ForeColor = System.Drawing.Color.White
        Me.RB_METALICO.Location = New System.Drawing.Point(5, 30)
        Me.RB_METALICO.Name = "RB_METALICO"
        Me.RB_METALICO.Size = New System.Drawing.Size(64, 18)
        Me.RB_METALICO.TabIndex = 1
        Me.RB_METALICO.Text = "Metálico"
        Me.RB_METALICO.UseVisualStyleBackColor = True
        '
        'RB_TALON
        '
        Me.RB_TALON.AutoSize = True
        Me.RB_TALON.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALON.ForeColor = System.Drawing.Color.White
        Me.RB_TALON.Location = New System.Drawing.Point(5, 74)
        Me.RB_TALON.Name = "RB_TALON"
        Me.RB_TALON.Size = New System.Drawing.Size(50, 18)
        Me.RB_TALON.TabIndex = 3
        Me.RB_TALON.Text = "Talón"
        Me.RB_TALON.UseVisualStyleBackColor = True
        '
        'RB_TARJETA
        '
        Me.RB_TARJETA.AutoSize = True
        Me.RB_TARJETA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TARJETA.ForeColor = System.Drawing.Color.White
        Me.RB_TARJETA.Location = New System.Drawing.Point(5, 52)
        Me.RB_TARJETA.Name = "RB_TARJETA"
        Me.RB_TARJETA.Size = New System.Drawing.Size(57, 18)
        Me.RB_TARJETA.TabIndex = 2
        Me.RB_TARJETA.Text = "Tarjeta"
        Me.RB_TARJETA.UseVisualStyleBackColor = True
        '
        'GRID_CAJA
        '
        Me.GRID_CAJA.AllowUserToAddRows = False
        Me.GRID_CAJA.AllowUserToDeleteRows = False
        Me.GRID_CAJA.AllowUserToResizeColumns = False
        Me.GRID_CAJA.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightYellow
        Me.GRID_CAJA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.GRID_CAJA.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_CAJA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FECHA, Me.DESCRIPCION, Me.TOTAL, Me.TIPO_MONEDA})
        Me.GRID_CAJA.Location = New System.Drawing.Point(21, 160)
        Me.GRID_CAJA.Name = "GRID_CAJA"
        Me.GRID_CAJA.ReadOnly = True
        Me.GRID_CAJA.RowHeadersVisible = False
        Me.GRID_CAJA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GRID_CAJA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GRID_CAJA.Size = New System.Drawing.Size(506, 308)
        Me.GRID_CAJA.TabIndex = 4
        Me.GRID_CAJA.TabStop = False
        '
        'FECHA
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = "''"
        Me.FECHA.DefaultCellStyle = DataGridViewCellStyle8
        Me.FECHA.HeaderText = "Fecha"
        Me.FECHA.Name = "FECHA"
        Me.FECHA.ReadOnly = True
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.NullValue = "''"
        Me.DESCRIPCION.DefaultCellStyle = DataGridViewCellStyle9
        Me.DESCRIPCION.HeaderText = "Descripción"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        '
        'TOTAL
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "C2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle10
        Me.TOTAL.HeaderText = "Total"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        '
        'TIPO_MONEDA
        '
        DataGridViewCellStyle11.NullValue = "''"
        Me.TIPO_MONEDA.DefaultCellStyle = DataGridViewCellStyle11
        Me.TIPO_MONEDA.HeaderText = "Tipo de moneda"
        Me.TIPO_MONEDA.Name = "TIPO_MONEDA"
        Me.TIPO_MONEDA.ReadOnly = True
        '
        'MV_FECHA_FIN
        '
        Me.MV_FECHA_FIN.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MV_FECHA_FIN.Location = New System.Drawing.Point(132, 128)
        Me.MV_FECHA_FIN.Name = "MV_FECHA_FIN"
        Me.MV_FECHA_FIN.Size = New System.Drawing.Size(93, 20)
        Me.MV_FECHA_FIN.TabIndex = 1
        Me.MV_FECHA_FIN.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(129, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 604
        Me.Label1.Text = "Fecha Fin"
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = CType(resources.GetObject("CMD_BUSCAR.BackgroundImage"), System.Drawing.Image)
        Me.CMD_BUSCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_BUSCAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(423, 118)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(104, 30)
        Me.CMD_BUSCAR.TabIndex = 3
        Me.CMD_BUSCAR.TabStop = False
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = True
        '
        'CMD_HOY
        '
        Me.CMD_HOY.BackgroundImage = CType(resources.GetObject("CMD_HOY.BackgroundImage"), System.Drawing.Image)
        Me.CMD_HOY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_HOY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_HOY.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_HOY.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_HOY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_HOY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_HOY.Location = New System.Drawing.Point(238, 118)
        Me.CMD_HOY.Name = "CMD_HOY"
        Me.CMD_HOY.Size = New System.Drawing.Size(74, 30)
        Me.CMD_HOY.TabIndex = 2
        Me.CMD_HOY.TabStop = False
        Me.CMD_HOY.Text = "Hoy"
        Me.CMD_HOY.UseVisualStyleBackColor = True
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Enabled = False
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TOTAL.ForeColor = System.Drawing.Color.Black
        Me.TXT_TOTAL.Location = New System.Drawing.Point(63, 574)
        Me.TXT_TOTAL.MaxLength = 12
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.Size = New System.Drawing.Size(158, 35)
        Me.TXT_TOTAL.TabIndex = 615
        Me.TXT_TOTAL.TabStop = False
        Me.TXT_TOTAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(19, 586)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 616
        Me.Label3.Tag = "5"
        Me.Label3.Text = "Total"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Azure
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.TXT_TI_VISAS)
        Me.Panel2.Controls.Add(Me.TXT_CI_VISAS)
        Me.Panel2.Controls.Add(Me.TXT_TI_METALICO)
        Me.Panel2.Controls.Add(Me.TXT_CI_METALICO)
        Me.Panel2.Location = New System.Drawing.Point(22, 488)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(199, 79)
        Me.Panel2.TabIndex = 618
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(131, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 15)
        Me.Label6.TabIndex = 625
        Me.Label6.Tag = "5"
        Me.Label6.Text = "Total"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(8, 55)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 623
        Me.Label7.Tag = "5"
        Me.Label7.Text = "Visas"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(7, 28)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 15)
        Me.Label8.TabIndex = 622
        Me.Label8.Tag = "5"
        Me.Label8.Text = "Metalico"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(64, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 624
        Me.Label4.Tag = "5"
        Me.Label4.Text = "Cuenta"
        '
        'TXT_TI_VISAS
        '
        Me.TXT_TI_VISAS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_VISAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_VISAS.Enabled = False
        Me.TXT_TI_VISAS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TI_VISAS.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_VISAS.Location = New System.Drawing.Point(111, 50)
        Me.TXT_TI_VISAS.Name = "TXT_TI_VISAS"
        Me.TXT_TI_VISAS.Size = New System.Drawing.Size(80, 21)
        Me.TXT_TI_VISAS.TabIndex = 621
        '
        'TXT_CI_VISAS
        '
        Me.TXT_CI_VISAS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_VISAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_VISAS.Enabled = False
        Me.TXT_CI_VISAS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CI_VISAS.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_VISAS.Location = New System.Drawing.Point(65, 50)
        Me.TXT_CI_VISAS.Name = "TXT_CI_VISAS"
        Me.TXT_CI_VISAS.Size = New System.Drawing.Size(40, 21)
        Me.TXT_CI_VISAS.TabIndex = 619
        '
        'TXT_TI_METALICO
        '
        Me.TXT_TI_METALICO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TI_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TI_METALICO.Enabled = False
        Me.TXT_TI_METALICO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TI_METALICO.ForeColor = System.Drawing.Color.Black
        Me.TXT_TI_METALICO.Location = New System.Drawing.Point(111, 23)
        Me.TXT_TI_METALICO.Name = "TXT_TI_METALICO"
        Me.TXT_TI_METALICO.Size = New System.Drawing.Size(80, 21)
        Me.TXT_TI_METALICO.TabIndex = 620
        '
        'TXT_CI_METALICO
        '
        Me.TXT_CI_METALICO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CI_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CI_METALICO.Enabled = False
        Me.TXT_CI_METALICO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CI_METALICO.ForeColor = System.Drawing.Color.Black
        Me.TXT_CI_METALICO.Location = New System.Drawing.Point(65, 23)
        Me.TXT_CI_METALICO.Name = "TXT_CI_METALICO"
        Me.TXT_CI_METALICO.Size = New System.Drawing.Size(40, 21)
        Me.TXT_CI_METALICO.TabIndex = 618
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Azure
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.TXT_TG_VISAS)
        Me.Panel4.Controls.Add(Me.TXT_CG_VISAS)
        Me.Panel4.Controls.Add(Me.TXT_TG_METALICO)
        Me.Panel4.Controls.Add(Me.TXT_CG_METALICO)
        Me.Panel4.Location = New System.Drawing.Point(227, 488)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(139, 79)
        Me.Panel4.TabIndex = 627
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(71, 6)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 15)
        Me.Label10.TabIndex = 625
        Me.Label10.Tag = "5"
        Me.Label10.Text = "Total"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(4, 6)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 15)
        Me.Label13.TabIndex = 624
        Me.Label13.Tag = "5"
        Me.Label13.Text = "Cuenta"
        '
        'TXT_TG_VISAS
        '
        Me.TXT_TG_VISAS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TG_VISAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TG_VISAS.Enabled = False
        Me.TXT_TG_VISAS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TG_VISAS.ForeColor = System.Drawing.Color.Black
        Me.TXT_TG_VISAS.Location = New System.Drawing.Point(51, 50)
        Me.TXT_TG_VISAS.Name = "TXT_TG_VISAS"
        Me.TXT_TG_VISAS.Size = New System.Drawing.Size(80, 21)
        Me.TXT_TG_VISAS.TabIndex = 621
        '
        'TXT_CG_VISAS
        '
        Me.TXT_CG_VISAS.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CG_VISAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CG_VISAS.Enabled = False
        Me.TXT_CG_VISAS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CG_VISAS.ForeColor = System.Drawing.Color.Black
        Me.TXT_CG_VISAS.Location = New System.Drawing.Point(5, 50)
        Me.TXT_CG_VISAS.Name = "TXT_CG_VISAS"
        Me.TXT_CG_VISAS.Size = New System.Drawing.Size(40, 21)
        Me.TXT_CG_VISAS.TabIndex = 619
        '
        'TXT_TG_METALICO
        '
        Me.TXT_TG_METALICO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TG_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TG_METALICO.Enabled = False
        Me.TXT_TG_METALICO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TG_METALICO.ForeColor = System.Drawing.Color.Black
        Me.TXT_TG_METALICO.Location = New System.Drawing.Point(51, 23)
        Me.TXT_TG_METALICO.Name = "TXT_TG_METALICO"
        Me.TXT_TG_METALICO.Size = New System.Drawing.Size(80, 21)
        Me.TXT_TG_METALICO.TabIndex = 620
        '
        'TXT_CG_METALICO
        '
        Me.TXT_CG_METALICO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_CG_METALICO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CG_METALICO.Enabled = False
        Me.TXT_CG_METALICO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_CG_METALICO.ForeColor = System.Drawing.Color.Black
        Me.TXT_CG_METALICO.Location = New System.Drawing.Point(5, 23)
        Me.TXT_CG_METALICO.Name = "TXT_CG_METALICO"
        Me.TXT_CG_METALICO.Size = New System.Drawing.Size(40, 21)
        Me.TXT_CG_METALICO.TabIndex = 618
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Azure
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(22, 472)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 17)
        Me.Label5.TabIndex = 628
        Me.Label5.Tag = "5"
        Me.Label5.Text = "Ingresos"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Azure
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(227, 472)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 17)
        Me.Label9.TabIndex = 629
        Me.Label9.Tag = "5"
        Me.Label9.Text = "Gastos"
        '
        'FRM_TOTAL_CAJA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(549, 617)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.CMD_HOY)
        Me.Controls.Add(Me.CMD_BUSCAR)
        Me.Controls.Add(Me.MV_FECHA_FIN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID_CAJA)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MV_FECHA_INICIO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_TOTAL_CAJA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Total de caja"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GRID_CAJA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MV_FECHA_INICIO As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents OPT_TODO_TIPO As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ENTRADA As System.Windows.Forms.RadioButton
    Friend WithEvents RB_SALIDA As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OPT_TODO As System.Windows.Forms.RadioButton
    Friend WithEvents RB_METALICO As System.Windows.Forms.RadioButton
    Friend WithEvents RB_TALON As System.Windows.Forms.RadioButton
    Friend WithEvents RB_TARJETA As System.Windows.Forms.RadioButton
    Friend WithEvents GRID_CAJA As System.Windows.Forms.DataGridView
    Friend WithEvents MV_FECHA_FIN As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button
    Friend WithEvents CMD_HOY As System.Windows.Forms.Button
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FECHA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPO_MONEDA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TXT_TOTAL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_TI_VISAS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_VISAS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TI_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CI_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TXT_TG_VISAS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CG_VISAS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TG_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CG_METALICO As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
