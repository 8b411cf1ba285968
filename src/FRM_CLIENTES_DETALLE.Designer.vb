<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_DETALLE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_CLIENTES_DETALLE))
        Me.CHK_ENVIAR = New System.Windows.Forms.CheckBox()
        Me.TXT_CODIGO = New System.Windows.Forms.TextBox()
        Me.DTP_FECHA_NACIMIENTO = New System.Windows.Forms.DateTimePicker()
        Me.TXT_NOMBRE = New System.Windows.Forms.TextBox()
        Me.TXT_APELLIDOS = New System.Windows.Forms.TextBox()
        Me.TXT_DNI = New System.Windows.Forms.TextBox()
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox()
        Me.CMB_SEXO = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXT_EMAIL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CMB_POBLACION = New System.Windows.Forms.ComboBox()
        Me.CMB_PROVINCIA = New System.Windows.Forms.ComboBox()
        Me.TXT_SMS = New System.Windows.Forms.MaskedTextBox()
        Me.TXT_TELEFONO = New System.Windows.Forms.MaskedTextBox()
        Me.TXT_CODIGO_POSTAL = New System.Windows.Forms.TextBox()
        Me.TXT_DOMICILIO = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TXT_PROFESION = New System.Windows.Forms.TextBox()
        Me.CMD_FICHA_PERSONALIZADA = New System.Windows.Forms.Button()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.DLG_IMAGENES = New System.Windows.Forms.FolderBrowserDialog()
        Me.TBL_CLIENTES = New ERP_OPTICAS.TabControl()
        Me.TP_OPTOMETRIA = New System.Windows.Forms.TabPage()
        Me.GRID_OPTOMETRIA = New System.Windows.Forms.DataGridView()
        Me.CMD_CITA = New System.Windows.Forms.Button()
        Me.CBO_TIEMPO = New System.Windows.Forms.ComboBox()
        Me.CMD_OPTOMETRIA = New System.Windows.Forms.Button()
        Me.TP_CONTACTOLOGIA = New System.Windows.Forms.TabPage()
        Me.GRID_LENTILLAS = New System.Windows.Forms.DataGridView()
        Me.CMD_LENTILLAS = New System.Windows.Forms.Button()
        Me.TP_TICKETS = New System.Windows.Forms.TabPage()
        Me.GRID_TICKETS = New System.Windows.Forms.DataGridView()
        Me.CMD_NUEVO_TICKET = New System.Windows.Forms.Button()
        Me.TP_ENCARGOS = New System.Windows.Forms.TabPage()
        Me.GRID_ENCARGOS = New System.Windows.Forms.DataGridView()
        Me.CMD_NUEVO_ENCARGO = New System.Windows.Forms.Button()
        Me.TST_BOTONERA.SuspendLayout()
        Me.TBL_CLIENTES.SuspendLayout()
        Me.TP_OPTOMETRIA.SuspendLayout()
        CType(Me.GRID_OPTOMETRIA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_CONTACTOLOGIA.SuspendLayout()
        CType(Me.GRID_LENTILLAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_TICKETS.SuspendLayout()
        CType(Me.GRID_TICKETS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_ENCARGOS.SuspendLayout()
        CType(Me.GRID_ENCARGOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CHK_ENVIAR
        '
        Me.CHK_ENVIAR.AutoSize = True
        Me.CHK_ENVIAR.BackColor = System.Drawing.Color.Transparent
        Me.CHK_ENVIAR.Checked = True
        Me.CHK_ENVIAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHK_ENVIAR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_ENVIAR.ForeColor = System.Drawing.Color.SteelBlue
        Me.CHK_ENVIAR.Location = New System.Drawing.Point(278, 128)
        Me.CHK_ENVIAR.Name = "CHK_ENVIAR"
        Me.CHK_ENVIAR.Size = New System.Drawing.Size(260, 18)
        Me.CHK_ENVIAR.TabIndex = 391
        Me.CHK_ENVIAR.TabStop = False
        Me.CHK_ENVIAR.Text = "Felicitar para su cumpleaños por SMS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CHK_ENVIAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHK_ENVIAR.UseVisualStyleBackColor = False
        '
        'TXT_CODIGO
        '
        Me.TXT_CODIGO.AcceptsTab = True
        Me.TXT_CODIGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO.Location = New System.Drawing.Point(22, 124)
        Me.TXT_CODIGO.MaxLength = 5
        Me.TXT_CODIGO.Name = "TXT_CODIGO"
        Me.TXT_CODIGO.Size = New System.Drawing.Size(119, 20)
        Me.TXT_CODIGO.TabIndex = 0
        '
        'DTP_FECHA_NACIMIENTO
        '
        Me.DTP_FECHA_NACIMIENTO.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA_NACIMIENTO.Location = New System.Drawing.Point(315, 209)
        Me.DTP_FECHA_NACIMIENTO.Name = "DTP_FECHA_NACIMIENTO"
        Me.DTP_FECHA_NACIMIENTO.Size = New System.Drawing.Size(96, 20)
        Me.DTP_FECHA_NACIMIENTO.TabIndex = 5
        Me.DTP_FECHA_NACIMIENTO.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'TXT_NOMBRE
        '
        Me.TXT_NOMBRE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_NOMBRE.Location = New System.Drawing.Point(22, 177)
        Me.TXT_NOMBRE.MaxLength = 50
        Me.TXT_NOMBRE.Name = "TXT_NOMBRE"
        Me.TXT_NOMBRE.Size = New System.Drawing.Size(182, 20)
        Me.TXT_NOMBRE.TabIndex = 2
        '
        'TXT_APELLIDOS
        '
        Me.TXT_APELLIDOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_APELLIDOS.Location = New System.Drawing.Point(215, 177)
        Me.TXT_APELLIDOS.MaxLength = 50
        Me.TXT_APELLIDOS.Name = "TXT_APELLIDOS"
        Me.TXT_APELLIDOS.Size = New System.Drawing.Size(323, 20)
        Me.TXT_APELLIDOS.TabIndex = 3
        '
        'TXT_DNI
        '
        Me.TXT_DNI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DNI.Location = New System.Drawing.Point(154, 124)
        Me.TXT_DNI.MaxLength = 15
        Me.TXT_DNI.Name = "TXT_DNI"
        Me.TXT_DNI.Size = New System.Drawing.Size(109, 20)
        Me.TXT_DNI.TabIndex = 1
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(21, 439)
        Me.TXT_OBSERVACIONES.MaxLength = 0
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(517, 78)
        Me.TXT_OBSERVACIONES.TabIndex = 14
        '
        'CMB_SEXO
        '
        Me.CMB_SEXO.FormattingEnabled = True
        Me.CMB_SEXO.Items.AddRange(New Object() {"M", "H"})
        Me.CMB_SEXO.Location = New System.Drawing.Point(66, 208)
        Me.CMB_SEXO.Name = "CMB_SEXO"
        Me.CMB_SEXO.Size = New System.Drawing.Size(106, 21)
        Me.CMB_SEXO.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(19, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 16)
        Me.Label1.TabIndex = 398
        Me.Label1.Text = "Código de cliente"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(151, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 399
        Me.Label2.Text = "DNI del cliente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(20, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "Nombre"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(212, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 16)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Apellidos"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(185, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 16)
        Me.Label5.TabIndex = 402
        Me.Label5.Text = "Fecha nacimiento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(19, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 403
        Me.Label6.Text = "Sexo"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(286, 370)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(129, 16)
        Me.Label13.TabIndex = 543
        Me.Label13.Text = "Correo electrónico"
        '
        'TXT_EMAIL
        '
        Me.TXT_EMAIL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_EMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EMAIL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_EMAIL.Location = New System.Drawing.Point(289, 389)
        Me.TXT_EMAIL.MaxLength = 100
        Me.TXT_EMAIL.Name = "TXT_EMAIL"
        Me.TXT_EMAIL.Size = New System.Drawing.Size(249, 20)
        Me.TXT_EMAIL.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(150, 370)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 16)
        Me.Label7.TabIndex = 541
        Me.Label7.Text = "Teléfono movil"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(23, 370)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 16)
        Me.Label8.TabIndex = 540
        Me.Label8.Text = "Teléfono"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label11.Location = New System.Drawing.Point(286, 328)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 16)
        Me.Label11.TabIndex = 539
        Me.Label11.Text = "Población"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(129, 329)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 16)
        Me.Label10.TabIndex = 538
        Me.Label10.Text = "Provincia"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(23, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 16)
        Me.Label9.TabIndex = 537
        Me.Label9.Text = "Código postal"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(20, 287)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(395, 16)
        Me.Label12.TabIndex = 536
        Me.Label12.Text = "Introduzca la dirección del cliente: (ej. c/Pintor 23, 3º 2ª)"
        '
        'CMB_POBLACION
        '
        Me.CMB_POBLACION.FormattingEnabled = True
        Me.CMB_POBLACION.Location = New System.Drawing.Point(289, 346)
        Me.CMB_POBLACION.Name = "CMB_POBLACION"
        Me.CMB_POBLACION.Size = New System.Drawing.Size(249, 21)
        Me.CMB_POBLACION.TabIndex = 10
        '
        'CMB_PROVINCIA
        '
        Me.CMB_PROVINCIA.FormattingEnabled = True
        Me.CMB_PROVINCIA.Location = New System.Drawing.Point(132, 346)
        Me.CMB_PROVINCIA.Name = "CMB_PROVINCIA"
        Me.CMB_PROVINCIA.Size = New System.Drawing.Size(145, 21)
        Me.CMB_PROVINCIA.TabIndex = 9
        '
        'TXT_SMS
        '
        Me.TXT_SMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_SMS.Location = New System.Drawing.Point(153, 389)
        Me.TXT_SMS.Mask = "000-000-000"
        Me.TXT_SMS.Name = "TXT_SMS"
        Me.TXT_SMS.Size = New System.Drawing.Size(115, 20)
        Me.TXT_SMS.TabIndex = 12
        Me.TXT_SMS.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TXT_TELEFONO
        '
        Me.TXT_TELEFONO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_TELEFONO.Location = New System.Drawing.Point(23, 389)
        Me.TXT_TELEFONO.Mask = "000-000-000"
        Me.TXT_TELEFONO.Name = "TXT_TELEFONO"
        Me.TXT_TELEFONO.Size = New System.Drawing.Size(115, 20)
        Me.TXT_TELEFONO.TabIndex = 11
        Me.TXT_TELEFONO.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TXT_CODIGO_POSTAL
        '
        Me.TXT_CODIGO_POSTAL.BackColor = System.Drawing.SystemColors.Window
        Me.TXT_CODIGO_POSTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CODIGO_POSTAL.Location = New System.Drawing.Point(23, 346)
        Me.TXT_CODIGO_POSTAL.MaxLength = 5
        Me.TXT_CODIGO_POSTAL.Name = "TXT_CODIGO_POSTAL"
        Me.TXT_CODIGO_POSTAL.Size = New System.Drawing.Size(97, 20)
        Me.TXT_CODIGO_POSTAL.TabIndex = 8
        '
        'TXT_DOMICILIO
        '
        Me.TXT_DOMICILIO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DOMICILIO.Location = New System.Drawing.Point(22, 306)
        Me.TXT_DOMICILIO.MaxLength = 255
        Me.TXT_DOMICILIO.Name = "TXT_DOMICILIO"
        Me.TXT_DOMICILIO.Size = New System.Drawing.Size(516, 20)
        Me.TXT_DOMICILIO.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(20, 420)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 16)
        Me.Label14.TabIndex = 544
        Me.Label14.Text = "Observaciones"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label15.Location = New System.Drawing.Point(295, 144)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(235, 16)
        Me.Label15.TabIndex = 545
        Me.Label15.Text = "(Es necesario tener créditos SMS)"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(21, 54)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(857, 33)
        Me.TextBox2.TabIndex = 546
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Introduzca los datos del cliente, Presione sobre guardar para guardar los cambios" & _
            ", eliminar para eliminar el cliente y salir para salir de la pantalla"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label16.Location = New System.Drawing.Point(21, 245)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(239, 16)
        Me.Label16.TabIndex = 555
        Me.Label16.Text = "Introduzca la profesion del cliente:"
        '
        'TXT_PROFESION
        '
        Me.TXT_PROFESION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PROFESION.Location = New System.Drawing.Point(23, 264)
        Me.TXT_PROFESION.MaxLength = 100
        Me.TXT_PROFESION.Name = "TXT_PROFESION"
        Me.TXT_PROFESION.Size = New System.Drawing.Size(516, 20)
        Me.TXT_PROFESION.TabIndex = 6
        '
        'CMD_FICHA_PERSONALIZADA
        '
        Me.CMD_FICHA_PERSONALIZADA.BackgroundImage = CType(resources.GetObject("CMD_FICHA_PERSONALIZADA.BackgroundImage"), System.Drawing.Image)
        Me.CMD_FICHA_PERSONALIZADA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_FICHA_PERSONALIZADA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_FICHA_PERSONALIZADA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_FICHA_PERSONALIZADA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_FICHA_PERSONALIZADA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_FICHA_PERSONALIZADA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_FICHA_PERSONALIZADA.Location = New System.Drawing.Point(354, 82)
        Me.CMD_FICHA_PERSONALIZADA.Name = "CMD_FICHA_PERSONALIZADA"
        Me.CMD_FICHA_PERSONALIZADA.Size = New System.Drawing.Size(176, 34)
        Me.CMD_FICHA_PERSONALIZADA.TabIndex = 553
        Me.CMD_FICHA_PERSONALIZADA.TabStop = False
        Me.CMD_FICHA_PERSONALIZADA.Text = "Crear ficha personalizada"
        Me.CMD_FICHA_PERSONALIZADA.UseVisualStyleBackColor = True
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = CType(resources.GetObject("TST_BOTONERA.BackgroundImage"), System.Drawing.Image)
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_GUARDAR, Me.ToolStripSeparator2, Me.CMD_ELIMINAR, Me.ToolStripSeparator3, Me.ToolStripLabel4})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(896, 43)
        Me.TST_BOTONERA.TabIndex = 14
        '
        'CMD_SALIR
        '
        Me.CMD_SALIR.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CMD_SALIR.Image = CType(resources.GetObject("CMD_SALIR.Image"), System.Drawing.Image)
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
        Me.CMD_GUARDAR.Image = CType(resources.GetObject("CMD_GUARDAR.Image"), System.Drawing.Image)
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
        Me.CMD_ELIMINAR.Image = CType(resources.GetObject("CMD_ELIMINAR.Image"), System.Drawing.Image)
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
        'TBL_CLIENTES
        '
        Me.TBL_CLIENTES.Controls.Add(Me.TP_OPTOMETRIA)
        Me.TBL_CLIENTES.Controls.Add(Me.TP_CONTACTOLOGIA)
        Me.TBL_CLIENTES.Controls.Add(Me.TP_TICKETS)
        Me.TBL_CLIENTES.Controls.Add(Me.TP_ENCARGOS)
        Me.TBL_CLIENTES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBL_CLIENTES.Location = New System.Drawing.Point(560, 82)
        Me.TBL_CLIENTES.Name = "TBL_CLIENTES"
        Me.TBL_CLIENTES.SelectedIndex = 0
        Me.TBL_CLIENTES.Size = New System.Drawing.Size(324, 435)
        Me.TBL_CLIENTES.TabIndex = 560
        '
        'TP_OPTOMETRIA
        '
        Me.TP_OPTOMETRIA.Controls.Add(Me.GRID_OPTOMETRIA)
        Me.TP_OPTOMETRIA.Controls.Add(Me.CMD_CITA)
        Me.TP_OPTOMETRIA.Controls.Add(Me.CBO_TIEMPO)
        Me.TP_OPTOMETRIA.Controls.Add(Me.CMD_OPTOMETRIA)
        Me.TP_OPTOMETRIA.ForeColor = System.Drawing.Color.SteelBlue
        Me.TP_OPTOMETRIA.Location = New System.Drawing.Point(4, 25)
        Me.TP_OPTOMETRIA.Name = "TP_OPTOMETRIA"
        Me.TP_OPTOMETRIA.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_OPTOMETRIA.Size = New System.Drawing.Size(316, 406)
        Me.TP_OPTOMETRIA.TabIndex = 0
        Me.TP_OPTOMETRIA.Text = "Optometria"
        Me.TP_OPTOMETRIA.UseVisualStyleBackColor = True
        '
        'GRID_OPTOMETRIA
        '
        Me.GRID_OPTOMETRIA.AllowUserToAddRows = False
        Me.GRID_OPTOMETRIA.AllowUserToDeleteRows = False
        Me.GRID_OPTOMETRIA.AllowUserToResizeColumns = False
        Me.GRID_OPTOMETRIA.AllowUserToResizeRows = False
        Me.GRID_OPTOMETRIA.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_OPTOMETRIA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_OPTOMETRIA.Location = New System.Drawing.Point(3, 37)
        Me.GRID_OPTOMETRIA.Name = "GRID_OPTOMETRIA"
        Me.GRID_OPTOMETRIA.ReadOnly = True
        Me.GRID_OPTOMETRIA.RowHeadersVisible = False
        Me.GRID_OPTOMETRIA.Size = New System.Drawing.Size(310, 367)
        Me.GRID_OPTOMETRIA.TabIndex = 557
        '
        'CMD_CITA
        '
        Me.CMD_CITA.BackgroundImage = CType(resources.GetObject("CMD_CITA.BackgroundImage"), System.Drawing.Image)
        Me.CMD_CITA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_CITA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_CITA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_CITA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_CITA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_CITA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_CITA.Location = New System.Drawing.Point(238, 5)
        Me.CMD_CITA.Name = "CMD_CITA"
        Me.CMD_CITA.Size = New System.Drawing.Size(75, 29)
        Me.CMD_CITA.TabIndex = 559
        Me.CMD_CITA.TabStop = False
        Me.CMD_CITA.Text = "Crear cita"
        Me.CMD_CITA.UseVisualStyleBackColor = True
        '
        'CBO_TIEMPO
        '
        Me.CBO_TIEMPO.FormattingEnabled = True
        Me.CBO_TIEMPO.Items.AddRange(New Object() {"", "3 meses", "6 meses", "1 año"})
        Me.CBO_TIEMPO.Location = New System.Drawing.Point(145, 12)
        Me.CBO_TIEMPO.Name = "CBO_TIEMPO"
        Me.CBO_TIEMPO.Size = New System.Drawing.Size(86, 21)
        Me.CBO_TIEMPO.TabIndex = 558
        '
        'CMD_OPTOMETRIA
        '
        Me.CMD_OPTOMETRIA.BackgroundImage = CType(resources.GetObject("CMD_OPTOMETRIA.BackgroundImage"), System.Drawing.Image)
        Me.CMD_OPTOMETRIA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_OPTOMETRIA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_OPTOMETRIA.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_OPTOMETRIA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_OPTOMETRIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OPTOMETRIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_OPTOMETRIA.Location = New System.Drawing.Point(5, 4)
        Me.CMD_OPTOMETRIA.Name = "CMD_OPTOMETRIA"
        Me.CMD_OPTOMETRIA.Size = New System.Drawing.Size(134, 29)
        Me.CMD_OPTOMETRIA.TabIndex = 557
        Me.CMD_OPTOMETRIA.TabStop = False
        Me.CMD_OPTOMETRIA.Text = "Nueva Graduación"
        Me.CMD_OPTOMETRIA.UseVisualStyleBackColor = True
        '
        'TP_CONTACTOLOGIA
        '
        Me.TP_CONTACTOLOGIA.Controls.Add(Me.GRID_LENTILLAS)
        Me.TP_CONTACTOLOGIA.Controls.Add(Me.CMD_LENTILLAS)
        Me.TP_CONTACTOLOGIA.ForeColor = System.Drawing.Color.SteelBlue
        Me.TP_CONTACTOLOGIA.Location = New System.Drawing.Point(4, 25)
        Me.TP_CONTACTOLOGIA.Name = "TP_CONTACTOLOGIA"
        Me.TP_CONTACTOLOGIA.Size = New System.Drawing.Size(316, 406)
        Me.TP_CONTACTOLOGIA.TabIndex = 3
        Me.TP_CONTACTOLOGIA.Text = "Lentillas"
        Me.TP_CONTACTOLOGIA.UseVisualStyleBackColor = True
        '
        'GRID_LENTILLAS
        '
        Me.GRID_LENTILLAS.AllowUserToAddRows = False
        Me.GRID_LENTILLAS.AllowUserToDeleteRows = False
        Me.GRID_LENTILLAS.AllowUserToResizeColumns = False
        Me.GRID_LENTILLAS.AllowUserToResizeRows = False
        Me.GRID_LENTILLAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_LENTILLAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_LENTILLAS.Location = New System.Drawing.Point(3, 36)
        Me.GRID_LENTILLAS.Name = "GRID_LENTILLAS"
        Me.GRID_LENTILLAS.ReadOnly = True
        Me.GRID_LENTILLAS.RowHeadersVisible = False
        Me.GRID_LENTILLAS.Size = New System.Drawing.Size(310, 367)
        Me.GRID_LENTILLAS.TabIndex = 559
        '
        'CMD_LENTILLAS
        '
        Me.CMD_LENTILLAS.BackgroundImage = CType(resources.GetObject("CMD_LENTILLAS.BackgroundImage"), System.Drawing.Image)
        Me.CMD_LENTILLAS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_LENTILLAS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_LENTILLAS.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_LENTILLAS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_LENTILLAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_LENTILLAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_LENTILLAS.Location = New System.Drawing.Point(5, 3)
        Me.CMD_LENTILLAS.Name = "CMD_LENTILLAS"
        Me.CMD_LENTILLAS.Size = New System.Drawing.Size(134, 29)
        Me.CMD_LENTILLAS.TabIndex = 558
        Me.CMD_LENTILLAS.TabStop = False
        Me.CMD_LENTILLAS.Text = "Nuevas Lentillas"
        Me.CMD_LENTILLAS.UseVisualStyleBackColor = True
        '
        'TP_TICKETS
        '
        Me.TP_TICKETS.Controls.Add(Me.GRID_TICKETS)
        Me.TP_TICKETS.Controls.Add(Me.CMD_NUEVO_TICKET)
        Me.TP_TICKETS.ForeColor = System.Drawing.Color.SteelBlue
        Me.TP_TICKETS.Location = New System.Drawing.Point(4, 25)
        Me.TP_TICKETS.Name = "TP_TICKETS"
        Me.TP_TICKETS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_TICKETS.Size = New System.Drawing.Size(316, 406)
        Me.TP_TICKETS.TabIndex = 1
        Me.TP_TICKETS.Text = "Tickets"
        Me.TP_TICKETS.UseVisualStyleBackColor = True
        '
        'GRID_TICKETS
        '
        Me.GRID_TICKETS.AllowUserToAddRows = False
        Me.GRID_TICKETS.AllowUserToDeleteRows = False
        Me.GRID_TICKETS.AllowUserToResizeColumns = False
        Me.GRID_TICKETS.AllowUserToResizeRows = False
        Me.GRID_TICKETS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_TICKETS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_TICKETS.Location = New System.Drawing.Point(3, 37)
        Me.GRID_TICKETS.Name = "GRID_TICKETS"
        Me.GRID_TICKETS.ReadOnly = True
        Me.GRID_TICKETS.RowHeadersVisible = False
        Me.GRID_TICKETS.Size = New System.Drawing.Size(310, 367)
        Me.GRID_TICKETS.TabIndex = 559
        '
        'CMD_NUEVO_TICKET
        '
        Me.CMD_NUEVO_TICKET.BackgroundImage = CType(resources.GetObject("CMD_NUEVO_TICKET.BackgroundImage"), System.Drawing.Image)
        Me.CMD_NUEVO_TICKET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_TICKET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_TICKET.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_TICKET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_NUEVO_TICKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_TICKET.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NUEVO_TICKET.Location = New System.Drawing.Point(5, 4)
        Me.CMD_NUEVO_TICKET.Name = "CMD_NUEVO_TICKET"
        Me.CMD_NUEVO_TICKET.Size = New System.Drawing.Size(109, 29)
        Me.CMD_NUEVO_TICKET.TabIndex = 558
        Me.CMD_NUEVO_TICKET.TabStop = False
        Me.CMD_NUEVO_TICKET.Text = "Nuevo Ticket"
        Me.CMD_NUEVO_TICKET.UseVisualStyleBackColor = True
        '
        'TP_ENCARGOS
        '
        Me.TP_ENCARGOS.Controls.Add(Me.GRID_ENCARGOS)
        Me.TP_ENCARGOS.Controls.Add(Me.CMD_NUEVO_ENCARGO)
        Me.TP_ENCARGOS.ForeColor = System.Drawing.Color.SteelBlue
        Me.TP_ENCARGOS.Location = New System.Drawing.Point(4, 25)
        Me.TP_ENCARGOS.Name = "TP_ENCARGOS"
        Me.TP_ENCARGOS.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_ENCARGOS.Size = New System.Drawing.Size(316, 406)
        Me.TP_ENCARGOS.TabIndex = 2
        Me.TP_ENCARGOS.Text = "Encargos"
        Me.TP_ENCARGOS.UseVisualStyleBackColor = True
        '
        'GRID_ENCARGOS
        '
        Me.GRID_ENCARGOS.AllowUserToAddRows = False
        Me.GRID_ENCARGOS.AllowUserToDeleteRows = False
        Me.GRID_ENCARGOS.AllowUserToResizeColumns = False
        Me.GRID_ENCARGOS.AllowUserToResizeRows = False
        Me.GRID_ENCARGOS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_ENCARGOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID_ENCARGOS.Location = New System.Drawing.Point(3, 37)
        Me.GRID_ENCARGOS.Name = "GRID_ENCARGOS"
        Me.GRID_ENCARGOS.ReadOnly = True
        Me.GRID_ENCARGOS.RowHeadersVisible = False
        Me.GRID_ENCARGOS.Size = New System.Drawing.Size(310, 367)
        Me.GRID_ENCARGOS.TabIndex = 559
        '
        'CMD_NUEVO_ENCARGO
        '
        Me.CMD_NUEVO_ENCARGO.BackgroundImage = CType(resources.GetObject("CMD_NUEVO_ENCARGO.BackgroundImage"), System.Drawing.Image)
        Me.CMD_NUEVO_ENCARGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CMD_NUEVO_ENCARGO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CMD_NUEVO_ENCARGO.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_NUEVO_ENCARGO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CMD_NUEVO_ENCARGO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_NUEVO_ENCARGO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMD_NUEVO_ENCARGO.Location = New System.Drawing.Point(5, 4)
        Me.CMD_NUEVO_ENCARGO.Name = "CMD_NUEVO_ENCARGO"
        Me.CMD_NUEVO_ENCARGO.Size = New System.Drawing.Size(119, 29)
        Me.CMD_NUEVO_ENCARGO.TabIndex = 558
        Me.CMD_NUEVO_ENCARGO.TabStop = False
        Me.CMD_NUEVO_ENCARGO.Text = "Nuevo Encargo"
        Me.CMD_NUEVO_ENCARGO.UseVisualStyleBackColor = True
        '
        'FRM_CLIENTES_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(896, 531)
        Me.ControlBox = False
        Me.Controls.Add(Me.TBL_CLIENTES)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TXT_PROFESION)
        Me.Controls.Add(Me.CMD_FICHA_PERSONALIZADA)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TXT_EMAIL)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CMB_POBLACION)
        Me.Controls.Add(Me.CMB_PROVINCIA)
        Me.Controls.Add(Me.TXT_SMS)
        Me.Controls.Add(Me.TXT_TELEFONO)
        Me.Controls.Add(Me.TXT_CODIGO_POSTAL)
        Me.Controls.Add(Me.TXT_DOMICILIO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CHK_ENVIAR)
        Me.Controls.Add(Me.TXT_CODIGO)
        Me.Controls.Add(Me.DTP_FECHA_NACIMIENTO)
        Me.Controls.Add(Me.TXT_NOMBRE)
        Me.Controls.Add(Me.TXT_APELLIDOS)
        Me.Controls.Add(Me.TXT_DNI)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.CMB_SEXO)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_CLIENTES_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Añadir o modificar Cliente"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.TBL_CLIENTES.ResumeLayout(False)
        Me.TP_OPTOMETRIA.ResumeLayout(False)
        CType(Me.GRID_OPTOMETRIA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_CONTACTOLOGIA.ResumeLayout(False)
        CType(Me.GRID_LENTILLAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_TICKETS.ResumeLayout(False)
        CType(Me.GRID_TICKETS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_ENCARGOS.ResumeLayout(False)
        CType(Me.GRID_ENCARGOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CHK_ENVIAR As System.Windows.Forms.CheckBox
    Friend WithEvents TXT_CODIGO As System.Windows.Forms.TextBox
    Friend WithEvents DTP_FECHA_NACIMIENTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents TXT_NOMBRE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_APELLIDOS As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DNI As System.Windows.Forms.TextBox
    Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
    Friend WithEvents CMB_SEXO As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TXT_EMAIL As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CMB_POBLACION As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_PROVINCIA As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_SMS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TXT_TELEFONO As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TXT_CODIGO_POSTAL As System.Windows.Forms.TextBox
    Friend WithEvents TXT_DOMICILIO As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_FICHA_PERSONALIZADA As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TXT_PROFESION As System.Windows.Forms.TextBox
    Friend WithEvents DLG_IMAGENES As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CMD_CITA As System.Windows.Forms.Button
    Friend WithEvents CBO_TIEMPO As System.Windows.Forms.ComboBox
    Friend WithEvents CMD_OPTOMETRIA As System.Windows.Forms.Button
    Friend WithEvents TBL_CLIENTES As ERP_OPTICAS.TabControl
    Friend WithEvents TP_OPTOMETRIA As System.Windows.Forms.TabPage
    Friend WithEvents GRID_OPTOMETRIA As System.Windows.Forms.DataGridView
    Friend WithEvents TP_TICKETS As System.Windows.Forms.TabPage
    Friend WithEvents TP_ENCARGOS As System.Windows.Forms.TabPage
    Friend WithEvents GRID_TICKETS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_NUEVO_TICKET As System.Windows.Forms.Button
    Friend WithEvents GRID_ENCARGOS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_NUEVO_ENCARGO As System.Windows.Forms.Button
    Friend WithEvents TP_CONTACTOLOGIA As System.Windows.Forms.TabPage
    Friend WithEvents GRID_LENTILLAS As System.Windows.Forms.DataGridView
    Friend WithEvents CMD_LENTILLAS As System.Windows.Forms.Button
End Class
