<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_MAIN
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
        Me.components = New System.ComponentModel.Container
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_EMPRESA = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_CONFIGURACIONES = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_SALIR = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_LISTADO_PRECIOS = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MN_LISTADO_CAJA_A = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_LISTADO_CAJA_B = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_LISTADO_VENCIMIENTOS = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_COMISIONES_EMPLEADO = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.MN_RENDIMIENTO_EMPLEADOS = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_ANALISIS_NEGOCIO = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_MANUAL = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_VIDEOTUTORIALES = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_CONTACTAR = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel13 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel14 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel15 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel18 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel16 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel17 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel20 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel19 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CMD_DIETARIO = New System.Windows.Forms.ToolStripButton
        Me.CMD_CLIENTES = New System.Windows.Forms.ToolStripButton
        Me.CMD_PROVEEDORES = New System.Windows.Forms.ToolStripButton
        Me.CMD_PRECIOS = New System.Windows.Forms.ToolStripButton
        Me.CMD_PRESUPUESTOS = New System.Windows.Forms.ToolStripButton
        Me.CMD_FACTURAS = New System.Windows.Forms.ToolStripButton
        Me.CMD_VENCIMIENTOS = New System.Windows.Forms.ToolStripButton
        Me.CMD_GASTOS = New System.Windows.Forms.ToolStripButton
        Me.CMD_TOTAL_CAJA = New System.Windows.Forms.ToolStripButton
        Me.CMD_SMS = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.BW_INICIALIZAR = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Azure
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(80, 686)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(938, 22)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Azure
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(817, 17)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(106, 17)
        Me.ToolStripStatusLabel1.Text = "Version: 2011.11.01"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Azure
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ToolStripMenuItem1, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_EMPRESA, Me.MN_CONFIGURACIONES, Me.MN_SALIR})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'MN_EMPRESA
        '
        Me.MN_EMPRESA.Name = "MN_EMPRESA"
        Me.MN_EMPRESA.Size = New System.Drawing.Size(188, 22)
        Me.MN_EMPRESA.Text = "Datos de la empresa"
        '
        'MN_CONFIGURACIONES
        '
        Me.MN_CONFIGURACIONES.Name = "MN_CONFIGURACIONES"
        Me.MN_CONFIGURACIONES.Size = New System.Drawing.Size(188, 22)
        Me.MN_CONFIGURACIONES.Text = "Rutas de la aplicacion"
        '
        'MN_SALIR
        '
        Me.MN_SALIR.Name = "MN_SALIR"
        Me.MN_SALIR.Size = New System.Drawing.Size(188, 22)
        Me.MN_SALIR.Text = "Salir"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_LISTADO_PRECIOS, Me.ToolStripMenuItem2, Me.MN_LISTADO_CAJA_A, Me.MN_LISTADO_CAJA_B, Me.MN_LISTADO_VENCIMIENTOS, Me.MN_COMISIONES_EMPLEADO, Me.ToolStripMenuItem3, Me.MN_RENDIMIENTO_EMPLEADOS, Me.MN_ANALISIS_NEGOCIO})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(62, 20)
        Me.ToolStripMenuItem1.Text = "Listados"
        '
        'MN_LISTADO_PRECIOS
        '
        Me.MN_LISTADO_PRECIOS.Name = "MN_LISTADO_PRECIOS"
        Me.MN_LISTADO_PRECIOS.Size = New System.Drawing.Size(237, 22)
        Me.MN_LISTADO_PRECIOS.Text = "Listado de Precios"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(234, 6)
        '
        'MN_LISTADO_CAJA_A
        '
        Me.MN_LISTADO_CAJA_A.Name = "MN_LISTADO_CAJA_A"
        Me.MN_LISTADO_CAJA_A.Size = New System.Drawing.Size(237, 22)
        Me.MN_LISTADO_CAJA_A.Text = "Listado Tickets"
        '
        'MN_LISTADO_CAJA_B
        '
        Me.MN_LISTADO_CAJA_B.Name = "MN_LISTADO_CAJA_B"
        Me.MN_LISTADO_CAJA_B.Size = New System.Drawing.Size(237, 22)
        Me.MN_LISTADO_CAJA_B.Text = "Listado Facturas"
        '
        'MN_LISTADO_VENCIMIENTOS
        '
        Me.MN_LISTADO_VENCIMIENTOS.Name = "MN_LISTADO_VENCIMIENTOS"
        Me.MN_LISTADO_VENCIMIENTOS.Size = New System.Drawing.Size(237, 22)
        Me.MN_LISTADO_VENCIMIENTOS.Text = "Listado vencimientos"
        '
        'MN_COMISIONES_EMPLEADO
        '
        Me.MN_COMISIONES_EMPLEADO.Name = "MN_COMISIONES_EMPLEADO"
        Me.MN_COMISIONES_EMPLEADO.Size = New System.Drawing.Size(237, 22)
        Me.MN_COMISIONES_EMPLEADO.Text = "Facturacion por empleado"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(234, 6)
        '
        'MN_RENDIMIENTO_EMPLEADOS
        '
        Me.MN_RENDIMIENTO_EMPLEADOS.Name = "MN_RENDIMIENTO_EMPLEADOS"
        Me.MN_RENDIMIENTO_EMPLEADOS.Size = New System.Drawing.Size(237, 22)
        Me.MN_RENDIMIENTO_EMPLEADOS.Text = "Rendimiento de los empleados"
        '
        'MN_ANALISIS_NEGOCIO
        '
        Me.MN_ANALISIS_NEGOCIO.Name = "MN_ANALISIS_NEGOCIO"
        Me.MN_ANALISIS_NEGOCIO.Size = New System.Drawing.Size(237, 22)
        Me.MN_ANALISIS_NEGOCIO.Text = "Analisis de negocio"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MN_MANUAL, Me.MN_VIDEOTUTORIALES, Me.MN_CONTACTAR})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'MN_MANUAL
        '
        Me.MN_MANUAL.Name = "MN_MANUAL"
        Me.MN_MANUAL.Size = New System.Drawing.Size(159, 22)
        Me.MN_MANUAL.Text = "Manual"
        '
        'MN_VIDEOTUTORIALES
        '
        Me.MN_VIDEOTUTORIALES.Name = "MN_VIDEOTUTORIALES"
        Me.MN_VIDEOTUTORIALES.Size = New System.Drawing.Size(159, 22)
        Me.MN_VIDEOTUTORIALES.Text = "Video Tutoriales"
        '
        'MN_CONTACTAR
        '
        Me.MN_CONTACTAR.Name = "MN_CONTACTAR"
        Me.MN_CONTACTAR.Size = New System.Drawing.Size(159, 22)
        Me.MN_CONTACTAR.Text = "Contactar"
        '
        'ToolStripLabel12
        '
        Me.ToolStripLabel12.Name = "ToolStripLabel12"
        Me.ToolStripLabel12.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel12.Text = "Dietario"
        '
        'ToolStripLabel13
        '
        Me.ToolStripLabel13.Name = "ToolStripLabel13"
        Me.ToolStripLabel13.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel13.Text = "Clientes"
        '
        'ToolStripLabel14
        '
        Me.ToolStripLabel14.Name = "ToolStripLabel14"
        Me.ToolStripLabel14.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel14.Text = "Proveedores"
        '
        'ToolStripLabel15
        '
        Me.ToolStripLabel15.Name = "ToolStripLabel15"
        Me.ToolStripLabel15.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel15.Text = "Precios"
        '
        'ToolStripLabel18
        '
        Me.ToolStripLabel18.Name = "ToolStripLabel18"
        Me.ToolStripLabel18.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel18.Text = "Presupuestos"
        '
        'ToolStripLabel16
        '
        Me.ToolStripLabel16.Name = "ToolStripLabel16"
        Me.ToolStripLabel16.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel16.Text = "H. de Caja"
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        Me.ToolStripLabel11.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel11.Text = "Vencimientos"
        '
        'ToolStripLabel17
        '
        Me.ToolStripLabel17.Name = "ToolStripLabel17"
        Me.ToolStripLabel17.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel17.Text = "Movimientos"
        '
        'ToolStripLabel20
        '
        Me.ToolStripLabel20.Name = "ToolStripLabel20"
        Me.ToolStripLabel20.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel20.Text = "Total caja"
        '
        'ToolStripLabel19
        '
        Me.ToolStripLabel19.Name = "ToolStripLabel19"
        Me.ToolStripLabel19.Size = New System.Drawing.Size(77, 15)
        Me.ToolStripLabel19.Text = "SMS"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Azure
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_DIETARIO, Me.ToolStripLabel12, Me.CMD_CLIENTES, Me.ToolStripLabel13, Me.CMD_PROVEEDORES, Me.ToolStripLabel14, Me.CMD_PRECIOS, Me.ToolStripLabel15, Me.CMD_PRESUPUESTOS, Me.ToolStripLabel18, Me.CMD_FACTURAS, Me.ToolStripLabel16, Me.CMD_VENCIMIENTOS, Me.ToolStripLabel11, Me.CMD_GASTOS, Me.ToolStripLabel17, Me.CMD_TOTAL_CAJA, Me.ToolStripLabel20, Me.CMD_SMS, Me.ToolStripLabel19})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.MinimumSize = New System.Drawing.Size(80, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(80, 684)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "Gastos"
        '
        'CMD_DIETARIO
        '
        Me.CMD_DIETARIO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_DIETARIO.Image = My.Resources.Iconos.Calendario
        Me.CMD_DIETARIO.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_DIETARIO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_DIETARIO.Name = "CMD_DIETARIO"
        Me.CMD_DIETARIO.Size = New System.Drawing.Size(77, 44)
        Me.CMD_DIETARIO.Text = "Dietario"
        '
        'CMD_CLIENTES
        '
        Me.CMD_CLIENTES.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_CLIENTES.Image = My.Resources.Iconos.clientes
        Me.CMD_CLIENTES.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_CLIENTES.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_CLIENTES.Name = "CMD_CLIENTES"
        Me.CMD_CLIENTES.Size = New System.Drawing.Size(77, 44)
        Me.CMD_CLIENTES.Text = "Mantenimiento de clientes"
        '
        'CMD_PROVEEDORES
        '
        Me.CMD_PROVEEDORES.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_PROVEEDORES.Image = My.Resources.Iconos.proveedores
        Me.CMD_PROVEEDORES.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_PROVEEDORES.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PROVEEDORES.Name = "CMD_PROVEEDORES"
        Me.CMD_PROVEEDORES.Size = New System.Drawing.Size(77, 44)
        Me.CMD_PROVEEDORES.Text = "Mantenimiento de proveedores"
        '
        'CMD_PRECIOS
        '
        Me.CMD_PRECIOS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_PRECIOS.Image = My.Resources.Iconos.precios
        Me.CMD_PRECIOS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_PRECIOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PRECIOS.Name = "CMD_PRECIOS"
        Me.CMD_PRECIOS.Size = New System.Drawing.Size(77, 44)
        Me.CMD_PRECIOS.Text = "Referencias"
        '
        'CMD_PRESUPUESTOS
        '
        Me.CMD_PRESUPUESTOS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_PRESUPUESTOS.Image = My.Resources.Iconos._22_Presupuesto
        Me.CMD_PRESUPUESTOS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_PRESUPUESTOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_PRESUPUESTOS.Name = "CMD_PRESUPUESTOS"
        Me.CMD_PRESUPUESTOS.Size = New System.Drawing.Size(77, 44)
        Me.CMD_PRESUPUESTOS.Text = "Presupuestos"
        '
        'CMD_FACTURAS
        '
        Me.CMD_FACTURAS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_FACTURAS.Image = My.Resources.Iconos._40_Facturar2
        Me.CMD_FACTURAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_FACTURAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_FACTURAS.Name = "CMD_FACTURAS"
        Me.CMD_FACTURAS.Size = New System.Drawing.Size(77, 44)
        Me.CMD_FACTURAS.Text = "Facturas y tikets"
        '
        'CMD_VENCIMIENTOS
        '
        Me.CMD_VENCIMIENTOS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_VENCIMIENTOS.Image = My.Resources.Iconos.calendar_48x48
        Me.CMD_VENCIMIENTOS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_VENCIMIENTOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_VENCIMIENTOS.Name = "CMD_VENCIMIENTOS"
        Me.CMD_VENCIMIENTOS.Size = New System.Drawing.Size(77, 44)
        Me.CMD_VENCIMIENTOS.Text = "Vencimientos"
        '
        'CMD_GASTOS
        '
        Me.CMD_GASTOS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_GASTOS.Image = My.Resources.Iconos.monedas
        Me.CMD_GASTOS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_GASTOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_GASTOS.Name = "CMD_GASTOS"
        Me.CMD_GASTOS.Size = New System.Drawing.Size(77, 44)
        Me.CMD_GASTOS.Text = "Gastos"
        '
        'CMD_TOTAL_CAJA
        '
        Me.CMD_TOTAL_CAJA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_TOTAL_CAJA.Image = My.Resources.Iconos.calculadora_azul
        Me.CMD_TOTAL_CAJA.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_TOTAL_CAJA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_TOTAL_CAJA.Name = "CMD_TOTAL_CAJA"
        Me.CMD_TOTAL_CAJA.Size = New System.Drawing.Size(77, 44)
        Me.CMD_TOTAL_CAJA.Text = "Total de caja"
        '
        'CMD_SMS
        '
        Me.CMD_SMS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CMD_SMS.Image = My.Resources.Iconos._24_SMS
        Me.CMD_SMS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CMD_SMS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CMD_SMS.Name = "CMD_SMS"
        Me.CMD_SMS.Size = New System.Drawing.Size(77, 44)
        Me.CMD_SMS.Text = "Envío de SMS"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 23)
        '
        'BW_INICIALIZAR
        '
        Me.BW_INICIALIZAR.WorkerReportsProgress = True
        Me.BW_INICIALIZAR.WorkerSupportsCancellation = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'FRM_MAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 708)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 736)
        Me.MinimumSize = New System.Drawing.Size(1024, 736)
        Me.Name = "FRM_MAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pyme Manager Starter Edition para Ópticas"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_SALIR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_CONTACTAR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MN_EMPRESA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_LISTADO_CAJA_A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_LISTADO_CAJA_B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_LISTADO_VENCIMIENTOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_LISTADO_PRECIOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_COMISIONES_EMPLEADO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMD_DIETARIO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel12 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_CLIENTES As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel13 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_PROVEEDORES As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel14 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_PRECIOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel15 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_PRESUPUESTOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel18 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_FACTURAS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel16 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_VENCIMIENTOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel11 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_GASTOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel17 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_TOTAL_CAJA As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel20 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CMD_SMS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel19 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MN_ANALISIS_NEGOCIO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MN_MANUAL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BW_INICIALIZAR As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MN_CONFIGURACIONES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_RENDIMIENTO_EMPLEADOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MN_VIDEOTUTORIALES As System.Windows.Forms.ToolStripMenuItem

End Class
