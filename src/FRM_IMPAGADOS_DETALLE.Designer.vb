<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_IMPAGADOS_DETALLE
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_IMPAGADOS_DETALLE))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.Label3 = New System.Windows.Forms.Label
        Me.CMB_CLIENTE = New System.Windows.Forms.ComboBox
        Me.CMD_CLIENTE_NUEVO = New System.Windows.Forms.Button
        Me.TXT_CONCEPTO = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.TXT_PAGADO = New System.Windows.Forms.TextBox
        Me.PNL_TIPO = New System.Windows.Forms.Panel
        Me.RB_ACUENTA = New System.Windows.Forms.RadioButton
        Me.RB_DEUDA = New System.Windows.Forms.RadioButton
        Me.CMD_RECIBO = New System.Windows.Forms.Button
        Me.TXT_PENDIENTE = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GRID_COBROS = New System.Windows.Forms.DataGridView
        Me.Label6 = New System.Windows.Forms.Label
        Me.CMD_NUEVO_TICKET = New System.Windows.Forms.Button
        Me.CHK_COMPLETADO = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMD_AD = New System.Windows.Forms.Button
        Me.TXT_AD = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.CHK_ENTREGADO = New System.Windows.Forms.CheckBox
        Me.Empleado = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Dto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Iva = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Referencia = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Id_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GRID_LINEAS = New System.Windows.Forms.DataGridView
        Me.CHK_RECIBIDO = New System.Windows.Forms.CheckBox
        Me.TST_BOTONERA.SuspendLayout()
        Me.PNL_TIPO.SuspendLayout()
        CType(Me.GRID_COBROS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(10, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "Fecha"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(12, 57)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(700, 35)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos de la deuda, Presione sobre guardar para guardar los cambios" & _
            ", eliminar para eliminar la deuda y salir para salir de la pantalla."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(10, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(295, 16)
        Me.Label11.TabIndex = 566
        Me.Label11.Text = "Introduzca el concepto del encargo /deuda"
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(13, 115)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(93, 20)
        Me.DTP_FECHA.TabIndex = 0
        Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_GUARDAR, Me.ToolStripSeparator2, Me.CMD_ELIMINAR, Me.ToolStripLabel4, Me.ToolStripSeparator3})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(724, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = My.Resources.Iconos._37_Salir
        Me.CMD_SALIR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Size = New System.Drawing.Size(69, 40)
        Me.CMD_SALIR.Text = "Salir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 43)
        '
        'CMD_GUARDAR
        '
        Me.CMD_GUARDAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_GUARDAR.Image = My.Resources.Iconos._13_Guardar
        Me.CMD_GUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Size = New System.Drawing.Size(89, 40)
        Me.CMD_GUARDAR.Text = "Guardar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 43)
        '
        'CMD_ELIMINAR
        '
        Me.CMD_ELIMINAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ELIMINAR.Image = My.Resources.Iconos._12_Eliminar
        Me.CMD_ELIMINAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Size = New System.Drawing.Size(90, 40)
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(161, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 43)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(117, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(213, 16)
        Me.Label3.TabIndex = 568
        Me.Label3.Text = "Seleccione el cliente de la lista"
        '
        'CMB_CLIENTE
        '
        Me.CMB_CLIENTE.FormattingEnabled = True
        Me.CMB_CLIENTE.Location = New System.Drawing.Point(120, 114)
        Me.CMB_CLIENTE.Name = "CMB_CLIENTE"
        Me.CMB_CLIENTE.Size = New System.Drawing.Size(342, 21)
        Me.CMB_CLIENTE.TabIndex = 1
        '
        'CMD_CLIENTE_NUEVO
        '
        Me.CMD_CLIENTE_NUEVO.BackgroundImage = CType(resources.GetObject("CMD_CLIENTE_NUEVO.BackgroundImage"), System.Drawing.Image)
        Me.CMD_CLIENTE_NUEVO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CLIENTE_NUEVO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CLIENTE_NUEVO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CLIENTE_NUEVO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CLIENTE_NUEVO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CLIENTE_NUEVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_CLIENTE_NUEVO.Location = New System.Drawing.Point(612, 95)
        Me.CMD_CLIENTE_NUEVO.Name = "CMD_CLIENTE_NUEVO"
        Me.CMD_CLIENTE_NUEVO.Size = New System.Drawing.Size(99, 30)
        Me.CMD_CLIENTE_NUEVO.TabIndex = 2
        Me.CMD_CLIENTE_NUEVO.TabStop = False
        Me.CMD_CLIENTE_NUEVO.Text = "Cliente nuevo"
        Me.CMD_CLIENTE_NUEVO.UseVisualStyleBackColor = True
        '
        'TXT_CONCEPTO
        '
        Me.TXT_CONCEPTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CONCEPTO.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.TXT_CONCEPTO.Location = New System.Drawing.Point(12, 157)
        Me.TXT_CONCEPTO.MaxLength = 0
        Me.TXT_CONCEPTO.Multiline = True
        Me.TXT_CONCEPTO.Name = "TXT_CONCEPTO"
        Me.TXT_CONCEPTO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_CONCEPTO.Size = New System.Drawing.Size(450, 37)
        Me.TXT_CONCEPTO.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(10, 587)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 572
        Me.Label1.Text = "Importe"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(118, 587)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 573
        Me.Label4.Text = "Pagado"
        '
        'TXT_IMPORTE
        '
        Me.TXT_IMPORTE.AcceptsTab = True
        Me.TXT_IMPORTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IMPORTE.Enabled = False
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(13, 606)
        Me.TXT_IMPORTE.MaxLength = 8
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(93, 20)
        Me.TXT_IMPORTE.TabIndex = 4
        '
        'TXT_PAGADO
        '
        Me.TXT_PAGADO.AcceptsTab = True
        Me.TXT_PAGADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PAGADO.Enabled = False
        Me.TXT_PAGADO.Location = New System.Drawing.Point(121, 606)
        Me.TXT_PAGADO.MaxLength = 8
        Me.TXT_PAGADO.Name = "TXT_PAGADO"
        Me.TXT_PAGADO.Size = New System.Drawing.Size(93, 20)
        Me.TXT_PAGADO.TabIndex = 5
        '
        'PNL_TIPO
        '
        Me.PNL_TIPO.BackColor = System.Drawing.Color.SteelBlue
        Me.PNL_TIPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_TIPO.Controls.Add(Me.RB_ACUENTA)
        Me.PNL_TIPO.Controls.Add(Me.RB_DEUDA)
        Me.PNL_TIPO.ForeColor = System.Drawing.Color.White
        Me.PNL_TIPO.Location = New System.Drawing.Point(613, 142)
        Me.PNL_TIPO.Name = "PNL_TIPO"
        Me.PNL_TIPO.Size = New System.Drawing.Size(99, 52)
        Me.PNL_TIPO.TabIndex = 6
        '
        'RB_ACUENTA
        '
        Me.RB_ACUENTA.AutoSize = True
        Me.RB_ACUENTA.Checked = True
        Me.RB_ACUENTA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ACUENTA.Location = New System.Drawing.Point(12, 26)
        Me.RB_ACUENTA.Name = "RB_ACUENTA"
        Me.RB_ACUENTA.Size = New System.Drawing.Size(65, 18)
        Me.RB_ACUENTA.TabIndex = 1
        Me.RB_ACUENTA.TabStop = True
        Me.RB_ACUENTA.Text = "Encargo"
        Me.RB_ACUENTA.UseVisualStyleBackColor = True
        '
        'RB_DEUDA
        '
        Me.RB_DEUDA.AutoSize = True
        Me.RB_DEUDA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_DEUDA.Location = New System.Drawing.Point(12, 7)
        Me.RB_DEUDA.Name = "RB_DEUDA"
        Me.RB_DEUDA.Size = New System.Drawing.Size(56, 18)
        Me.RB_DEUDA.TabIndex = 0
        Me.RB_DEUDA.Text = "Deuda"
        Me.RB_DEUDA.UseVisualStyleBackColor = True
        '
        'CMD_RECIBO
        '
        Me.CMD_RECIBO.BackgroundImage = CType(resources.GetObject("CMD_RECIBO.BackgroundImage"), System.Drawing.Image)
        Me.CMD_RECIBO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_RECIBO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_RECIBO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_RECIBO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_RECIBO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_RECIBO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_RECIBO.Location = New System.Drawing.Point(576, 596)
        Me.CMD_RECIBO.Name = "CMD_RECIBO"
        Me.CMD_RECIBO.Size = New System.Drawing.Size(136, 30)
        Me.CMD_RECIBO.TabIndex = 574
        Me.CMD_RECIBO.TabStop = False
        Me.CMD_RECIBO.Text = "Realizar cobro"
        Me.CMD_RECIBO.UseVisualStyleBackColor = True
        '
        'TXT_PENDIENTE
        '
        Me.TXT_PENDIENTE.AcceptsTab = True
        Me.TXT_PENDIENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PENDIENTE.Enabled = False
        Me.TXT_PENDIENTE.Location = New System.Drawing.Point(229, 606)
        Me.TXT_PENDIENTE.MaxLength = 8
        Me.TXT_PENDIENTE.Name = "TXT_PENDIENTE"
        Me.TXT_PENDIENTE.Size = New System.Drawing.Size(93, 20)
        Me.TXT_PENDIENTE.TabIndex = 575
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(226, 587)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 576
        Me.Label5.Text = "Pendiente"
        '
        'GRID_COBROS
        '
        Me.GRID_COBROS.AllowUserToAddRows = False
        Me.GRID_COBROS.AllowUserToDeleteRows = False
        Me.GRID_COBROS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_COBROS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_COBROS.Location = New System.Drawing.Point(12, 421)
        Me.GRID_COBROS.Name = "GRID_COBROS"
        Me.GRID_COBROS.ReadOnly = True
        Me.GRID_COBROS.RowHeadersVisible = False
        Me.GRID_COBROS.Size = New System.Drawing.Size(700, 163)
        Me.GRID_COBROS.TabIndex = 578
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(12, 403)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(229, 16)
        Me.Label6.TabIndex = 579
        Me.Label6.Text = "Historial de cobros y movimientos"
        '
        'CMD_NUEVO_TICKET
        '
        Me.CMD_NUEVO_TICKET.BackgroundImage = CType(resources.GetObject("CMD_NUEVO_TICKET.BackgroundImage"), System.Drawing.Image)
        Me.CMD_NUEVO_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_TICKET.Enabled = False
        Me.CMD_NUEVO_TICKET.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_NUEVO_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_TICKET.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NUEVO_TICKET.Location = New System.Drawing.Point(434, 596)
        Me.CMD_NUEVO_TICKET.Name = "CMD_NUEVO_TICKET"
        Me.CMD_NUEVO_TICKET.Size = New System.Drawing.Size(136, 30)
        Me.CMD_NUEVO_TICKET.TabIndex = 580
        Me.CMD_NUEVO_TICKET.TabStop = False
        Me.CMD_NUEVO_TICKET.Text = "Crear ticket"
        Me.CMD_NUEVO_TICKET.UseVisualStyleBackColor = True
        '
        'CHK_COMPLETADO
        '
        Me.CHK_COMPLETADO.AutoSize = True
        Me.CHK_COMPLETADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_COMPLETADO.Enabled = False
        Me.CHK_COMPLETADO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_COMPLETADO.ForeColor = System.Drawing.Color.SteelBlue
        Me.CHK_COMPLETADO.Location = New System.Drawing.Point(520, 174)
        Me.CHK_COMPLETADO.Name = "CHK_COMPLETADO"
        Me.CHK_COMPLETADO.Size = New System.Drawing.Size(76, 20)
        Me.CHK_COMPLETADO.TabIndex = 581
        Me.CHK_COMPLETADO.Text = "Pagado"
        Me.CHK_COMPLETADO.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'CMD_AD
        '
        Me.CMD_AD.BackgroundImage = CType(resources.GetObject("CMD_AD.BackgroundImage"), System.Drawing.Image)
        Me.CMD_AD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AD.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AD.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_AD.Location = New System.Drawing.Point(167, 5)
        Me.CMD_AD.Name = "CMD_AD"
        Me.CMD_AD.Size = New System.Drawing.Size(86, 23)
        Me.CMD_AD.TabIndex = 661
        Me.CMD_AD.Text = "Aplicar"
        Me.ToolTip1.SetToolTip(Me.CMD_AD, "Si quiere hacer un descuento al cliente, escriba el precio final al que quiere de" & _
                "jar el ticket y presione el botón Aplicar.")
        Me.CMD_AD.UseVisualStyleBackColor = True
        '
        'TXT_AD
        '
        Me.TXT_AD.BackColor = System.Drawing.Color.Ivory
        Me.TXT_AD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_AD.Location = New System.Drawing.Point(53, 5)
        Me.TXT_AD.MaxLength = 4
        Me.TXT_AD.Name = "TXT_AD"
        Me.TXT_AD.Size = New System.Drawing.Size(108, 23)
        Me.TXT_AD.TabIndex = 659
        Me.TXT_AD.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TXT_AD, "Si quiere hacer un descuento al cliente, escriba el precio final al que quiere de" & _
                "jar el ticket y presione el botón Aplicar.")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.Controls.Add(Me.CMD_AD)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TXT_AD)
        Me.Panel1.Location = New System.Drawing.Point(445, 382)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(267, 33)
        Me.Panel1.TabIndex = 679
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label15.Location = New System.Drawing.Point(3, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.TabIndex = 660
        Me.Label15.Text = "Total:"
        '
        'CHK_ENTREGADO
        '
        Me.CHK_ENTREGADO.AutoSize = True
        Me.CHK_ENTREGADO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_ENTREGADO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_ENTREGADO.ForeColor = System.Drawing.Color.SteelBlue
        Me.CHK_ENTREGADO.Location = New System.Drawing.Point(506, 148)
        Me.CHK_ENTREGADO.Name = "CHK_ENTREGADO"
        Me.CHK_ENTREGADO.Size = New System.Drawing.Size(90, 20)
        Me.CHK_ENTREGADO.TabIndex = 681
        Me.CHK_ENTREGADO.Text = "Entregado"
        Me.CHK_ENTREGADO.UseVisualStyleBackColor = True
        '
        'Empleado
        '
        Me.Empleado.HeaderText = "Empleado"
        Me.Empleado.Name = "empleado"
        Me.Empleado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Empleado.Width = 80
        '
        'Dto
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Dto.DefaultCellStyle = DataGridViewCellStyle1
        Me.Dto.HeaderText = "Dto"
        Me.Dto.MaxInputLength = 2
        Me.Dto.Name = "dto"
        Me.Dto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Dto.Width = 70
        '
        'Iva
        '
        Me.Iva.HeaderText = "Iva"
        Me.Iva.Name = "Iva"
        Me.Iva.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Iva.Width = 60
        '
        'precio
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.precio.DefaultCellStyle = DataGridViewCellStyle2
        Me.precio.HeaderText = "Precio"
        Me.precio.MaxInputLength = 8
        Me.precio.Name = "Precio"
        Me.precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Cantidad
        '
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle3
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.MaxInputLength = 2
        Me.Cantidad.Name = "cantidad"
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cantidad.Width = 70
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.HeaderText = "Descripcion"
        Me.Nombre.Name = "Nombre"
        '
        'Referencia
        '
        Me.Referencia.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Referencia.HeaderText = "Referencia"
        Me.Referencia.MaxDropDownItems = 20
        Me.Referencia.Name = "Referencia"
        Me.Referencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Referencia.Width = 130
        '
        'Id_referencia
        '
        Me.Id_referencia.HeaderText = "Id_referencia"
        Me.Id_referencia.Name = "id_referencia"
        Me.Id_referencia.Visible = False
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "ID"
        Me.id.Visible = False
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToResizeColumns = False
        Me.GRID_LINEAS.AllowUserToResizeRows = False
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GRID_LINEAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Id_referencia, Me.Referencia, Me.Nombre, Me.Cantidad, Me.precio, Me.Iva, Me.Dto, Me.Empleado})
        Me.GRID_LINEAS.Location = New System.Drawing.Point(12, 200)
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GRID_LINEAS.RowHeadersWidth = 25
        Me.GRID_LINEAS.Size = New System.Drawing.Size(700, 176)
        Me.GRID_LINEAS.TabIndex = 680
        Me.GRID_LINEAS.TabStop = False
        '
        'CHK_RECIBIDO
        '
        Me.CHK_RECIBIDO.AutoSize = True
        Me.CHK_RECIBIDO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHK_RECIBIDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_RECIBIDO.ForeColor = System.Drawing.Color.SteelBlue
        Me.CHK_RECIBIDO.Location = New System.Drawing.Point(514, 122)
        Me.CHK_RECIBIDO.Name = "CHK_RECIBIDO"
        Me.CHK_RECIBIDO.Size = New System.Drawing.Size(82, 20)
        Me.CHK_RECIBIDO.TabIndex = 682
        Me.CHK_RECIBIDO.Text = "Recibido"
        Me.CHK_RECIBIDO.UseVisualStyleBackColor = True
        '
        'FRM_IMPAGADOS_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(724, 632)
        Me.ControlBox = False
        Me.Controls.Add(Me.CHK_RECIBIDO)
        Me.Controls.Add(Me.CHK_ENTREGADO)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CHK_COMPLETADO)
        Me.Controls.Add(Me.CMD_NUEVO_TICKET)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GRID_COBROS)
        Me.Controls.Add(Me.TXT_PENDIENTE)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CMD_RECIBO)
        Me.Controls.Add(Me.PNL_TIPO)
        Me.Controls.Add(Me.TXT_PAGADO)
        Me.Controls.Add(Me.TXT_IMPORTE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_CONCEPTO)
        Me.Controls.Add(Me.CMD_CLIENTE_NUEVO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CMB_CLIENTE)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_IMPAGADOS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar encargo o deuda"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.PNL_TIPO.ResumeLayout(False)
        Me.PNL_TIPO.PerformLayout()
        CType(Me.GRID_COBROS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CMB_CLIENTE As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_CLIENTE_NUEVO As System.Windows.Forms.Button
    Friend WithEvents TXT_CONCEPTO As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PAGADO As System.Windows.Forms.TextBox
    Friend WithEvents PNL_TIPO As System.Windows.Forms.Panel
    Friend WithEvents RB_ACUENTA As System.Windows.Forms.RadioButton
    Friend WithEvents RB_DEUDA As System.Windows.Forms.RadioButton
    Friend WithEvents CMD_RECIBO As System.Windows.Forms.Button
    Friend WithEvents TXT_PENDIENTE As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GRID_COBROS As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CMD_NUEVO_TICKET As System.Windows.Forms.Button
    Friend WithEvents CHK_COMPLETADO As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CMD_AD As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TXT_AD As System.Windows.Forms.TextBox
    Friend WithEvents CHK_ENTREGADO As System.Windows.Forms.CheckBox
    Friend WithEvents Empleado As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Dto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Referencia As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Id_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GRID_LINEAS As System.Windows.Forms.DataGridView
    Friend WithEvents CHK_RECIBIDO As System.Windows.Forms.CheckBox

End Class
