<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_EMPRESA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_EMPRESA))
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TXT_GERENTE = New System.Windows.Forms.TextBox
        Me.CMB_ACTIVIDAD = New System.Windows.Forms.ComboBox
        Me.TXT_MOVIL = New System.Windows.Forms.MaskedTextBox
        Me.TXT_TELEFONO = New System.Windows.Forms.MaskedTextBox
        Me.TXT_DNI = New System.Windows.Forms.TextBox
        Me.TXT_CODIGO_POSTAL = New System.Windows.Forms.TextBox
        Me.TXT_DOMICILIO = New System.Windows.Forms.TextBox
        Me.TXT_NOMBRE = New System.Windows.Forms.TextBox
        Me.CMB_EMPLEADOS = New System.Windows.Forms.ComboBox
        Me.CMB_PROVINCIA = New System.Windows.Forms.ComboBox
        Me.CMB_POBLACION = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(562, 43)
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(362, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu para realizar las operaciones deseadas"
        '
        'TXT_GERENTE
        '
        Me.TXT_GERENTE.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_GERENTE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_GERENTE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_GERENTE.Location = New System.Drawing.Point(224, 229)
        Me.TXT_GERENTE.MaxLength = 255
        Me.TXT_GERENTE.Name = "TXT_GERENTE"
        Me.TXT_GERENTE.Size = New System.Drawing.Size(324, 20)
        Me.TXT_GERENTE.TabIndex = 4
        '
        'CMB_ACTIVIDAD
        '
        Me.CMB_ACTIVIDAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_ACTIVIDAD.FormattingEnabled = True
        Me.CMB_ACTIVIDAD.Location = New System.Drawing.Point(224, 202)
        Me.CMB_ACTIVIDAD.Name = "CMB_ACTIVIDAD"
        Me.CMB_ACTIVIDAD.Size = New System.Drawing.Size(209, 21)
        Me.CMB_ACTIVIDAD.TabIndex = 3
        '
        'TXT_MOVIL
        '
        Me.TXT_MOVIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MOVIL.Location = New System.Drawing.Point(143, 366)
        Me.TXT_MOVIL.Mask = "000-000-000"
        Me.TXT_MOVIL.Name = "TXT_MOVIL"
        Me.TXT_MOVIL.Size = New System.Drawing.Size(115, 20)
        Me.TXT_MOVIL.TabIndex = 10
        Me.TXT_MOVIL.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(13, 366)
        Me.TXT_TELEFONO.Mask = "000-000-000"
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(115, 20)
        Me.TXT_TELEFONO.TabIndex = 9
        Me.TXT_TELEFONO.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TXT_DNI
        '
        Me.TXT_DNI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DNI.Location = New System.Drawing.Point(387, 147)
        Me.TXT_DNI.MaxLength = 15
        Me.TXT_DNI.Name = "TXT_DNI"
        Me.TXT_DNI.Size = New System.Drawing.Size(161, 20)
        Me.TXT_DNI.TabIndex = 1
        '
        'TXT_CODIGO_POSTAL
        '
        Me.TXT_CODIGO_POSTAL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CODIGO_POSTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO_POSTAL.Location = New System.Drawing.Point(13, 323)
        Me.TXT_CODIGO_POSTAL.MaxLength = 5
        Me.TXT_CODIGO_POSTAL.Name = "TXT_CODIGO_POSTAL"
        Me.TXT_CODIGO_POSTAL.Size = New System.Drawing.Size(97, 20)
        Me.TXT_CODIGO_POSTAL.TabIndex = 6
        '
        'TXT_DOMICILIO
        '
        Me.TXT_DOMICILIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DOMICILIO.Location = New System.Drawing.Point(12, 283)
        Me.TXT_DOMICILIO.MaxLength = 255
        Me.TXT_DOMICILIO.Name = "TXT_DOMICILIO"
        Me.TXT_DOMICILIO.Size = New System.Drawing.Size(536, 20)
        Me.TXT_DOMICILIO.TabIndex = 5
        '
        'TXT_NOMBRE
        '
        Me.TXT_NOMBRE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE.Location = New System.Drawing.Point(12, 147)
        Me.TXT_NOMBRE.MaxLength = 255
        Me.TXT_NOMBRE.Name = "TXT_NOMBRE"
        Me.TXT_NOMBRE.Size = New System.Drawing.Size(369, 20)
        Me.TXT_NOMBRE.TabIndex = 0
        '
        'CMB_EMPLEADOS
        '
        Me.CMB_EMPLEADOS.FormattingEnabled = True
        Me.CMB_EMPLEADOS.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CMB_EMPLEADOS.Location = New System.Drawing.Point(224, 175)
        Me.CMB_EMPLEADOS.Name = "CMB_EMPLEADOS"
        Me.CMB_EMPLEADOS.Size = New System.Drawing.Size(63, 21)
        Me.CMB_EMPLEADOS.TabIndex = 2
        '
        'CMB_PROVINCIA
        '
        Me.CMB_PROVINCIA.FormattingEnabled = True
        Me.CMB_PROVINCIA.Location = New System.Drawing.Point(122, 323)
        Me.CMB_PROVINCIA.Name = "CMB_PROVINCIA"
        Me.CMB_PROVINCIA.Size = New System.Drawing.Size(145, 21)
        Me.CMB_PROVINCIA.TabIndex = 7
        '
        'CMB_POBLACION
        '
        Me.CMB_POBLACION.FormattingEnabled = True
        Me.CMB_POBLACION.Location = New System.Drawing.Point(279, 323)
        Me.CMB_POBLACION.Name = "CMB_POBLACION"
        Me.CMB_POBLACION.Size = New System.Drawing.Size(269, 21)
        Me.CMB_POBLACION.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(10, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 16)
        Me.Label1.TabIndex = 516
        Me.Label1.Text = "Introduzca el nombre de la empresa: "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(385, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 16)
        Me.Label2.TabIndex = 517
        Me.Label2.Text = "Introduzca el NIF o DNI"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(13, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(209, 16)
        Me.Label5.TabIndex = 518
        Me.Label5.Text = "¿cuantos empleados trabajan?"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(40, 207)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(173, 16)
        Me.Label6.TabIndex = 519
        Me.Label6.Text = "Seleccione una actividad"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(76, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 16)
        Me.Label8.TabIndex = 520
        Me.Label8.Text = "Nombre del gerente"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(10, 264)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(419, 16)
        Me.Label4.TabIndex = 521
        Me.Label4.Text = "Introduzca la dirección de la empresa: (ej. c/Pintor 23, 3º 2ª)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(13, 306)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 16)
        Me.Label9.TabIndex = 522
        Me.Label9.Text = "Código postal"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(119, 306)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 16)
        Me.Label10.TabIndex = 523
        Me.Label10.Text = "Provincia"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(276, 305)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 16)
        Me.Label11.TabIndex = 524
        Me.Label11.Text = "Población"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(13, 347)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 525
        Me.Label3.Text = "Teléfono"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(140, 347)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 16)
        Me.Label7.TabIndex = 526
        Me.Label7.Text = "Teléfono movil"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(290, 178)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(209, 16)
        Me.Label12.TabIndex = 527
        Me.Label12.Text = "(Seleccione 1 si es autonomo)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(276, 347)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(129, 16)
        Me.Label13.TabIndex = 529
        Me.Label13.Text = "Correo electrónico"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_EMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_EMAIL.Location = New System.Drawing.Point(279, 366)
        Me.TXT_EMAIL.MaxLength = 100
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(269, 20)
        Me.TXT_EMAIL.TabIndex = 11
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
        Me.TextBox2.Size = New System.Drawing.Size(545, 69)
        Me.TextBox2.TabIndex = 531
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'FRM_EMPRESA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(562, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TXT_EMAIL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMB_POBLACION)
        Me.Controls.Add(Me.CMB_PROVINCIA)
        Me.Controls.Add(Me.CMB_EMPLEADOS)
        Me.Controls.Add(Me.TXT_GERENTE)
        Me.Controls.Add(Me.CMB_ACTIVIDAD)
        Me.Controls.Add(Me.TXT_MOVIL)
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.TXT_DNI)
        Me.Controls.Add(Me.TXT_CODIGO_POSTAL)
        Me.Controls.Add(Me.TXT_DOMICILIO)
        Me.Controls.Add(Me.TXT_NOMBRE)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_EMPRESA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Empresa"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TXT_GERENTE As System.Windows.Forms.TextBox
    Friend WithEvents CMB_ACTIVIDAD As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_MOVIL As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TXT_TELEFONO As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TXT_DNI As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CODIGO_POSTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DOMICILIO As System.Windows.Forms.TextBox
    Friend WithEvents TXT_NOMBRE As System.Windows.Forms.TextBox
    Friend WithEvents CMB_EMPLEADOS As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_PROVINCIA As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_POBLACION As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TXT_EMAIL As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
