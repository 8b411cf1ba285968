<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_FACTURAS
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_FACTURAS))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_NUEVO = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_IMPAGOS = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.GRID_FACTURAS = New System.Windows.Forms.DataGridView
        Me.TXT_BUSCAR = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.PNL_TIPO = New System.Windows.Forms.GroupBox
        Me.RD_TICKET = New System.Windows.Forms.RadioButton
        Me.RD_FACTURA = New System.Windows.Forms.RadioButton
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_FACTURAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_TIPO.SuspendLayout()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_NUEVO, Me.ToolStripSeparator2, Me.ToolStripLabel4, Me.CMD_IMPAGOS, Me.ToolStripSeparator3})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(934, 43)
        Me.TST_BOTONERA.TabIndex = 13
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
        'CMD_NUEVO
        '
        Me.CMD_NUEVO.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_NUEVO.Image = My.Resources.Iconos._20_Nuevo
        Me.CMD_NUEVO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_NUEVO.Name = "CMD_NUEVO"
        Me.CMD_NUEVO.Size = New System.Drawing.Size(143, 40)
        Me.CMD_NUEVO.Text = "Crear nuevo ticket"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(362, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu para realizar las operaciones deseadas"
        '
        'CMD_IMPAGOS
        '
        Me.CMD_IMPAGOS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_IMPAGOS.Image = My.Resources.Iconos.monedas
        Me.CMD_IMPAGOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_IMPAGOS.Name = "CMD_IMPAGOS"
        Me.CMD_IMPAGOS.Size = New System.Drawing.Size(95, 40)
        Me.CMD_IMPAGOS.Text = "Encargos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 43)
        '
        'GRID_FACTURAS
        '
        Me.GRID_FACTURAS.AllowUserToAddRows = False
        Me.GRID_FACTURAS.AllowUserToDeleteRows = False
        Me.GRID_FACTURAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_FACTURAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_FACTURAS.Location = New System.Drawing.Point(12, 160)
        Me.GRID_FACTURAS.Name = "GRID_FACTURAS"
        Me.GRID_FACTURAS.ReadOnly = True
        Me.GRID_FACTURAS.RowHeadersVisible = False
        Me.GRID_FACTURAS.Size = New System.Drawing.Size(908, 486)
        Me.GRID_FACTURAS.TabIndex = 14
        '
        'TXT_BUSCAR
        '
        Me.TXT_BUSCAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BUSCAR.Location = New System.Drawing.Point(198, 130)
        Me.TXT_BUSCAR.Name = "TXT_BUSCAR"
        Me.TXT_BUSCAR.Size = New System.Drawing.Size(722, 20)
        Me.TXT_BUSCAR.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(12, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Buscar ticket por cliente"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(15, 53)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(907, 44)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'PNL_TIPO
        '
        Me.PNL_TIPO.Controls.Add(Me.RD_TICKET)
        Me.PNL_TIPO.Controls.Add(Me.RD_FACTURA)
        Me.PNL_TIPO.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PNL_TIPO.ForeColor = System.Drawing.Color.SteelBlue
        Me.PNL_TIPO.Location = New System.Drawing.Point(686, 87)
        Me.PNL_TIPO.Name = "PNL_TIPO"
        Me.PNL_TIPO.Size = New System.Drawing.Size(220, 35)
        Me.PNL_TIPO.TabIndex = 19
        Me.PNL_TIPO.TabStop = False
        Me.PNL_TIPO.Text = "Tipo"
        '
        'RD_TICKET
        '
        Me.RD_TICKET.AutoSize = True
        Me.RD_TICKET.Checked = True
        Me.RD_TICKET.Location = New System.Drawing.Point(144, 12)
        Me.RD_TICKET.Name = "RD_TICKET"
        Me.RD_TICKET.Size = New System.Drawing.Size(61, 18)
        Me.RD_TICKET.TabIndex = 1
        Me.RD_TICKET.TabStop = True
        Me.RD_TICKET.Text = "Ticket"
        Me.RD_TICKET.UseVisualStyleBackColor = True
        '
        'RD_FACTURA
        '
        Me.RD_FACTURA.AutoSize = True
        Me.RD_FACTURA.Location = New System.Drawing.Point(66, 12)
        Me.RD_FACTURA.Name = "RD_FACTURA"
        Me.RD_FACTURA.Size = New System.Drawing.Size(72, 18)
        Me.RD_FACTURA.TabIndex = 0
        Me.RD_FACTURA.Text = "Factura"
        Me.RD_FACTURA.UseVisualStyleBackColor = True
        '
        'FRM_FACTURAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(934, 658)
        Me.ControlBox = False
        Me.Controls.Add(Me.PNL_TIPO)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_BUSCAR)
        Me.Controls.Add(Me.GRID_FACTURAS)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_FACTURAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historial de caja"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_FACTURAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_TIPO.ResumeLayout(False)
        Me.PNL_TIPO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_NUEVO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GRID_FACTURAS As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_BUSCAR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_IMPAGOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PNL_TIPO As System.Windows.Forms.GroupBox
    Friend WithEvents RD_TICKET As System.Windows.Forms.RadioButton
    Friend WithEvents RD_FACTURA As System.Windows.Forms.RadioButton
End Class
