<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PRINCIPAL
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
        Me.LBL_CREDITO_SMS = New System.Windows.Forms.Label
        Me.TXT_CREDITO_SMS = New System.Windows.Forms.TextBox
        Me.TAB_PRINCIPAL = New System.Windows.Forms.TabControl
        Me.TP_CLIENTES = New System.Windows.Forms.TabPage
        Me.GRID_CLIENTES = New System.Windows.Forms.DataGridView
        Me.TP_REFERENCIAS = New System.Windows.Forms.TabPage
        Me.GRID_LINEAS = New System.Windows.Forms.DataGridView
        Me.TP_MENSAJES = New System.Windows.Forms.TabPage
        Me.WB_MENSAJES = New System.Windows.Forms.WebBrowser
        Me.TAB_PRINCIPAL.SuspendLayout()
        CType(Me.GRID_CLIENTES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_CREDITO_SMS
        '
        Me.LBL_CREDITO_SMS.AutoSize = True
        Me.LBL_CREDITO_SMS.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.LBL_CREDITO_SMS.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_CREDITO_SMS.Location = New System.Drawing.Point(12, 15)
        Me.LBL_CREDITO_SMS.Text = "Crédito SMS:"
        '
        'TXT_CREDITO_SMS
        '
        Me.TXT_CREDITO_SMS.Location = New System.Drawing.Point(120, 12)
        Me.TXT_CREDITO_SMS.Name = "TXT_CREDITO_SMS"
        Me.TXT_CREDITO_SMS.ReadOnly = True
        Me.TXT_CREDITO_SMS.Size = New System.Drawing.Size(80, 20)
        Me.TXT_CREDITO_SMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TAB_PRINCIPAL
        '
        Me.TAB_PRINCIPAL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TAB_PRINCIPAL.Controls.Add(Me.TP_CLIENTES)
        Me.TAB_PRINCIPAL.Controls.Add(Me.TP_REFERENCIAS)
        Me.TAB_PRINCIPAL.Controls.Add(Me.TP_MENSAJES)
        Me.TAB_PRINCIPAL.Location = New System.Drawing.Point(12, 45)
        Me.TAB_PRINCIPAL.Name = "TAB_PRINCIPAL"
        Me.TAB_PRINCIPAL.Size = New System.Drawing.Size(910, 600)
        '
        'TP_CLIENTES
        '
        Me.TP_CLIENTES.Controls.Add(Me.GRID_CLIENTES)
        Me.TP_CLIENTES.Name = "TP_CLIENTES"
        Me.TP_CLIENTES.Text = "Clientes"
        Me.GRID_CLIENTES.AllowUserToAddRows = False
        Me.GRID_CLIENTES.AllowUserToDeleteRows = False
        Me.GRID_CLIENTES.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_CLIENTES.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRID_CLIENTES.Name = "GRID_CLIENTES"
        Me.GRID_CLIENTES.ReadOnly = True
        Me.GRID_CLIENTES.RowHeadersVisible = False
        '
        'TP_REFERENCIAS
        '
        Me.TP_REFERENCIAS.Controls.Add(Me.GRID_LINEAS)
        Me.TP_REFERENCIAS.Name = "TP_REFERENCIAS"
        Me.TP_REFERENCIAS.Text = "Referencias"
        Me.GRID_LINEAS.AllowUserToAddRows = False
        Me.GRID_LINEAS.AllowUserToDeleteRows = False
        Me.GRID_LINEAS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GRID_LINEAS.BackgroundColor = System.Drawing.Color.Ivory
        Me.GRID_LINEAS.Columns.Add("ID", "ID")
        Me.GRID_LINEAS.Columns.Add("CODIGO", "CODIGO")
        Me.GRID_LINEAS.Columns.Add("DESCRIPCION", "DESCRIPCION")
        Me.GRID_LINEAS.Columns.Add("MARCA", "MARCA")
        Me.GRID_LINEAS.Columns.Add("PVP", "PVP")
        Me.GRID_LINEAS.Columns.Add("STOCK", "STOCK")
        Me.GRID_LINEAS.Columns("ID").Visible = False
        Me.GRID_LINEAS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRID_LINEAS.Name = "GRID_LINEAS"
        Me.GRID_LINEAS.ReadOnly = True
        Me.GRID_LINEAS.RowHeadersVisible = False
        '
        'TP_MENSAJES
        '
        Me.TP_MENSAJES.Controls.Add(Me.WB_MENSAJES)
        Me.TP_MENSAJES.Name = "TP_MENSAJES"
        Me.TP_MENSAJES.Text = "Mensajes"
        Me.WB_MENSAJES.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WB_MENSAJES.Name = "WB_MENSAJES"
        '
        'FRM_PRINCIPAL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Ivory
        Me.ClientSize = New System.Drawing.Size(934, 662)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Controls.Add(Me.LBL_CREDITO_SMS)
        Me.Controls.Add(Me.TXT_CREDITO_SMS)
        Me.Controls.Add(Me.TAB_PRINCIPAL)
        Me.Name = "FRM_PRINCIPAL"
        Me.Text = "INICIO"
        Me.TAB_PRINCIPAL.ResumeLayout(False)
        CType(Me.GRID_CLIENTES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRID_LINEAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LBL_CREDITO_SMS As System.Windows.Forms.Label
    Friend WithEvents TXT_CREDITO_SMS As System.Windows.Forms.TextBox
    Friend WithEvents TAB_PRINCIPAL As System.Windows.Forms.TabControl
    Friend WithEvents TP_CLIENTES As System.Windows.Forms.TabPage
    Friend WithEvents GRID_CLIENTES As System.Windows.Forms.DataGridView
    Friend WithEvents TP_REFERENCIAS As System.Windows.Forms.TabPage
    Friend WithEvents GRID_LINEAS As System.Windows.Forms.DataGridView
    Friend WithEvents TP_MENSAJES As System.Windows.Forms.TabPage
    Friend WithEvents WB_MENSAJES As System.Windows.Forms.WebBrowser
End Class
