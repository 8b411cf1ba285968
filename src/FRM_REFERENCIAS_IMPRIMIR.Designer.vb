<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REFERENCIAS_IMPRIMIR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_REFERENCIAS_IMPRIMIR))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton
        Me.CBO_REFERENCIA = New System.Windows.Forms.ComboBox
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.TXT_PRECIO = New System.Windows.Forms.TextBox
        Me.GRID_REFERENCIAS = New System.Windows.Forms.DataGridView
        Me.Eliminar = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_CANTIDAD = New System.Windows.Forms.TextBox
        Me.CMD_AÑADIR = New System.Windows.Forms.Button
        Me.CMD_LIMPIAR = New System.Windows.Forms.Button
        Me.RD_TODAS = New System.Windows.Forms.RadioButton
        Me.RD_SIGUIENTES = New System.Windows.Forms.RadioButton
        Me.TST_BOTONERA.SuspendLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.ToolStripLabel4, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(722, 43)
        Me.TST_BOTONERA.TabIndex = 15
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
        'CBO_REFERENCIA
        '
        Me.CBO_REFERENCIA.FormattingEnabled = True
        Me.CBO_REFERENCIA.Location = New System.Drawing.Point(12, 133)
        Me.CBO_REFERENCIA.Name = "CBO_REFERENCIA"
        Me.CBO_REFERENCIA.Size = New System.Drawing.Size(121, 21)
        Me.CBO_REFERENCIA.TabIndex = 16
        '
        'TXT_DESCRIPCION
        '
        Me.TXT_DESCRIPCION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DESCRIPCION.Enabled = False
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(139, 134)
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(315, 20)
        Me.TXT_DESCRIPCION.TabIndex = 17
        '
        'TXT_PRECIO
        '
        Me.TXT_PRECIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRECIO.Enabled = False
        Me.TXT_PRECIO.Location = New System.Drawing.Point(460, 134)
        Me.TXT_PRECIO.Name = "TXT_PRECIO"
        Me.TXT_PRECIO.Size = New System.Drawing.Size(80, 20)
        Me.TXT_PRECIO.TabIndex = 18
        '
        'GRID_REFERENCIAS
        '
        Me.GRID_REFERENCIAS.AllowUserToAddRows = False
        Me.GRID_REFERENCIAS.AllowUserToDeleteRows = False
        Me.GRID_REFERENCIAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_REFERENCIAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_REFERENCIAS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Eliminar})
        Me.GRID_REFERENCIAS.Location = New System.Drawing.Point(12, 160)
        Me.GRID_REFERENCIAS.Name = "GRID_REFERENCIAS"
        Me.GRID_REFERENCIAS.ReadOnly = True
        Me.GRID_REFERENCIAS.RowHeadersVisible = False
        Me.GRID_REFERENCIAS.Size = New System.Drawing.Size(695, 262)
        Me.GRID_REFERENCIAS.TabIndex = 19
        '
        'Eliminar
        '
        Me.Eliminar.HeaderText = ""
        Me.Eliminar.Name = "Eliminar"
        Me.Eliminar.ReadOnly = True
        Me.Eliminar.Text = "Eliminar"
        Me.Eliminar.UseColumnTextForButtonValue = True
        Me.Eliminar.Width = 70
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(12, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 400
        Me.Label2.Text = "Referencia"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(136, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 401
        Me.Label1.Text = "Descripcion"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(457, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 402
        Me.Label3.Text = "Precio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(543, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 404
        Me.Label4.Text = "Cantidad"
        '
        'TXT_CANTIDAD
        '
        Me.TXT_CANTIDAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CANTIDAD.Location = New System.Drawing.Point(546, 134)
        Me.TXT_CANTIDAD.Name = "TXT_CANTIDAD"
        Me.TXT_CANTIDAD.Size = New System.Drawing.Size(80, 20)
        Me.TXT_CANTIDAD.TabIndex = 403
        '
        'CMD_AÑADIR
        '
        Me.CMD_AÑADIR.BackgroundImage = CType(resources.GetObject("CMD_AÑADIR.BackgroundImage"), System.Drawing.Image)
        Me.CMD_AÑADIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_AÑADIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_AÑADIR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_AÑADIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_AÑADIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_AÑADIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_AÑADIR.Location = New System.Drawing.Point(632, 124)
        Me.CMD_AÑADIR.Name = "CMD_AÑADIR"
        Me.CMD_AÑADIR.Size = New System.Drawing.Size(75, 30)
        Me.CMD_AÑADIR.TabIndex = 405
        Me.CMD_AÑADIR.TabStop = False
        Me.CMD_AÑADIR.Text = "Añadir"
        Me.CMD_AÑADIR.UseVisualStyleBackColor = True
        '
        'CMD_LIMPIAR
        '
        Me.CMD_LIMPIAR.BackgroundImage = CType(resources.GetObject("CMD_LIMPIAR.BackgroundImage"), System.Drawing.Image)
        Me.CMD_LIMPIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LIMPIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LIMPIAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_LIMPIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_LIMPIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LIMPIAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_LIMPIAR.Location = New System.Drawing.Point(589, 58)
        Me.CMD_LIMPIAR.Name = "CMD_LIMPIAR"
        Me.CMD_LIMPIAR.Size = New System.Drawing.Size(118, 34)
        Me.CMD_LIMPIAR.TabIndex = 406
        Me.CMD_LIMPIAR.TabStop = False
        Me.CMD_LIMPIAR.Text = "Limpiar"
        Me.CMD_LIMPIAR.UseVisualStyleBackColor = True
        '
        'RD_TODAS
        '
        Me.RD_TODAS.AutoSize = True
        Me.RD_TODAS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RD_TODAS.ForeColor = System.Drawing.Color.SteelBlue
        Me.RD_TODAS.Location = New System.Drawing.Point(15, 58)
        Me.RD_TODAS.Name = "RD_TODAS"
        Me.RD_TODAS.Size = New System.Drawing.Size(220, 20)
        Me.RD_TODAS.TabIndex = 409
        Me.RD_TODAS.TabStop = True
        Me.RD_TODAS.Text = "Imprimir todas las referencias"
        Me.RD_TODAS.UseVisualStyleBackColor = True
        '
        'RD_SIGUIENTES
        '
        Me.RD_SIGUIENTES.AutoSize = True
        Me.RD_SIGUIENTES.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RD_SIGUIENTES.ForeColor = System.Drawing.Color.SteelBlue
        Me.RD_SIGUIENTES.Location = New System.Drawing.Point(15, 84)
        Me.RD_SIGUIENTES.Name = "RD_SIGUIENTES"
        Me.RD_SIGUIENTES.Size = New System.Drawing.Size(255, 20)
        Me.RD_SIGUIENTES.TabIndex = 410
        Me.RD_SIGUIENTES.TabStop = True
        Me.RD_SIGUIENTES.Text = "Imprimir las siguientes referencias:"
        Me.RD_SIGUIENTES.UseVisualStyleBackColor = True
        '
        'FRM_REFERENCIAS_IMPRIMIR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(722, 434)
        Me.ControlBox = False
        Me.Controls.Add(Me.RD_SIGUIENTES)
        Me.Controls.Add(Me.RD_TODAS)
        Me.Controls.Add(Me.CMD_LIMPIAR)
        Me.Controls.Add(Me.CMD_AÑADIR)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXT_CANTIDAD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GRID_REFERENCIAS)
        Me.Controls.Add(Me.TXT_PRECIO)
        Me.Controls.Add(Me.TXT_DESCRIPCION)
        Me.Controls.Add(Me.CBO_REFERENCIA)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_REFERENCIAS_IMPRIMIR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Imprimir Referencias"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        CType(Me.GRID_REFERENCIAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CBO_REFERENCIA As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRECIO As System.Windows.Forms.TextBox
    Friend WithEvents GRID_REFERENCIAS As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_CANTIDAD As System.Windows.Forms.TextBox
    Friend WithEvents CMD_AÑADIR As System.Windows.Forms.Button
    Friend WithEvents CMD_LIMPIAR As System.Windows.Forms.Button
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Eliminar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents RD_TODAS As System.Windows.Forms.RadioButton
    Friend WithEvents RD_SIGUIENTES As System.Windows.Forms.RadioButton
End Class
