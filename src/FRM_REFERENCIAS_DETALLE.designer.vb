<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_DETALLE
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TXT_CODIGO = New System.Windows.Forms.TextBox
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TXT_STOCK = New System.Windows.Forms.TextBox
        Me.CMB_MARCA = New System.Windows.Forms.ComboBox
        Me.CMB_IVA = New System.Windows.Forms.ComboBox
        Me.TXT_PRECIO_COMPRA = New System.Windows.Forms.TextBox
        Me.TXT_PRECIO_VENTA = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CMB_FAMILIA = New System.Windows.Forms.ComboBox
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.LBL_TOTAL = New System.Windows.Forms.Label
        Me.GRID_VENDIDAS = New System.Windows.Forms.DataGridView
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_VENDIDAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXT_CODIGO
        '
        Me.TXT_CODIGO.AcceptsTab = True
        Me.TXT_CODIGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO.Location = New System.Drawing.Point(22, 126)
        Me.TXT_CODIGO.MaxLength = 16
        Me.TXT_CODIGO.Name = "TXT_CODIGO"
        Me.TXT_CODIGO.Size = New System.Drawing.Size(154, 20)
        Me.TXT_CODIGO.TabIndex = 0
        '
        'TXT_DESCRIPCION
        '
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(22, 180)
        Me.TXT_DESCRIPCION.MaxLength = 100
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(584, 20)
        Me.TXT_DESCRIPCION.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(19, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(569, 16)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Código de la referencia (ej. S01, P01) o introduzca el codigo de barras del produ" & _
            "cto."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(19, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(387, 16)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Descripcion de la referencia (ej. Montura DG Blanca, etc)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(112, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(498, 16)
        Me.Label5.TabIndex = 402
        Me.Label5.Text = "Escriba la marca (ej. INDO, VARILUX). Si es un servicio escriba ""Servicios"""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(19, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 16)
        Me.Label6.TabIndex = 403
        Me.Label6.Text = "% IVA"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(21, 58)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(605, 46)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos del servicio o producto, Presione sobre guardar para guarda" & _
            "r los cambios, eliminar para eliminar la referencia y salir para salir de la pan" & _
            "talla."
        '
        'TXT_STOCK
        '
        Me.TXT_STOCK.BackColor = System.Drawing.Color.Ivory
        Me.TXT_STOCK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_STOCK.Location = New System.Drawing.Point(22, 366)
        Me.TXT_STOCK.MaxLength = 3
        Me.TXT_STOCK.Name = "TXT_STOCK"
        Me.TXT_STOCK.Size = New System.Drawing.Size(97, 20)
        Me.TXT_STOCK.TabIndex = 7
        Me.TXT_STOCK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CMB_MARCA
        '
        Me.CMB_MARCA.Location = New System.Drawing.Point(108, 234)
        Me.CMB_MARCA.MaxDropDownItems = 20
        Me.CMB_MARCA.MaxLength = 50
        Me.CMB_MARCA.Name = "CMB_MARCA"
        Me.CMB_MARCA.Size = New System.Drawing.Size(267, 21)
        Me.CMB_MARCA.TabIndex = 4
        '
        'CMB_IVA
        '
        Me.CMB_IVA.BackColor = System.Drawing.Color.White
        Me.CMB_IVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_IVA.FormattingEnabled = True
        Me.CMB_IVA.Location = New System.Drawing.Point(22, 234)
        Me.CMB_IVA.Name = "CMB_IVA"
        Me.CMB_IVA.Size = New System.Drawing.Size(69, 21)
        Me.CMB_IVA.TabIndex = 3
        Me.CMB_IVA.Tag = "10"
        '
        'TXT_PRECIO_COMPRA
        '
        Me.TXT_PRECIO_COMPRA.BackColor = System.Drawing.Color.White
        Me.TXT_PRECIO_COMPRA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO_COMPRA.Location = New System.Drawing.Point(146, 318)
        Me.TXT_PRECIO_COMPRA.MaxLength = 8
        Me.TXT_PRECIO_COMPRA.Name = "TXT_PRECIO_COMPRA"
        Me.TXT_PRECIO_COMPRA.Size = New System.Drawing.Size(103, 20)
        Me.TXT_PRECIO_COMPRA.TabIndex = 6
        Me.TXT_PRECIO_COMPRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_PRECIO_VENTA
        '
        Me.TXT_PRECIO_VENTA.BackColor = System.Drawing.Color.White
        Me.TXT_PRECIO_VENTA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO_VENTA.Location = New System.Drawing.Point(21, 318)
        Me.TXT_PRECIO_VENTA.MaxLength = 8
        Me.TXT_PRECIO_VENTA.Name = "TXT_PRECIO_VENTA"
        Me.TXT_PRECIO_VENTA.Size = New System.Drawing.Size(97, 20)
        Me.TXT_PRECIO_VENTA.TabIndex = 5
        Me.TXT_PRECIO_VENTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(19, 299)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 16)
        Me.Label3.TabIndex = 554
        Me.Label3.Text = "Precio de Venta"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(143, 299)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(490, 16)
        Me.Label7.TabIndex = 555
        Me.Label7.Text = "Precio de compra (Solo en el caso de que la referencia sea un producto)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(265, 318)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(311, 16)
        Me.Label9.TabIndex = 557
        Me.Label9.Text = "si es un servicio déjelo en blanco o escriba 0)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(19, 347)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(414, 16)
        Me.Label8.TabIndex = 558
        Me.Label8.Text = "Stock (Solo en el caso de que la referencia sea un producto)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(143, 366)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(311, 16)
        Me.Label2.TabIndex = 559
        Me.Label2.Text = "si es un servicio déjelo en blanco o escriba 0)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(381, 234)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 16)
        Me.Label10.TabIndex = 560
        Me.Label10.Text = "o déjelo en blanco"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(18, 263)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(579, 32)
        Me.Label11.TabIndex = 561
        Me.Label11.Text = "Indique los precios. En ambos casos (precio de venta y compra) escriba el precio " & _
            "final" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del producto"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(272, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 16)
        Me.Label12.TabIndex = 563
        Me.Label12.Text = "Familia"
        '
        'CMB_FAMILIA
        '
        Me.CMB_FAMILIA.FormattingEnabled = True
        Me.CMB_FAMILIA.Items.AddRange(New Object() {"", "MONTURAS GRADUADAS", "GAFAS DE SOL", "LENTES ORGANICAS", "LENTES MINERALES", "LENTES DE CONTACTO", "LIQUIDOS", "OTROS"})
        Me.CMB_FAMILIA.Location = New System.Drawing.Point(330, 126)
        Me.CMB_FAMILIA.Name = "CMB_FAMILIA"
        Me.CMB_FAMILIA.Size = New System.Drawing.Size(276, 21)
        Me.CMB_FAMILIA.TabIndex = 1
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_GUARDAR, Me.ToolStripSeparator2, Me.CMD_ELIMINAR, Me.ToolStripSeparator3, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(661, 43)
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
        Me.ToolStripLabel4.Size = New System.Drawing.Size(362, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu para realizar las operaciones deseadas"
        '
        'LBL_TOTAL
        '
        Me.LBL_TOTAL.AutoSize = True
        Me.LBL_TOTAL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_TOTAL.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_TOTAL.Location = New System.Drawing.Point(573, 377)
        Me.LBL_TOTAL.Name = "LBL_TOTAL"
        Me.LBL_TOTAL.Size = New System.Drawing.Size(53, 16)
        Me.LBL_TOTAL.TabIndex = 567
        Me.LBL_TOTAL.Text = "Total: "
        '
        'GRID_VENDIDAS
        '
        Me.GRID_VENDIDAS.AllowUserToAddRows = False
        Me.GRID_VENDIDAS.AllowUserToDeleteRows = False
        Me.GRID_VENDIDAS.AllowUserToResizeColumns = False
        Me.GRID_VENDIDAS.AllowUserToResizeRows = False
        Me.GRID_VENDIDAS.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GRID_VENDIDAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GRID_VENDIDAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_VENDIDAS.Cursor = System.Windows.Forms.Cursors.Default
        Me.GRID_VENDIDAS.Location = New System.Drawing.Point(22, 396)
        Me.GRID_VENDIDAS.Name = "GRID_VENDIDAS"
        Me.GRID_VENDIDAS.ReadOnly = True
        Me.GRID_VENDIDAS.RowHeadersVisible = False
        Me.GRID_VENDIDAS.Size = New System.Drawing.Size(621, 176)
        Me.GRID_VENDIDAS.TabIndex = 566
        '
        'FRM_REFERENCIAS_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(661, 584)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_TOTAL)
        Me.Controls.Add(Me.GRID_VENDIDAS)
        Me.Controls.Add(Me.CMB_FAMILIA)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_STOCK)
        Me.Controls.Add(Me.CMB_MARCA)
        Me.Controls.Add(Me.CMB_IVA)
        Me.Controls.Add(Me.TXT_PRECIO_COMPRA)
        Me.Controls.Add(Me.TXT_PRECIO_VENTA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_CODIGO)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_REFERENCIAS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar precio"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_VENDIDAS, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents TXT_CODIGO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_STOCK As System.Windows.Forms.TextBox
    Friend WithEvents CMB_MARCA As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_IVA As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_PRECIO_COMPRA As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRECIO_VENTA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CMB_FAMILIA As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_TOTAL As System.Windows.Forms.Label
    Friend WithEvents GRID_VENDIDAS As System.Windows.Forms.DataGridView
End Class
