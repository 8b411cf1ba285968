<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_EMAIL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_EMAIL))
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TXT_MENSAJE = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.CMD_ENVIAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LBL_ENVIANDO = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TXT_TELEFONO = New System.Windows.Forms.TextBox()
        Me.CMD_ENVIAR_2 = New System.Windows.Forms.Button()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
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
        Me.TextBox2.Size = New System.Drawing.Size(641, 25)
        Me.TextBox2.TabIndex = 23
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Escribe el mensaje que desee enviar a Sistemas Ejemplo. Finalmente pulse sobre el " & _
            "botón enviar."
        '
        'TXT_MENSAJE
        '
        Me.TXT_MENSAJE.AcceptsReturn = True
        Me.TXT_MENSAJE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MENSAJE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_MENSAJE.Location = New System.Drawing.Point(12, 78)
        Me.TXT_MENSAJE.MaxLength = 0
        Me.TXT_MENSAJE.Multiline = True
        Me.TXT_MENSAJE.Name = "TXT_MENSAJE"
        Me.TXT_MENSAJE.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_MENSAJE.Size = New System.Drawing.Size(641, 245)
        Me.TXT_MENSAJE.TabIndex = 0
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.ToolStripLabel4, Me.CMD_ENVIAR, Me.ToolStripSeparator2})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(665, 43)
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(362, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu para realizar las operaciones deseadas"
        '
        'CMD_ENVIAR
        '
        Me.CMD_ENVIAR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_ENVIAR.Image = My.Resources.Iconos._26_eMail
        Me.CMD_ENVIAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_ENVIAR.Name = "CMD_ENVIAR"
        Me.CMD_ENVIAR.Size = New System.Drawing.Size(79, 40)
        Me.CMD_ENVIAR.Text = "Enviar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 43)
        '
        'LBL_ENVIANDO
        '
        Me.LBL_ENVIANDO.AutoSize = True
        Me.LBL_ENVIANDO.BackColor = System.Drawing.Color.Cornsilk
        Me.LBL_ENVIANDO.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_ENVIANDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
        Me.LBL_ENVIANDO.Location = New System.Drawing.Point(12, 370)
        Me.LBL_ENVIANDO.Name = "LBL_ENVIANDO"
        Me.LBL_ENVIANDO.Size = New System.Drawing.Size(111, 14)
        Me.LBL_ENVIANDO.TabIndex = 24
        Me.LBL_ENVIANDO.Text = "ENVIANDO E-MAIL..."
        Me.LBL_ENVIANDO.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox1.Location = New System.Drawing.Point(12, 332)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(289, 20)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Facilite un numero de telefono de contacto:"
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(307, 332)
        Me.TXT_TELEFONO.MaxLength = 9
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(153, 20)
        Me.TXT_TELEFONO.TabIndex = 26
        '
        'CMD_ENVIAR_2
        '
        Me.CMD_ENVIAR_2.BackgroundImage = CType(resources.GetObject("CMD_ENVIAR_2.BackgroundImage"), System.Drawing.Image)
        Me.CMD_ENVIAR_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_ENVIAR_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_ENVIAR_2.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_ENVIAR_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_ENVIAR_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_ENVIAR_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_ENVIAR_2.Location = New System.Drawing.Point(568, 332)
        Me.CMD_ENVIAR_2.Name = "CMD_ENVIAR_2"
        Me.CMD_ENVIAR_2.Size = New System.Drawing.Size(85, 34)
        Me.CMD_ENVIAR_2.TabIndex = 30
        Me.CMD_ENVIAR_2.Text = "Enviar"
        Me.CMD_ENVIAR_2.UseVisualStyleBackColor = True
        '
        'FRM_EMAIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(665, 390)
        Me.ControlBox = False
        Me.Controls.Add(Me.CMD_ENVIAR_2)
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LBL_ENVIANDO)
        Me.Controls.Add(Me.TXT_MENSAJE)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_EMAIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enviar Email"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_MENSAJE As System.Windows.Forms.TextBox
    Friend WithEvents CMD_ENVIAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LBL_ENVIANDO As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_TELEFONO As System.Windows.Forms.TextBox
    Friend WithEvents CMD_ENVIAR_2 As System.Windows.Forms.Button
End Class
