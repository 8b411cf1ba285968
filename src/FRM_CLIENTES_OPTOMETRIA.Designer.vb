<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_OPTOMETRIA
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
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TXT_ALTURA_UE = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TXT_AV_UE = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TXT_CENTROS_OPTICA_UE = New System.Windows.Forms.TextBox
        Me.TXT_ESFVP_OPTICA_UE = New System.Windows.Forms.TextBox
        Me.TXT_PRISMA_UE = New System.Windows.Forms.TextBox
        Me.TXT_ESFVLI_OPTICA_UE = New System.Windows.Forms.TextBox
        Me.TXT_CIL_OPTICA_UE = New System.Windows.Forms.TextBox
        Me.TXT_EJE_OPTICA_UE = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TXT_ALTURA_UD = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TXT_EJE_OPTICA_UD = New System.Windows.Forms.TextBox
        Me.TXT_AV_UD = New System.Windows.Forms.TextBox
        Me.TXT_CIL_OPTICA_UD = New System.Windows.Forms.TextBox
        Me.TXT_ESFVLI_OPTICA_UD = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TXT_ESFVP_OPTICA_UD = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TXT_PRISMA_UD = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TXT_CENTROS_OPTICA_UD = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox
        Me.CMB_EMPLEADO = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.PNL_IO = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.RB_AJENA = New System.Windows.Forms.RadioButton
        Me.RB_PROPIA = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.CMD_IMPRIMIR = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TST_BOTONERA.SuspendLayout()
        Me.PNL_IO.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(94, 123)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(123, 20)
        Me.DTP_FECHA.TabIndex = 1
        Me.DTP_FECHA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(91, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 16)
        Me.Label1.TabIndex = 507
        Me.Label1.Text = "Fecha Graduación"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(7, 55)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(687, 30)
        Me.TextBox2.TabIndex = 547
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Anote los datos de optometria de su cliente. Especifique la fecha, las mediciones" & _
            " de la optometria y finalmente las notas o observaciones."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TXT_ALTURA_UE)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.TXT_AV_UE)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TXT_CENTROS_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ESFVP_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_PRISMA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ESFVLI_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_CIL_OPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_EJE_OPTICA_UE)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(13, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(663, 72)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ojo izquierdo"
        '
        'TXT_ALTURA_UE
        '
        Me.TXT_ALTURA_UE.AcceptsTab = True
        Me.TXT_ALTURA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA_UE.Location = New System.Drawing.Point(319, 39)
        Me.TXT_ALTURA_UE.MaxLength = 50
        Me.TXT_ALTURA_UE.Name = "TXT_ALTURA_UE"
        Me.TXT_ALTURA_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ALTURA_UE.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label43.Location = New System.Drawing.Point(316, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 16)
        Me.Label43.TabIndex = 635
        Me.Label43.Text = "Altura"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label24.Location = New System.Drawing.Point(547, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 16)
        Me.Label24.TabIndex = 625
        Me.Label24.Text = "A.V"
        '
        'TXT_AV_UE
        '
        Me.TXT_AV_UE.AcceptsTab = True
        Me.TXT_AV_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AV_UE.Location = New System.Drawing.Point(546, 39)
        Me.TXT_AV_UE.MaxLength = 50
        Me.TXT_AV_UE.Name = "TXT_AV_UE"
        Me.TXT_AV_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_AV_UE.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label16.Location = New System.Drawing.Point(473, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 16)
        Me.Label16.TabIndex = 623
        Me.Label16.Text = "Prisma"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label15.Location = New System.Drawing.Point(391, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 16)
        Me.Label15.TabIndex = 622
        Me.Label15.Text = "Centros"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label14.Location = New System.Drawing.Point(240, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 16)
        Me.Label14.TabIndex = 621
        Me.Label14.Text = "Cerca"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label13.Location = New System.Drawing.Point(165, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 16)
        Me.Label13.TabIndex = 620
        Me.Label13.Text = "Lejos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Location = New System.Drawing.Point(88, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 16)
        Me.Label12.TabIndex = 619
        Me.Label12.Text = "Cil"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(14, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 618
        Me.Label2.Text = "Grados"
        '
        'TXT_CENTROS_OPTICA_UE
        '
        Me.TXT_CENTROS_OPTICA_UE.AcceptsTab = True
        Me.TXT_CENTROS_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CENTROS_OPTICA_UE.Location = New System.Drawing.Point(394, 39)
        Me.TXT_CENTROS_OPTICA_UE.MaxLength = 50
        Me.TXT_CENTROS_OPTICA_UE.Name = "TXT_CENTROS_OPTICA_UE"
        Me.TXT_CENTROS_OPTICA_UE.Size = New System.Drawing.Size(71, 23)
        Me.TXT_CENTROS_OPTICA_UE.TabIndex = 5
        '
        'TXT_ESFVP_OPTICA_UE
        '
        Me.TXT_ESFVP_OPTICA_UE.AcceptsTab = True
        Me.TXT_ESFVP_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVP_OPTICA_UE.Location = New System.Drawing.Point(243, 39)
        Me.TXT_ESFVP_OPTICA_UE.MaxLength = 50
        Me.TXT_ESFVP_OPTICA_UE.Name = "TXT_ESFVP_OPTICA_UE"
        Me.TXT_ESFVP_OPTICA_UE.Size = New System.Drawing.Size(70, 23)
        Me.TXT_ESFVP_OPTICA_UE.TabIndex = 3
        '
        'TXT_PRISMA_UE
        '
        Me.TXT_PRISMA_UE.AcceptsTab = True
        Me.TXT_PRISMA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRISMA_UE.Location = New System.Drawing.Point(472, 39)
        Me.TXT_PRISMA_UE.MaxLength = 50
        Me.TXT_PRISMA_UE.Name = "TXT_PRISMA_UE"
        Me.TXT_PRISMA_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_PRISMA_UE.TabIndex = 6
        '
        'TXT_ESFVLI_OPTICA_UE
        '
        Me.TXT_ESFVLI_OPTICA_UE.AcceptsTab = True
        Me.TXT_ESFVLI_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVLI_OPTICA_UE.Location = New System.Drawing.Point(168, 39)
        Me.TXT_ESFVLI_OPTICA_UE.MaxLength = 50
        Me.TXT_ESFVLI_OPTICA_UE.Name = "TXT_ESFVLI_OPTICA_UE"
        Me.TXT_ESFVLI_OPTICA_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ESFVLI_OPTICA_UE.TabIndex = 2
        '
        'TXT_CIL_OPTICA_UE
        '
        Me.TXT_CIL_OPTICA_UE.AcceptsTab = True
        Me.TXT_CIL_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CIL_OPTICA_UE.Location = New System.Drawing.Point(91, 39)
        Me.TXT_CIL_OPTICA_UE.MaxLength = 50
        Me.TXT_CIL_OPTICA_UE.Name = "TXT_CIL_OPTICA_UE"
        Me.TXT_CIL_OPTICA_UE.Size = New System.Drawing.Size(71, 23)
        Me.TXT_CIL_OPTICA_UE.TabIndex = 1
        '
        'TXT_EJE_OPTICA_UE
        '
        Me.TXT_EJE_OPTICA_UE.AcceptsTab = True
        Me.TXT_EJE_OPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJE_OPTICA_UE.Location = New System.Drawing.Point(17, 39)
        Me.TXT_EJE_OPTICA_UE.MaxLength = 50
        Me.TXT_EJE_OPTICA_UE.Name = "TXT_EJE_OPTICA_UE"
        Me.TXT_EJE_OPTICA_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_EJE_OPTICA_UE.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TXT_ALTURA_UD)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.TXT_EJE_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_AV_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_CIL_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_ESFVLI_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TXT_ESFVP_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.TXT_PRISMA_UD)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TXT_CENTROS_OPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 158)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(666, 72)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ojo Derecho"
        '
        'TXT_ALTURA_UD
        '
        Me.TXT_ALTURA_UD.AcceptsTab = True
        Me.TXT_ALTURA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ALTURA_UD.Location = New System.Drawing.Point(320, 38)
        Me.TXT_ALTURA_UD.MaxLength = 50
        Me.TXT_ALTURA_UD.Name = "TXT_ALTURA_UD"
        Me.TXT_ALTURA_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ALTURA_UD.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label42.Location = New System.Drawing.Point(317, 19)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(47, 16)
        Me.Label42.TabIndex = 637
        Me.Label42.Text = "Altura"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label25.Location = New System.Drawing.Point(549, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 16)
        Me.Label25.TabIndex = 627
        Me.Label25.Text = "A.V"
        '
        'TXT_EJE_OPTICA_UD
        '
        Me.TXT_EJE_OPTICA_UD.AcceptsTab = True
        Me.TXT_EJE_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJE_OPTICA_UD.Location = New System.Drawing.Point(17, 38)
        Me.TXT_EJE_OPTICA_UD.MaxLength = 50
        Me.TXT_EJE_OPTICA_UD.Name = "TXT_EJE_OPTICA_UD"
        Me.TXT_EJE_OPTICA_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_EJE_OPTICA_UD.TabIndex = 0
        '
        'TXT_AV_UD
        '
        Me.TXT_AV_UD.AcceptsTab = True
        Me.TXT_AV_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_AV_UD.Location = New System.Drawing.Point(548, 38)
        Me.TXT_AV_UD.MaxLength = 50
        Me.TXT_AV_UD.Name = "TXT_AV_UD"
        Me.TXT_AV_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_AV_UD.TabIndex = 7
        '
        'TXT_CIL_OPTICA_UD
        '
        Me.TXT_CIL_OPTICA_UD.AcceptsTab = True
        Me.TXT_CIL_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CIL_OPTICA_UD.Location = New System.Drawing.Point(92, 38)
        Me.TXT_CIL_OPTICA_UD.MaxLength = 50
        Me.TXT_CIL_OPTICA_UD.Name = "TXT_CIL_OPTICA_UD"
        Me.TXT_CIL_OPTICA_UD.Size = New System.Drawing.Size(71, 23)
        Me.TXT_CIL_OPTICA_UD.TabIndex = 1
        '
        'TXT_ESFVLI_OPTICA_UD
        '
        Me.TXT_ESFVLI_OPTICA_UD.AcceptsTab = True
        Me.TXT_ESFVLI_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVLI_OPTICA_UD.Location = New System.Drawing.Point(169, 38)
        Me.TXT_ESFVLI_OPTICA_UD.MaxLength = 50
        Me.TXT_ESFVLI_OPTICA_UD.Name = "TXT_ESFVLI_OPTICA_UD"
        Me.TXT_ESFVLI_OPTICA_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ESFVLI_OPTICA_UD.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label17.Location = New System.Drawing.Point(474, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 16)
        Me.Label17.TabIndex = 635
        Me.Label17.Text = "Prisma"
        '
        'TXT_ESFVP_OPTICA_UD
        '
        Me.TXT_ESFVP_OPTICA_UD.AcceptsTab = True
        Me.TXT_ESFVP_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFVP_OPTICA_UD.Location = New System.Drawing.Point(244, 38)
        Me.TXT_ESFVP_OPTICA_UD.MaxLength = 50
        Me.TXT_ESFVP_OPTICA_UD.Name = "TXT_ESFVP_OPTICA_UD"
        Me.TXT_ESFVP_OPTICA_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ESFVP_OPTICA_UD.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label18.Location = New System.Drawing.Point(392, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 16)
        Me.Label18.TabIndex = 634
        Me.Label18.Text = "Centros"
        '
        'TXT_PRISMA_UD
        '
        Me.TXT_PRISMA_UD.AcceptsTab = True
        Me.TXT_PRISMA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_PRISMA_UD.Location = New System.Drawing.Point(473, 38)
        Me.TXT_PRISMA_UD.MaxLength = 50
        Me.TXT_PRISMA_UD.Name = "TXT_PRISMA_UD"
        Me.TXT_PRISMA_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_PRISMA_UD.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label19.Location = New System.Drawing.Point(241, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 16)
        Me.Label19.TabIndex = 633
        Me.Label19.Text = "Cerca"
        '
        'TXT_CENTROS_OPTICA_UD
        '
        Me.TXT_CENTROS_OPTICA_UD.AcceptsTab = True
        Me.TXT_CENTROS_OPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CENTROS_OPTICA_UD.Location = New System.Drawing.Point(395, 38)
        Me.TXT_CENTROS_OPTICA_UD.MaxLength = 50
        Me.TXT_CENTROS_OPTICA_UD.Name = "TXT_CENTROS_OPTICA_UD"
        Me.TXT_CENTROS_OPTICA_UD.Size = New System.Drawing.Size(71, 23)
        Me.TXT_CENTROS_OPTICA_UD.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label20.Location = New System.Drawing.Point(166, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 16)
        Me.Label20.TabIndex = 632
        Me.Label20.Text = "Lejos"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label22.Location = New System.Drawing.Point(14, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 16)
        Me.Label22.TabIndex = 630
        Me.Label22.Text = "Grados"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label21.Location = New System.Drawing.Point(89, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 16)
        Me.Label21.TabIndex = 631
        Me.Label21.Text = "Cil"
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.BackgroundImage = My.Resources.Iconos.button
        Me.TST_BOTONERA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TST_BOTONERA.CanOverflow = False
        Me.TST_BOTONERA.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TST_BOTONERA.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.ToolStripSeparator1, Me.CMD_GUARDAR, Me.ToolStripSeparator2, Me.CMD_ELIMINAR, Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.CMD_IMPRIMIR})
        Me.TST_BOTONERA.Location = New System.Drawing.Point(0, 0)
        Me.TST_BOTONERA.MaximumSize = New System.Drawing.Size(1024, 46)
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.TST_BOTONERA.Size = New System.Drawing.Size(689, 43)
        Me.TST_BOTONERA.TabIndex = 527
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
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.AcceptsTab = True
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(10, 333)
        Me.TXT_OBSERVACIONES.MaxLength = 0
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(553, 98)
        Me.TXT_OBSERVACIONES.TabIndex = 24
        '
        'CMB_EMPLEADO
        '
        Me.CMB_EMPLEADO.FormattingEnabled = True
        Me.CMB_EMPLEADO.Location = New System.Drawing.Point(10, 122)
        Me.CMB_EMPLEADO.Name = "CMB_EMPLEADO"
        Me.CMB_EMPLEADO.Size = New System.Drawing.Size(78, 21)
        Me.CMB_EMPLEADO.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label34.Location = New System.Drawing.Point(12, 105)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(76, 16)
        Me.Label34.TabIndex = 643
        Me.Label34.Text = "Empleado:"
        '
        'PNL_IO
        '
        Me.PNL_IO.BackColor = System.Drawing.Color.SteelBlue
        Me.PNL_IO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNL_IO.Controls.Add(Me.Label33)
        Me.PNL_IO.Controls.Add(Me.RB_AJENA)
        Me.PNL_IO.Controls.Add(Me.RB_PROPIA)
        Me.PNL_IO.ForeColor = System.Drawing.Color.White
        Me.PNL_IO.Location = New System.Drawing.Point(579, 333)
        Me.PNL_IO.Name = "PNL_IO"
        Me.PNL_IO.Size = New System.Drawing.Size(94, 98)
        Me.PNL_IO.TabIndex = 25
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Azure
        Me.Label33.Location = New System.Drawing.Point(7, 4)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 13)
        Me.Label33.TabIndex = 631
        Me.Label33.Text = "Graduación"
        '
        'RB_AJENA
        '
        Me.RB_AJENA.AutoSize = True
        Me.RB_AJENA.Checked = True
        Me.RB_AJENA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_AJENA.Location = New System.Drawing.Point(9, 51)
        Me.RB_AJENA.Name = "RB_AJENA"
        Me.RB_AJENA.Size = New System.Drawing.Size(53, 18)
        Me.RB_AJENA.TabIndex = 1
        Me.RB_AJENA.TabStop = True
        Me.RB_AJENA.Text = "Ajena"
        Me.RB_AJENA.UseVisualStyleBackColor = True
        '
        'RB_PROPIA
        '
        Me.RB_PROPIA.AutoSize = True
        Me.RB_PROPIA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_PROPIA.Location = New System.Drawing.Point(9, 27)
        Me.RB_PROPIA.Name = "RB_PROPIA"
        Me.RB_PROPIA.Size = New System.Drawing.Size(55, 18)
        Me.RB_PROPIA.TabIndex = 0
        Me.RB_PROPIA.Text = "Propia"
        Me.RB_PROPIA.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label44.Location = New System.Drawing.Point(12, 314)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(52, 16)
        Me.Label44.TabIndex = 663
        Me.Label44.Text = "Notas:"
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
        'FRM_CLIENTES_OPTOMETRIA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(689, 447)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.PNL_IO)
        Me.Controls.Add(Me.CMB_EMPLEADO)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CLIENTES_OPTOMETRIA"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes Graduación"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.PNL_IO.ResumeLayout(False)
        Me.PNL_IO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXT_CENTROS_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ESFVP_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRISMA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ESFVLI_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CIL_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents TXT_EJE_OPTICA_UE As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TXT_EJE_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_CIL_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_ESFVLI_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TXT_ESFVP_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TXT_PRISMA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TXT_CENTROS_OPTICA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TXT_AV_UE As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TXT_AV_UD As System.Windows.Forms.TextBox
    Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
    Friend WithEvents CMB_EMPLEADO As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TXT_ALTURA_UE As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TXT_ALTURA_UD As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents PNL_IO As System.Windows.Forms.Panel
    Friend WithEvents RB_AJENA As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PROPIA As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents CMD_IMPRIMIR As System.Windows.Forms.ToolStripButton
End Class
