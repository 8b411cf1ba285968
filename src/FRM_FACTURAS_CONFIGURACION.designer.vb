<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_FACTURAS_CONFIGURACION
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_FACTURAS_CONFIGURACION))
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RB_TIKETS = New System.Windows.Forms.RadioButton
        Me.RB_A4 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RB_IMPRIMIR = New System.Windows.Forms.RadioButton
        Me.RB_PREVIO = New System.Windows.Forms.RadioButton
        Me.DLG_IMAGEN = New System.Windows.Forms.OpenFileDialog
        Me.CMD_BUSCAR = New System.Windows.Forms.Button
        Me.PIC_LOGO = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TXT_PIE2 = New System.Windows.Forms.TextBox
        Me.TXT_PIE1 = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(12, 56)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(476, 19)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Configure los parametros de impresion para las facturas"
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
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_GUARDAR, Me.ToolStripSeparator2, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(500, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(161, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_TIKETS)
        Me.GroupBox1.Controls.Add(Me.RB_A4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(12, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 78)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones de papel"
        '
        'RB_TIKETS
        '
        Me.RB_TIKETS.AutoSize = True
        Me.RB_TIKETS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TIKETS.ForeColor = System.Drawing.Color.SteelBlue
        Me.RB_TIKETS.Location = New System.Drawing.Point(18, 43)
        Me.RB_TIKETS.Name = "RB_TIKETS"
        Me.RB_TIKETS.Size = New System.Drawing.Size(235, 20)
        Me.RB_TIKETS.TabIndex = 1
        Me.RB_TIKETS.TabStop = True
        Me.RB_TIKETS.Text = "Tengo una impresora de tickets"
        Me.RB_TIKETS.UseVisualStyleBackColor = True
        '
        'RB_A4
        '
        Me.RB_A4.AutoSize = True
        Me.RB_A4.Checked = True
        Me.RB_A4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_A4.ForeColor = System.Drawing.Color.SteelBlue
        Me.RB_A4.Location = New System.Drawing.Point(18, 20)
        Me.RB_A4.Name = "RB_A4"
        Me.RB_A4.Size = New System.Drawing.Size(234, 20)
        Me.RB_A4.TabIndex = 0
        Me.RB_A4.TabStop = True
        Me.RB_A4.Text = "Tengo una impresora normal A4"
        Me.RB_A4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RB_IMPRIMIR)
        Me.GroupBox2.Controls.Add(Me.RB_PREVIO)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox2.Location = New System.Drawing.Point(13, 173)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(475, 75)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Configuración de la impresion"
        '
        'RB_IMPRIMIR
        '
        Me.RB_IMPRIMIR.AutoSize = True
        Me.RB_IMPRIMIR.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IMPRIMIR.ForeColor = System.Drawing.Color.SteelBlue
        Me.RB_IMPRIMIR.Location = New System.Drawing.Point(17, 44)
        Me.RB_IMPRIMIR.Name = "RB_IMPRIMIR"
        Me.RB_IMPRIMIR.Size = New System.Drawing.Size(300, 20)
        Me.RB_IMPRIMIR.TabIndex = 1
        Me.RB_IMPRIMIR.TabStop = True
        Me.RB_IMPRIMIR.Text = "Imprimir directamente sin previsualizacion"
        Me.RB_IMPRIMIR.UseVisualStyleBackColor = True
        '
        'RB_PREVIO
        '
        Me.RB_PREVIO.AutoSize = True
        Me.RB_PREVIO.Checked = True
        Me.RB_PREVIO.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_PREVIO.ForeColor = System.Drawing.Color.SteelBlue
        Me.RB_PREVIO.Location = New System.Drawing.Point(17, 21)
        Me.RB_PREVIO.Name = "RB_PREVIO"
        Me.RB_PREVIO.Size = New System.Drawing.Size(298, 20)
        Me.RB_PREVIO.TabIndex = 0
        Me.RB_PREVIO.TabStop = True
        Me.RB_PREVIO.Text = "Visualizar el documento antes de imprimir"
        Me.RB_PREVIO.UseVisualStyleBackColor = True
        '
        'DLG_IMAGEN
        '
        Me.DLG_IMAGEN.FileName = "OpenFileDialog1"
        '
        'CMD_BUSCAR
        '
        Me.CMD_BUSCAR.BackgroundImage = CType(resources.GetObject("CMD_BUSCAR.BackgroundImage"), System.Drawing.Image)
        Me.CMD_BUSCAR.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR.Image = CType(resources.GetObject("CMD_BUSCAR.Image"), System.Drawing.Image)
        Me.CMD_BUSCAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR.Location = New System.Drawing.Point(12, 414)
        Me.CMD_BUSCAR.Name = "CMD_BUSCAR"
        Me.CMD_BUSCAR.Size = New System.Drawing.Size(105, 25)
        Me.CMD_BUSCAR.TabIndex = 623
        Me.CMD_BUSCAR.TabStop = False
        Me.CMD_BUSCAR.Text = "Buscar"
        Me.CMD_BUSCAR.UseVisualStyleBackColor = True
        '
        'PIC_LOGO
        '
        Me.PIC_LOGO.BackColor = System.Drawing.Color.Transparent
        Me.PIC_LOGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PIC_LOGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PIC_LOGO.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LOGO.Location = New System.Drawing.Point(13, 282)
        Me.PIC_LOGO.Name = "PIC_LOGO"
        Me.PIC_LOGO.Size = New System.Drawing.Size(145, 126)
        Me.PIC_LOGO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_LOGO.TabIndex = 622
        Me.PIC_LOGO.TabStop = False
        Me.PIC_LOGO.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(9, 263)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 16)
        Me.Label1.TabIndex = 624
        Me.Label1.Text = "Seleccione el logo de la empresa:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(164, 282)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(302, 32)
        Me.Label2.TabIndex = 625
        Me.Label2.Text = "Seleccione el texto de pie de pagina 1 (Reg." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sanitario, Registro empresa)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(164, 369)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(313, 16)
        Me.Label4.TabIndex = 626
        Me.Label4.Text = "Seleccione el texto de pie de pagina 2 (LODP)"
        '
        'TXT_PIE2
        '
        Me.TXT_PIE2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PIE2.Location = New System.Drawing.Point(167, 388)
        Me.TXT_PIE2.MaxLength = 500
        Me.TXT_PIE2.Multiline = True
        Me.TXT_PIE2.Name = "TXT_PIE2"
        Me.TXT_PIE2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_PIE2.Size = New System.Drawing.Size(321, 51)
        Me.TXT_PIE2.TabIndex = 4
        '
        'TXT_PIE1
        '
        Me.TXT_PIE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PIE1.Location = New System.Drawing.Point(167, 317)
        Me.TXT_PIE1.MaxLength = 500
        Me.TXT_PIE1.Multiline = True
        Me.TXT_PIE1.Name = "TXT_PIE1"
        Me.TXT_PIE1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_PIE1.Size = New System.Drawing.Size(321, 49)
        Me.TXT_PIE1.TabIndex = 3
        '
        'FRM_FACTURAS_CONFIGURACION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(500, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.TXT_PIE1)
        Me.Controls.Add(Me.TXT_PIE2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMD_BUSCAR)
        Me.Controls.Add(Me.PIC_LOGO)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_FACTURAS_CONFIGURACION"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuracion impresion de facturas"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PIC_LOGO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_TIKETS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_A4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_IMPRIMIR As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PREVIO As System.Windows.Forms.RadioButton
    Friend WithEvents DLG_IMAGEN As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CMD_BUSCAR As System.Windows.Forms.Button
    Friend WithEvents PIC_LOGO As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXT_PIE2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PIE1 As System.Windows.Forms.TextBox
End Class
