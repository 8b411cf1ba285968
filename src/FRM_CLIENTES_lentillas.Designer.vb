<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CLIENTES_lentillas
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
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TXT_DIAMETRO_UE = New System.Windows.Forms.TextBox
        Me.TXT_AV_UE = New System.Windows.Forms.TextBox
        Me.TXT_ZOPTICA_UE = New System.Windows.Forms.TextBox
        Me.TXT_EJE_UE = New System.Windows.Forms.TextBox
        Me.TXT_ADICION_UE = New System.Windows.Forms.TextBox
        Me.TXT_CILINDRO_UE = New System.Windows.Forms.TextBox
        Me.TXT_ESFERA_UE = New System.Windows.Forms.TextBox
        Me.TXT_RADIO_UE = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TXT_DIAMETRO_UD = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TXT_RADIO_UD = New System.Windows.Forms.TextBox
        Me.TXT_AV_UD = New System.Windows.Forms.TextBox
        Me.TXT_ESFERA_UD = New System.Windows.Forms.TextBox
        Me.TXT_CILINDRO_UD = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TXT_EJE_UD = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TXT_ADICION_UD = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TXT_ZOPTICA_UD = New System.Windows.Forms.TextBox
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TXT_DPT1_UE = New System.Windows.Forms.TextBox
        Me.TXT_DPT2_UE = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TXT_DPT1_UD = New System.Windows.Forms.TextBox
        Me.TXT_DPT2_UD = New System.Windows.Forms.TextBox
        Me.TXT_EJEL_UE = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TXT_MM1_UE = New System.Windows.Forms.TextBox
        Me.TXT_MM2_UE = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TXT_MM1_UD = New System.Windows.Forms.TextBox
        Me.TXT_MM2_UD = New System.Windows.Forms.TextBox
        Me.TXT_EJEL_UD = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TXT_OBSERVACIONES = New System.Windows.Forms.TextBox
        Me.CMB_EMPLEADO = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.PNL_IO = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.RB_AJENA = New System.Windows.Forms.RadioButton
        Me.RB_PROPIA = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TST_BOTONERA.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PNL_IO.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTP_FECHA
        '
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(97, 115)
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
        Me.Label1.Location = New System.Drawing.Point(94, 96)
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
        Me.TextBox2.Text = "Anote los datos de contactología de su cliente. Especifique la fecha, las medicio" & _
            "nes de contactología y finalmente las observaciones."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TXT_DIAMETRO_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_AV_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ZOPTICA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_EJE_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ADICION_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_CILINDRO_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_ESFERA_UE)
        Me.GroupBox1.Controls.Add(Me.TXT_RADIO_UE)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(13, 219)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(663, 72)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ojo izquierdo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(317, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 16)
        Me.Label2.TabIndex = 645
        Me.Label2.Text = "Diametro"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(549, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 16)
        Me.Label3.TabIndex = 638
        Me.Label3.Text = "A.V"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(474, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 644
        Me.Label4.Text = "Adición"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(392, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 643
        Me.Label5.Text = "Z. Optica"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(241, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 16)
        Me.Label6.TabIndex = 642
        Me.Label6.Text = "Eje"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(166, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 641
        Me.Label7.Text = "Cilindro"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(14, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 16)
        Me.Label8.TabIndex = 639
        Me.Label8.Text = "Radio"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(89, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 16)
        Me.Label9.TabIndex = 640
        Me.Label9.Text = "Esfera"
        '
        'TXT_DIAMETRO_UE
        '
        Me.TXT_DIAMETRO_UE.AcceptsTab = True
        Me.TXT_DIAMETRO_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DIAMETRO_UE.Location = New System.Drawing.Point(319, 39)
        Me.TXT_DIAMETRO_UE.MaxLength = 50
        Me.TXT_DIAMETRO_UE.Name = "TXT_DIAMETRO_UE"
        Me.TXT_DIAMETRO_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_DIAMETRO_UE.TabIndex = 4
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
        'TXT_ZOPTICA_UE
        '
        Me.TXT_ZOPTICA_UE.AcceptsTab = True
        Me.TXT_ZOPTICA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ZOPTICA_UE.Location = New System.Drawing.Point(394, 39)
        Me.TXT_ZOPTICA_UE.MaxLength = 50
        Me.TXT_ZOPTICA_UE.Name = "TXT_ZOPTICA_UE"
        Me.TXT_ZOPTICA_UE.Size = New System.Drawing.Size(71, 23)
        Me.TXT_ZOPTICA_UE.TabIndex = 5
        '
        'TXT_EJE_UE
        '
        Me.TXT_EJE_UE.AcceptsTab = True
        Me.TXT_EJE_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJE_UE.Location = New System.Drawing.Point(243, 39)
        Me.TXT_EJE_UE.MaxLength = 50
        Me.TXT_EJE_UE.Name = "TXT_EJE_UE"
        Me.TXT_EJE_UE.Size = New System.Drawing.Size(70, 23)
        Me.TXT_EJE_UE.TabIndex = 3
        '
        'TXT_ADICION_UE
        '
        Me.TXT_ADICION_UE.AcceptsTab = True
        Me.TXT_ADICION_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ADICION_UE.Location = New System.Drawing.Point(472, 39)
        Me.TXT_ADICION_UE.MaxLength = 50
        Me.TXT_ADICION_UE.Name = "TXT_ADICION_UE"
        Me.TXT_ADICION_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ADICION_UE.TabIndex = 6
        '
        'TXT_CILINDRO_UE
        '
        Me.TXT_CILINDRO_UE.AcceptsTab = True
        Me.TXT_CILINDRO_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CILINDRO_UE.Location = New System.Drawing.Point(168, 39)
        Me.TXT_CILINDRO_UE.MaxLength = 50
        Me.TXT_CILINDRO_UE.Name = "TXT_CILINDRO_UE"
        Me.TXT_CILINDRO_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_CILINDRO_UE.TabIndex = 2
        '
        'TXT_ESFERA_UE
        '
        Me.TXT_ESFERA_UE.AcceptsTab = True
        Me.TXT_ESFERA_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFERA_UE.Location = New System.Drawing.Point(91, 39)
        Me.TXT_ESFERA_UE.MaxLength = 50
        Me.TXT_ESFERA_UE.Name = "TXT_ESFERA_UE"
        Me.TXT_ESFERA_UE.Size = New System.Drawing.Size(71, 23)
        Me.TXT_ESFERA_UE.TabIndex = 1
        '
        'TXT_RADIO_UE
        '
        Me.TXT_RADIO_UE.AcceptsTab = True
        Me.TXT_RADIO_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RADIO_UE.Location = New System.Drawing.Point(17, 39)
        Me.TXT_RADIO_UE.MaxLength = 50
        Me.TXT_RADIO_UE.Name = "TXT_RADIO_UE"
        Me.TXT_RADIO_UE.Size = New System.Drawing.Size(69, 23)
        Me.TXT_RADIO_UE.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TXT_DIAMETRO_UD)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.TXT_RADIO_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_AV_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_ESFERA_UD)
        Me.GroupBox2.Controls.Add(Me.TXT_CILINDRO_UD)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TXT_EJE_UD)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.TXT_ADICION_UD)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TXT_ZOPTICA_UD)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 141)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(666, 72)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ojo Derecho"
        '
        'TXT_DIAMETRO_UD
        '
        Me.TXT_DIAMETRO_UD.AcceptsTab = True
        Me.TXT_DIAMETRO_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DIAMETRO_UD.Location = New System.Drawing.Point(320, 38)
        Me.TXT_DIAMETRO_UD.MaxLength = 50
        Me.TXT_DIAMETRO_UD.Name = "TXT_DIAMETRO_UD"
        Me.TXT_DIAMETRO_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_DIAMETRO_UD.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label42.Location = New System.Drawing.Point(317, 19)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 16)
        Me.Label42.TabIndex = 637
        Me.Label42.Text = "Diametro"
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
        'TXT_RADIO_UD
        '
        Me.TXT_RADIO_UD.AcceptsTab = True
        Me.TXT_RADIO_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_RADIO_UD.Location = New System.Drawing.Point(17, 38)
        Me.TXT_RADIO_UD.MaxLength = 50
        Me.TXT_RADIO_UD.Name = "TXT_RADIO_UD"
        Me.TXT_RADIO_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_RADIO_UD.TabIndex = 0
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
        'TXT_ESFERA_UD
        '
        Me.TXT_ESFERA_UD.AcceptsTab = True
        Me.TXT_ESFERA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ESFERA_UD.Location = New System.Drawing.Point(92, 38)
        Me.TXT_ESFERA_UD.MaxLength = 50
        Me.TXT_ESFERA_UD.Name = "TXT_ESFERA_UD"
        Me.TXT_ESFERA_UD.Size = New System.Drawing.Size(71, 23)
        Me.TXT_ESFERA_UD.TabIndex = 1
        '
        'TXT_CILINDRO_UD
        '
        Me.TXT_CILINDRO_UD.AcceptsTab = True
        Me.TXT_CILINDRO_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_CILINDRO_UD.Location = New System.Drawing.Point(169, 38)
        Me.TXT_CILINDRO_UD.MaxLength = 50
        Me.TXT_CILINDRO_UD.Name = "TXT_CILINDRO_UD"
        Me.TXT_CILINDRO_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_CILINDRO_UD.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label17.Location = New System.Drawing.Point(474, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 16)
        Me.Label17.TabIndex = 635
        Me.Label17.Text = "Adición"
        '
        'TXT_EJE_UD
        '
        Me.TXT_EJE_UD.AcceptsTab = True
        Me.TXT_EJE_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJE_UD.Location = New System.Drawing.Point(244, 38)
        Me.TXT_EJE_UD.MaxLength = 50
        Me.TXT_EJE_UD.Name = "TXT_EJE_UD"
        Me.TXT_EJE_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_EJE_UD.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label18.Location = New System.Drawing.Point(392, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 16)
        Me.Label18.TabIndex = 634
        Me.Label18.Text = "Z. Optica"
        '
        'TXT_ADICION_UD
        '
        Me.TXT_ADICION_UD.AcceptsTab = True
        Me.TXT_ADICION_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ADICION_UD.Location = New System.Drawing.Point(473, 38)
        Me.TXT_ADICION_UD.MaxLength = 50
        Me.TXT_ADICION_UD.Name = "TXT_ADICION_UD"
        Me.TXT_ADICION_UD.Size = New System.Drawing.Size(69, 23)
        Me.TXT_ADICION_UD.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label19.Location = New System.Drawing.Point(241, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 16)
        Me.Label19.TabIndex = 633
        Me.Label19.Text = "Eje"
        '
        'TXT_ZOPTICA_UD
        '
        Me.TXT_ZOPTICA_UD.AcceptsTab = True
        Me.TXT_ZOPTICA_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_ZOPTICA_UD.Location = New System.Drawing.Point(395, 38)
        Me.TXT_ZOPTICA_UD.MaxLength = 50
        Me.TXT_ZOPTICA_UD.Name = "TXT_ZOPTICA_UD"
        Me.TXT_ZOPTICA_UD.Size = New System.Drawing.Size(71, 23)
        Me.TXT_ZOPTICA_UD.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label20.Location = New System.Drawing.Point(166, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 16)
        Me.Label20.TabIndex = 632
        Me.Label20.Text = "Cilindro"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label22.Location = New System.Drawing.Point(14, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 16)
        Me.Label22.TabIndex = 630
        Me.Label22.Text = "Radio"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label21.Location = New System.Drawing.Point(89, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 16)
        Me.Label21.TabIndex = 631
        Me.Label21.Text = "Esfera"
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.TXT_DPT1_UE)
        Me.GroupBox3.Controls.Add(Me.TXT_DPT2_UE)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.TXT_DPT1_UD)
        Me.GroupBox3.Controls.Add(Me.TXT_DPT2_UD)
        Me.GroupBox3.Controls.Add(Me.TXT_EJEL_UE)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.TXT_MM1_UE)
        Me.GroupBox3.Controls.Add(Me.TXT_MM2_UE)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.TXT_MM1_UD)
        Me.GroupBox3.Controls.Add(Me.TXT_MM2_UD)
        Me.GroupBox3.Controls.Add(Me.TXT_EJEL_UD)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox3.Location = New System.Drawing.Point(13, 297)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(555, 92)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Queratrometría"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label36.Location = New System.Drawing.Point(12, 59)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 16)
        Me.Label36.TabIndex = 648
        Me.Label36.Text = "O.I."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label35.Location = New System.Drawing.Point(12, 34)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 16)
        Me.Label35.TabIndex = 647
        Me.Label35.Text = "O.D."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label31.Location = New System.Drawing.Point(418, 10)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 16)
        Me.Label31.TabIndex = 646
        Me.Label31.Text = "Dioptrias"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label28.Location = New System.Drawing.Point(443, 63)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 16)
        Me.Label28.TabIndex = 645
        Me.Label28.Text = "/"
        '
        'TXT_DPT1_UE
        '
        Me.TXT_DPT1_UE.AcceptsTab = True
        Me.TXT_DPT1_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DPT1_UE.Location = New System.Drawing.Point(355, 61)
        Me.TXT_DPT1_UE.MaxLength = 50
        Me.TXT_DPT1_UE.Name = "TXT_DPT1_UE"
        Me.TXT_DPT1_UE.Size = New System.Drawing.Size(82, 23)
        Me.TXT_DPT1_UE.TabIndex = 8
        '
        'TXT_DPT2_UE
        '
        Me.TXT_DPT2_UE.AcceptsTab = True
        Me.TXT_DPT2_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DPT2_UE.Location = New System.Drawing.Point(461, 61)
        Me.TXT_DPT2_UE.MaxLength = 50
        Me.TXT_DPT2_UE.Name = "TXT_DPT2_UE"
        Me.TXT_DPT2_UE.Size = New System.Drawing.Size(84, 23)
        Me.TXT_DPT2_UE.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label29.Location = New System.Drawing.Point(443, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 16)
        Me.Label29.TabIndex = 642
        Me.Label29.Text = "/"
        '
        'TXT_DPT1_UD
        '
        Me.TXT_DPT1_UD.AcceptsTab = True
        Me.TXT_DPT1_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DPT1_UD.Location = New System.Drawing.Point(355, 30)
        Me.TXT_DPT1_UD.MaxLength = 50
        Me.TXT_DPT1_UD.Name = "TXT_DPT1_UD"
        Me.TXT_DPT1_UD.Size = New System.Drawing.Size(82, 23)
        Me.TXT_DPT1_UD.TabIndex = 3
        '
        'TXT_DPT2_UD
        '
        Me.TXT_DPT2_UD.AcceptsTab = True
        Me.TXT_DPT2_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_DPT2_UD.Location = New System.Drawing.Point(461, 30)
        Me.TXT_DPT2_UD.MaxLength = 50
        Me.TXT_DPT2_UD.Name = "TXT_DPT2_UD"
        Me.TXT_DPT2_UD.Size = New System.Drawing.Size(84, 23)
        Me.TXT_DPT2_UD.TabIndex = 4
        '
        'TXT_EJEL_UE
        '
        Me.TXT_EJEL_UE.AcceptsTab = True
        Me.TXT_EJEL_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJEL_UE.Location = New System.Drawing.Point(257, 61)
        Me.TXT_EJEL_UE.MaxLength = 50
        Me.TXT_EJEL_UE.Name = "TXT_EJEL_UE"
        Me.TXT_EJEL_UE.Size = New System.Drawing.Size(82, 23)
        Me.TXT_EJEL_UE.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label27.Location = New System.Drawing.Point(137, 61)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 16)
        Me.Label27.TabIndex = 638
        Me.Label27.Text = "/"
        '
        'TXT_MM1_UE
        '
        Me.TXT_MM1_UE.AcceptsTab = True
        Me.TXT_MM1_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MM1_UE.Location = New System.Drawing.Point(49, 59)
        Me.TXT_MM1_UE.MaxLength = 50
        Me.TXT_MM1_UE.Name = "TXT_MM1_UE"
        Me.TXT_MM1_UE.Size = New System.Drawing.Size(82, 23)
        Me.TXT_MM1_UE.TabIndex = 5
        '
        'TXT_MM2_UE
        '
        Me.TXT_MM2_UE.AcceptsTab = True
        Me.TXT_MM2_UE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MM2_UE.Location = New System.Drawing.Point(155, 59)
        Me.TXT_MM2_UE.MaxLength = 50
        Me.TXT_MM2_UE.Name = "TXT_MM2_UE"
        Me.TXT_MM2_UE.Size = New System.Drawing.Size(84, 23)
        Me.TXT_MM2_UE.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label26.Location = New System.Drawing.Point(137, 32)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 16)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "/"
        '
        'TXT_MM1_UD
        '
        Me.TXT_MM1_UD.AcceptsTab = True
        Me.TXT_MM1_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MM1_UD.Location = New System.Drawing.Point(49, 30)
        Me.TXT_MM1_UD.MaxLength = 50
        Me.TXT_MM1_UD.Name = "TXT_MM1_UD"
        Me.TXT_MM1_UD.Size = New System.Drawing.Size(82, 23)
        Me.TXT_MM1_UD.TabIndex = 0
        '
        'TXT_MM2_UD
        '
        Me.TXT_MM2_UD.AcceptsTab = True
        Me.TXT_MM2_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_MM2_UD.Location = New System.Drawing.Point(155, 30)
        Me.TXT_MM2_UD.MaxLength = 50
        Me.TXT_MM2_UD.Name = "TXT_MM2_UD"
        Me.TXT_MM2_UD.Size = New System.Drawing.Size(84, 23)
        Me.TXT_MM2_UD.TabIndex = 1
        '
        'TXT_EJEL_UD
        '
        Me.TXT_EJEL_UD.AcceptsTab = True
        Me.TXT_EJEL_UD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_EJEL_UD.Location = New System.Drawing.Point(257, 30)
        Me.TXT_EJEL_UD.MaxLength = 50
        Me.TXT_EJEL_UD.Name = "TXT_EJEL_UD"
        Me.TXT_EJEL_UD.Size = New System.Drawing.Size(82, 23)
        Me.TXT_EJEL_UD.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label30.Location = New System.Drawing.Point(278, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 16)
        Me.Label30.TabIndex = 632
        Me.Label30.Text = "Eje"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label32.Location = New System.Drawing.Point(127, 11)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 16)
        Me.Label32.TabIndex = 631
        Me.Label32.Text = "MM"
        '
        'TXT_OBSERVACIONES
        '
        Me.TXT_OBSERVACIONES.AcceptsTab = True
        Me.TXT_OBSERVACIONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_OBSERVACIONES.Location = New System.Drawing.Point(13, 417)
        Me.TXT_OBSERVACIONES.MaxLength = 0
        Me.TXT_OBSERVACIONES.Multiline = True
        Me.TXT_OBSERVACIONES.Name = "TXT_OBSERVACIONES"
        Me.TXT_OBSERVACIONES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_OBSERVACIONES.Size = New System.Drawing.Size(663, 98)
        Me.TXT_OBSERVACIONES.TabIndex = 24
        '
        'CMB_EMPLEADO
        '
        Me.CMB_EMPLEADO.FormattingEnabled = True
        Me.CMB_EMPLEADO.Location = New System.Drawing.Point(13, 114)
        Me.CMB_EMPLEADO.Name = "CMB_EMPLEADO"
        Me.CMB_EMPLEADO.Size = New System.Drawing.Size(78, 21)
        Me.CMB_EMPLEADO.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label34.Location = New System.Drawing.Point(15, 97)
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
        Me.PNL_IO.Location = New System.Drawing.Point(582, 308)
        Me.PNL_IO.Name = "PNL_IO"
        Me.PNL_IO.Size = New System.Drawing.Size(94, 81)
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
        Me.Label44.Location = New System.Drawing.Point(15, 398)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(52, 16)
        Me.Label44.TabIndex = 663
        Me.Label44.Text = "Notas:"
        '
        'FRM_CLIENTES_lentillas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(689, 527)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.PNL_IO)
        Me.Controls.Add(Me.CMB_EMPLEADO)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TXT_OBSERVACIONES)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_FECHA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CLIENTES_lentillas"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes Lentillas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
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
  Friend WithEvents TXT_ZOPTICA_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_EJE_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_ADICION_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_CILINDRO_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_ESFERA_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_RADIO_UE As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents TXT_RADIO_UD As System.Windows.Forms.TextBox
  Friend WithEvents TXT_ESFERA_UD As System.Windows.Forms.TextBox
  Friend WithEvents TXT_CILINDRO_UD As System.Windows.Forms.TextBox
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents TXT_EJE_UD As System.Windows.Forms.TextBox
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents TXT_ADICION_UD As System.Windows.Forms.TextBox
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents TXT_ZOPTICA_UD As System.Windows.Forms.TextBox
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents TXT_AV_UE As System.Windows.Forms.TextBox
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents TXT_AV_UD As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents TXT_DPT1_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_DPT2_UE As System.Windows.Forms.TextBox
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents TXT_DPT1_UD As System.Windows.Forms.TextBox
  Friend WithEvents TXT_DPT2_UD As System.Windows.Forms.TextBox
  Friend WithEvents TXT_EJEL_UE As System.Windows.Forms.TextBox
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents TXT_MM1_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_MM2_UE As System.Windows.Forms.TextBox
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents TXT_MM1_UD As System.Windows.Forms.TextBox
  Friend WithEvents TXT_MM2_UD As System.Windows.Forms.TextBox
  Friend WithEvents TXT_EJEL_UD As System.Windows.Forms.TextBox
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents TXT_OBSERVACIONES As System.Windows.Forms.TextBox
  Friend WithEvents CMB_EMPLEADO As System.Windows.Forms.ComboBox
  Friend WithEvents Label34 As System.Windows.Forms.Label
  Friend WithEvents Label36 As System.Windows.Forms.Label
  Friend WithEvents Label35 As System.Windows.Forms.Label
  Friend WithEvents TXT_DIAMETRO_UE As System.Windows.Forms.TextBox
  Friend WithEvents TXT_DIAMETRO_UD As System.Windows.Forms.TextBox
  Friend WithEvents Label42 As System.Windows.Forms.Label
  Friend WithEvents PNL_IO As System.Windows.Forms.Panel
  Friend WithEvents RB_AJENA As System.Windows.Forms.RadioButton
  Friend WithEvents RB_PROPIA As System.Windows.Forms.RadioButton
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents Label44 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
