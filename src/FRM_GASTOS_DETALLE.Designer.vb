<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_GASTOS_DETALLE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TST_BOTONERA = New System.Windows.Forms.ToolStrip
        Me.CMD_SALIR = New System.Windows.Forms.ToolStripButton
        Me.CMD_GUARDAR = New System.Windows.Forms.ToolStripButton
        Me.CMD_ELIMINAR = New System.Windows.Forms.ToolStripButton
        Me.LBL_FECHA = New System.Windows.Forms.Label
        Me.DTP_FECHA = New System.Windows.Forms.DateTimePicker
        Me.LBL_DESCRIPCION = New System.Windows.Forms.Label
        Me.TXT_DESCRIPCION = New System.Windows.Forms.TextBox
        Me.RB_INGRESO = New System.Windows.Forms.RadioButton
        Me.RB_GASTO = New System.Windows.Forms.RadioButton
        Me.LBL_IMPORTE = New System.Windows.Forms.Label
        Me.TXT_IMPORTE = New System.Windows.Forms.TextBox
        Me.LBL_FPAGO = New System.Windows.Forms.Label
        Me.CMB_FPAGO = New System.Windows.Forms.ComboBox
        Me.TST_BOTONERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'TST_BOTONERA
        '
        Me.TST_BOTONERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMD_SALIR, Me.CMD_GUARDAR, Me.CMD_ELIMINAR})
        Me.TST_BOTONERA.Name = "TST_BOTONERA"
        Me.CMD_SALIR.Name = "CMD_SALIR"
        Me.CMD_SALIR.Text = "Salir"
        Me.CMD_GUARDAR.Name = "CMD_GUARDAR"
        Me.CMD_GUARDAR.Text = "Guardar"
        Me.CMD_ELIMINAR.Name = "CMD_ELIMINAR"
        Me.CMD_ELIMINAR.Text = "Eliminar"
        '
        'Etiquetas y campos
        '
        Me.LBL_FECHA.AutoSize = True
        Me.LBL_FECHA.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_FECHA.Location = New System.Drawing.Point(12, 45)
        Me.LBL_FECHA.Text = "Fecha:"
        Me.DTP_FECHA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_FECHA.Location = New System.Drawing.Point(110, 42)
        Me.DTP_FECHA.Name = "DTP_FECHA"
        Me.DTP_FECHA.Size = New System.Drawing.Size(110, 20)
        Me.LBL_DESCRIPCION.AutoSize = True
        Me.LBL_DESCRIPCION.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_DESCRIPCION.Location = New System.Drawing.Point(12, 75)
        Me.LBL_DESCRIPCION.Text = "Descripción:"
        Me.TXT_DESCRIPCION.Location = New System.Drawing.Point(110, 72)
        Me.TXT_DESCRIPCION.MaxLength = 255
        Me.TXT_DESCRIPCION.Name = "TXT_DESCRIPCION"
        Me.TXT_DESCRIPCION.Size = New System.Drawing.Size(330, 20)
        Me.RB_INGRESO.AutoSize = True
        Me.RB_INGRESO.Location = New System.Drawing.Point(110, 102)
        Me.RB_INGRESO.Name = "RB_INGRESO"
        Me.RB_INGRESO.Text = "Ingreso"
        Me.RB_GASTO.AutoSize = True
        Me.RB_GASTO.Location = New System.Drawing.Point(200, 102)
        Me.RB_GASTO.Name = "RB_GASTO"
        Me.RB_GASTO.Text = "Gasto"
        Me.LBL_IMPORTE.AutoSize = True
        Me.LBL_IMPORTE.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_IMPORTE.Location = New System.Drawing.Point(12, 135)
        Me.LBL_IMPORTE.Text = "Importe:"
        Me.TXT_IMPORTE.Location = New System.Drawing.Point(110, 132)
        Me.TXT_IMPORTE.Name = "TXT_IMPORTE"
        Me.TXT_IMPORTE.Size = New System.Drawing.Size(110, 20)
        Me.TXT_IMPORTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LBL_FPAGO.AutoSize = True
        Me.LBL_FPAGO.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_FPAGO.Location = New System.Drawing.Point(12, 165)
        Me.LBL_FPAGO.Text = "Forma de pago:"
        Me.CMB_FPAGO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_FPAGO.Location = New System.Drawing.Point(110, 162)
        Me.CMB_FPAGO.Name = "CMB_FPAGO"
        Me.CMB_FPAGO.Size = New System.Drawing.Size(200, 21)
        '
        'FRM_GASTOS_DETALLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Ivory
        Me.ClientSize = New System.Drawing.Size(460, 200)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TST_BOTONERA, Me.LBL_FECHA, Me.DTP_FECHA, Me.LBL_DESCRIPCION, Me.TXT_DESCRIPCION, Me.RB_INGRESO, Me.RB_GASTO, Me.LBL_IMPORTE, Me.TXT_IMPORTE, Me.LBL_FPAGO, Me.CMB_FPAGO})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_GASTOS_DETALLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "INGRESO / GASTO"
        Me.TST_BOTONERA.ResumeLayout(False)
        Me.TST_BOTONERA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TST_BOTONERA As System.Windows.Forms.ToolStrip
    Friend WithEvents CMD_SALIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_GUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMD_ELIMINAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents LBL_FECHA As System.Windows.Forms.Label
    Friend WithEvents DTP_FECHA As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DESCRIPCION As System.Windows.Forms.Label
    Friend WithEvents TXT_DESCRIPCION As System.Windows.Forms.TextBox
    Friend WithEvents RB_INGRESO As System.Windows.Forms.RadioButton
    Friend WithEvents RB_GASTO As System.Windows.Forms.RadioButton
    Friend WithEvents LBL_IMPORTE As System.Windows.Forms.Label
    Friend WithEvents TXT_IMPORTE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_FPAGO As System.Windows.Forms.Label
    Friend WithEvents CMB_FPAGO As System.Windows.Forms.ComboBox
End Class
