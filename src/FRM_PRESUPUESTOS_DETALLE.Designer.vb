<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PRESUPUESTOS_DETALLE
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PRESUPUESTOS_DETALLE))
        Me.TXT_NUMERO = New System.Windows.Forms.TextBox()
        Me.CMB_CLIENTE = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GRID_LINEAS = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Referencia = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Dto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Empleado = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TXT_TOTAL = New System.Windows.Forms.TextBox()
        Me.TXT_IVA = New System.Windows.Forms.TextBox()
        Me.TXT_BASE_IMP = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CMD_CLIENTE_NUEVO = New System.Windows.Forms.Button()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TXT_DTO = New System.Windows.Forms.TextBox()
        Me.TXT_SUMA = New System.Windows.Forms.TextBox()
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker()
        Me.DTP_HORA = New System.Windows.Forms.DateTimePicker()
        Me.DTP_FECHA_VTO = New System.Windows.Forms.DateTimePicker()
        Me.CMD_CLIENTE_DEPASO = New System.Windows.Forms.Button()
        Me.CMD_CREAR_TICKET = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CMD_AD = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TXT_AD = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TST_BOTONERA.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TXT_NUMERO
        '
        Me.TXT_NUMERO.AcceptsTab = True
        Me.TXT_NUMERO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NUMERO.Location = New System.Drawing.Point(12, 113)
        Me.TXT_NUMERO.MaxLength = 8
        Me.TXT_NUMERO.Name = "TXT_NUMERO"
        Me.TXT_NUMERO.Size = New System.Drawing.Size(140, 20)
        Me.TXT_NUMERO.TabIndex = 0
        '
        'CMB_CLIENTE
        '
        Me.CMB_CLIENTE.FormattingEnabled = True
        Me.CMB_CLIENTE.Items.AddRange(New Object() {"M", "H"})
        Me.CMB_CLIENTE.Location = New System.Drawing.Point(12, 175)
        Me.CMB_CLIENTE.Name = "CMB_CLIENTE"
        Me.CMB_CLIENTE.Size = New System.Drawing.Size(393, 21)
        Me.CMB_CLIENTE.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(9, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 16)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Número presupuesto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(160, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "Fecha"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(10, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(218, 16)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "Seleccione el cliente de la lista "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(10, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(395, 16)
        Me.Label6.TabIndex = 403
        Me.Label6.Text = "(si no existe creelo pulsando el botón crear cliente nuevo)"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(12, 49)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(681, 37)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos del presupuesto, Presione sobre guardar para guardar los camb" & _
            "ios, eliminar para eliminar el presupuesto y salir para salir de la pantalla"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(274, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 16)
        Me.Label11.TabIndex = 566
        Me.Label11.Text = "Hora"
        '
        'GRID_LINEAS
        '
        Me.GRID_LINEAS.AllowUserToResizeColumns = False
        Me.GRID_LINEAS.AllowUserToResizeRows = False
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_LINEAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LINEAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Id_referencia, Me.Referencia, Me.Nombre, Me.Cantidad, Me.precio, Me.Iva, Me.Dto, Me.Empleado})
        Me.GRID_LINEAS.Location = New System.Drawing.Point(12, 204)
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_LINEAS.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GRID_LINEAS.RowHeadersWidth = 25
        Me.GRID_LINEAS.Size = New System.Drawing.Size(700, 331)
        Me.GRID_LINEAS.TabIndex = 6
        Me.GRID_LINEAS.TabStop = False
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "ID"
        Me.id.Visible = False
        '
        'Id_referencia
        '
        Me.Id_referencia.HeaderText = "Id_referencia"
        Me.Id_referencia.Name = "id_referencia"
        Me.Id_referencia.Visible = False
        '
        'Referencia
        '
        Me.Referencia.HeaderText = "Referencia"
        Me.Referencia.Name = "Referencia"
        Me.Referencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Referencia.Width = 130
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.HeaderText = "Descripcion"
        Me.Nombre.Name = "Nombre"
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
        'precio
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.precio.DefaultCellStyle = DataGridViewCellStyle4
        Me.precio.HeaderText = "Precio"
        Me.precio.MaxInputLength = 8
        Me.precio.Name = "Precio"
        Me.precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iva
        '
        Me.Iva.HeaderText = "Iva"
        Me.Iva.Name = "Iva"
        Me.Iva.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Iva.Width = 60
        '
        'Dto
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Dto.DefaultCellStyle = DataGridViewCellStyle5
        Me.Dto.HeaderText = "Dto"
        Me.Dto.MaxInputLength = 2
        Me.Dto.Name = "dto"
        Me.Dto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Dto.Width = 70
        '
        'Empleado
        '
        Me.Empleado.HeaderText = "Empleado"
        Me.Empleado.Name = "empleado"
        Me.Empleado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Empleado.Width = 80
        '
        'TXT_TOTAL
        '
        Me.TXT_TOTAL.BackColor = System.Drawing.Color.Ivory
        Me.TXT_TOTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TOTAL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_TOTAL.Location = New System.Drawing.Point(601, 596)
        Me.TXT_TOTAL.Name = "TXT_TOTAL"
        Me.TXT_TOTAL.ReadOnly = True
        Me.TXT_TOTAL.Size = New System.Drawing.Size(102, 23)
        Me.TXT_TOTAL.TabIndex = 11
        Me.TXT_TOTAL.TabStop = False
        '
        'TXT_IVA
        '
        Me.TXT_IVA.BackColor = System.Drawing.Color.Ivory
        Me.TXT_IVA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_IVA.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_IVA.Location = New System.Drawing.Point(485, 596)
        Me.TXT_IVA.Name = "TXT_IVA"
        Me.TXT_IVA.ReadOnly = True
        Me.TXT_IVA.Size = New System.Drawing.Size(108, 23)
        Me.TXT_IVA.TabIndex = 10
        Me.TXT_IVA.TabStop = False
        '
        'TXT_BASE_IMP
        '
        Me.TXT_BASE_IMP.BackColor = System.Drawing.Color.Ivory
        Me.TXT_BASE_IMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BASE_IMP.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_BASE_IMP.Location = New System.Drawing.Point(368, 596)
        Me.TXT_BASE_IMP.Name = "TXT_BASE_IMP"
        Me.TXT_BASE_IMP.ReadOnly = True
        Me.TXT_BASE_IMP.Size = New System.Drawing.Size(109, 23)
        Me.TXT_BASE_IMP.TabIndex = 9
        Me.TXT_BASE_IMP.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(365, 577)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 584
        Me.Label8.Text = "Base imponible"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(482, 577)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 16)
        Me.Label9.TabIndex = 585
        Me.Label9.Text = "Iva"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(598, 577)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 16)
        Me.Label10.TabIndex = 586
        Me.Label10.Text = "Total"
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
        Me.CMD_CLIENTE_NUEVO.Location = New System.Drawing.Point(530, 168)
        Me.CMD_CLIENTE_NUEVO.Name = "CMD_CLIENTE_NUEVO"
        Me.CMD_CLIENTE_NUEVO.Size = New System.Drawing.Size(135, 30)
        Me.CMD_CLIENTE_NUEVO.TabIndex = 5
        Me.CMD_CLIENTE_NUEVO.TabStop = False
        Me.CMD_CLIENTE_NUEVO.Text = "Crear cliente nuevo"
        Me.CMD_CLIENTE_NUEVO.UseVisualStyleBackColor = True
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_GUARDAR, Me.ToolStripSeparator2, Me.CMD_ELIMINAR, Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.CMD_IMPRIMIR, Me.ToolStripSeparator4})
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
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'CMD_IMPRIMIR
        '
        Me.CMD_IMPRIMIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPRIMIR.Image = My.Resources.Iconos._15_Imprimir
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(351, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 16)
        Me.Label4.TabIndex = 588
        Me.Label4.Text = "Fecha vencimiento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(251, 577)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 16)
        Me.Label5.TabIndex = 592
        Me.Label5.Text = "Dto"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(134, 577)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 16)
        Me.Label7.TabIndex = 591
        Me.Label7.Text = "Suma"
        '
        'TXT_DTO
        '
        Me.TXT_DTO.BackColor = System.Drawing.Color.Ivory
        Me.TXT_DTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DTO.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_DTO.Location = New System.Drawing.Point(254, 596)
        Me.TXT_DTO.Name = "TXT_DTO"
        Me.TXT_DTO.ReadOnly = True
        Me.TXT_DTO.Size = New System.Drawing.Size(108, 23)
        Me.TXT_DTO.TabIndex = 8
        Me.TXT_DTO.TabStop = False
        '
        'TXT_SUMA
        '
        Me.TXT_SUMA.BackColor = System.Drawing.Color.Ivory
        Me.TXT_SUMA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SUMA.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_SUMA.Location = New System.Drawing.Point(137, 596)
        Me.TXT_SUMA.Name = "TXT_SUMA"
        Me.TXT_SUMA.ReadOnly = True
        Me.TXT_SUMA.Size = New System.Drawing.Size(109, 23)
        Me.TXT_SUMA.TabIndex = 7
        Me.TXT_SUMA.TabStop = False
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(163, 113)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(99, 20)
        Me.DTP_FECHA.TabIndex = 1
        '
        'DTP_HORA
        '
        Me.DTP_HORA.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DTP_HORA.Location = New System.Drawing.Point(272, 113)
        Me.DTP_HORA.Name = "DTP_HORA"
        Me.DTP_HORA.ShowUpDown = True
        Me.DTP_HORA.Size = New System.Drawing.Size(71, 20)
        Me.DTP_HORA.TabIndex = 2
        '
        'DTP_FECHA_VTO
        '
        Me.DTP_FECHA_VTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_VTO.Location = New System.Drawing.Point(354, 113)
        Me.DTP_FECHA_VTO.Name = "DTP_FECHA_VTO"
        Me.DTP_FECHA_VTO.Size = New System.Drawing.Size(129, 20)
        Me.DTP_FECHA_VTO.TabIndex = 3
        '
        'CMD_CLIENTE_DEPASO
        '
        Me.CMD_CLIENTE_DEPASO.BackgroundImage = CType(resources.GetObject("CMD_CLIENTE_DEPASO.BackgroundImage"), System.Drawing.Image)
        Me.CMD_CLIENTE_DEPASO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CLIENTE_DEPASO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CLIENTE_DEPASO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CLIENTE_DEPASO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CLIENTE_DEPASO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CLIENTE_DEPASO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_CLIENTE_DEPASO.Location = New System.Drawing.Point(411, 168)
        Me.CMD_CLIENTE_DEPASO.Name = "CMD_CLIENTE_DEPASO"
        Me.CMD_CLIENTE_DEPASO.Size = New System.Drawing.Size(113, 30)
        Me.CMD_CLIENTE_DEPASO.TabIndex = 593
        Me.CMD_CLIENTE_DEPASO.TabStop = False
        Me.CMD_CLIENTE_DEPASO.Text = "Cliente de paso"
        Me.CMD_CLIENTE_DEPASO.UseVisualStyleBackColor = True
        '
        'CMD_CREAR_TICKET
        '
        Me.CMD_CREAR_TICKET.BackgroundImage = CType(resources.GetObject("CMD_CREAR_TICKET.BackgroundImage"), System.Drawing.Image)
        Me.CMD_CREAR_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CREAR_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CREAR_TICKET.Enabled = False
        Me.CMD_CREAR_TICKET.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CREAR_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CREAR_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CREAR_TICKET.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_CREAR_TICKET.Location = New System.Drawing.Point(12, 589)
        Me.CMD_CREAR_TICKET.Name = "CMD_CREAR_TICKET"
        Me.CMD_CREAR_TICKET.Size = New System.Drawing.Size(113, 30)
        Me.CMD_CREAR_TICKET.TabIndex = 619
        Me.CMD_CREAR_TICKET.TabStop = False
        Me.CMD_CREAR_TICKET.Text = "Crear Ticket"
        Me.CMD_CREAR_TICKET.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.Controls.Add(Me.CMD_AD)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TXT_AD)
        Me.Panel1.Location = New System.Drawing.Point(15, 541)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(267, 33)
        Me.Panel1.TabIndex = 678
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
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'FRM_PRESUPUESTOS_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(724, 631)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CMD_CREAR_TICKET)
        Me.Controls.Add(Me.CMD_CLIENTE_DEPASO)
        Me.Controls.Add(Me.DTP_FECHA_VTO)
        Me.Controls.Add(Me.DTP_HORA)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TXT_DTO)
        Me.Controls.Add(Me.TXT_SUMA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TXT_TOTAL)
        Me.Controls.Add(Me.TXT_IVA)
        Me.Controls.Add(Me.TXT_BASE_IMP)
        Me.Controls.Add(Me.GRID_LINEAS)
        Me.Controls.Add(Me.CMD_CLIENTE_NUEVO)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_NUMERO)
        Me.Controls.Add(Me.CMB_CLIENTE)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_PRESUPUESTOS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar Presupuesto"
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TXT_NUMERO As System.Windows.Forms.TextBox
    Friend WithEvents CMB_CLIENTE As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CMD_CLIENTE_NUEVO As System.Windows.Forms.Button
    Friend WithEvents TXT_TOTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_IVA As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BASE_IMP As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GRID_LINEAS As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TXT_DTO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_SUMA As System.Windows.Forms.TextBox
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_HORA As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_FECHA_VTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_CLIENTE_DEPASO As System.Windows.Forms.Button
    Friend WithEvents CMD_CREAR_TICKET As System.Windows.Forms.Button
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Id_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Referencia As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Dto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Empleado As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CMD_AD As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TXT_AD As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
