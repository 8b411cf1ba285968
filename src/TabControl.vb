''' <summary>
''' The tab control of FRM_CLIENTES_DETALLE (TBL_CLIENTES): a plain Windows Forms TabControl.
''' </summary>
Public Class TabControl
    Inherits System.Windows.Forms.TabControl
End Class
