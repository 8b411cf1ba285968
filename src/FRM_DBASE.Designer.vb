<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DBASE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_DBASE))
        Me.CMD_BUSCAR_REPORT = New System.Windows.Forms.Button()
        Me.CMD_BUSCAR_BD = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip()
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TXT_INFORMES = New System.Windows.Forms.TextBox()
        Me.TXT_BASE_DATOS = New System.Windows.Forms.TextBox()
        Me.DLG_RUTAS = New System.Windows.Forms.OpenFileDialog()
        Me.DLG_INFORMES = New System.Windows.Forms.FolderBrowserDialog()
        Me.TXT_BACKUP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CMD_BUSCAR_BACKUP = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'CMD_BUSCAR_REPORT
        '
        Me.CMD_BUSCAR_REPORT.BackColor = System.Drawing.Color.Transparent
        Me.CMD_BUSCAR_REPORT.BackgroundImage = CType(resources.GetObject("CMD_BUSCAR_REPORT.BackgroundImage"), System.Drawing.Image)
        Me.CMD_BUSCAR_REPORT.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR_REPORT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR_REPORT.Image = CType(resources.GetObject("CMD_BUSCAR_REPORT.Image"), System.Drawing.Image)
        Me.CMD_BUSCAR_REPORT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR_REPORT.Location = New System.Drawing.Point(431, 153)
        Me.CMD_BUSCAR_REPORT.Name = "CMD_BUSCAR_REPORT"
        Me.CMD_BUSCAR_REPORT.Size = New System.Drawing.Size(95, 23)
        Me.CMD_BUSCAR_REPORT.TabIndex = 3
        Me.CMD_BUSCAR_REPORT.TabStop = False
        Me.CMD_BUSCAR_REPORT.Text = "Buscar"
        Me.CMD_BUSCAR_REPORT.UseVisualStyleBackColor = False
        '
        'CMD_BUSCAR_BD
        '
        Me.CMD_BUSCAR_BD.BackColor = System.Drawing.Color.Transparent
        Me.CMD_BUSCAR_BD.BackgroundImage = CType(resources.GetObject("CMD_BUSCAR_BD.BackgroundImage"), System.Drawing.Image)
        Me.CMD_BUSCAR_BD.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR_BD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR_BD.Image = CType(resources.GetObject("CMD_BUSCAR_BD.Image"), System.Drawing.Image)
        Me.CMD_BUSCAR_BD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR_BD.Location = New System.Drawing.Point(431, 102)
        Me.CMD_BUSCAR_BD.Name = "CMD_BUSCAR_BD"
        Me.CMD_BUSCAR_BD.Size = New System.Drawing.Size(95, 23)
        Me.CMD_BUSCAR_BD.TabIndex = 2
        Me.CMD_BUSCAR_BD.TabStop = False
        Me.CMD_BUSCAR_BD.Text = "Buscar"
        Me.CMD_BUSCAR_BD.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.PowderBlue
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.TextBox2.Location = New System.Drawing.Point(12, 58)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(354, 19)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "Configure las rutas de su aplicación"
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
        Me.TST_BOTONERA.Size = New System.Drawing.Size(552, 43)
        Me.TST_BOTONERA.TabIndex = 4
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
        Me.ToolStripLabel4.Size = New System.Drawing.Size(161, 40)
        Me.ToolStripLabel4.Text = "Utilice las opciones del menu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(10, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(307, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Introduzca la ruta de la carpeta de informes:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(10, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Introduzca la ruta de la base de datos:"
        '
        'TXT_INFORMES
        '
        Me.TXT_INFORMES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_INFORMES.Location = New System.Drawing.Point(13, 153)
        Me.TXT_INFORMES.MaxLength = 255
        Me.TXT_INFORMES.Name = "TXT_INFORMES"
        Me.TXT_INFORMES.Size = New System.Drawing.Size(396, 20)
        Me.TXT_INFORMES.TabIndex = 1
        '
        'TXT_BASE_DATOS
        '
        Me.TXT_BASE_DATOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BASE_DATOS.Location = New System.Drawing.Point(12, 105)
        Me.TXT_BASE_DATOS.MaxLength = 255
        Me.TXT_BASE_DATOS.Name = "TXT_BASE_DATOS"
        Me.TXT_BASE_DATOS.Size = New System.Drawing.Size(397, 20)
        Me.TXT_BASE_DATOS.TabIndex = 0
        '
        'DLG_RUTAS
        '
        Me.DLG_RUTAS.FileName = "OpenFileDialog1"
        '
        'DLG_INFORMES
        '
        Me.DLG_INFORMES.Description = "Seleccione la carpeta donde se guardaran los informes"
        Me.DLG_INFORMES.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'TXT_BACKUP
        '
        Me.TXT_BACKUP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXT_BACKUP.Location = New System.Drawing.Point(13, 200)
        Me.TXT_BACKUP.MaxLength = 255
        Me.TXT_BACKUP.Name = "TXT_BACKUP"
        Me.TXT_BACKUP.Size = New System.Drawing.Size(396, 20)
        Me.TXT_BACKUP.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(12, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(318, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Introduzca la ruta de las copias de seguridad: "
        '
        'CMD_BUSCAR_BACKUP
        '
        Me.CMD_BUSCAR_BACKUP.BackColor = System.Drawing.Color.Transparent
        Me.CMD_BUSCAR_BACKUP.BackgroundImage = CType(resources.GetObject("CMD_BUSCAR_BACKUP.BackgroundImage"), System.Drawing.Image)
        Me.CMD_BUSCAR_BACKUP.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.CMD_BUSCAR_BACKUP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_BUSCAR_BACKUP.Image = CType(resources.GetObject("CMD_BUSCAR_BACKUP.Image"), System.Drawing.Image)
        Me.CMD_BUSCAR_BACKUP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_BUSCAR_BACKUP.Location = New System.Drawing.Point(431, 200)
        Me.CMD_BUSCAR_BACKUP.Name = "CMD_BUSCAR_BACKUP"
        Me.CMD_BUSCAR_BACKUP.Size = New System.Drawing.Size(95, 23)
        Me.CMD_BUSCAR_BACKUP.TabIndex = 10
        Me.CMD_BUSCAR_BACKUP.TabStop = False
        Me.CMD_BUSCAR_BACKUP.Text = "Buscar"
        Me.CMD_BUSCAR_BACKUP.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(9, 243)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(447, 32)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Para más información póngase en contacto con Ficticia Sistemas. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Teléf" & _
            "onos: 600000000 / 900000000 Email:contacto@ficticia.example"""
        '
        'FRM_DBASE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(552, 288)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CMD_BUSCAR_BACKUP)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXT_BACKUP)
        Me.Controls.Add(Me.CMD_BUSCAR_REPORT)
        Me.Controls.Add(Me.CMD_BUSCAR_BD)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TST_BOTONERA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_INFORMES)
        Me.Controls.Add(Me.TXT_BASE_DATOS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FRM_DBASE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuraciones"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CMD_BUSCAR_REPORT As System.Windows.Forms.Button
    Friend WithEvents CMD_BUSCAR_BD As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXT_INFORMES As System.Windows.Forms.TextBox
    Friend WithEvents TXT_BASE_DATOS As System.Windows.Forms.TextBox
    Friend WithEvents DLG_RUTAS As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DLG_INFORMES As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TXT_BACKUP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CMD_BUSCAR_BACKUP As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
