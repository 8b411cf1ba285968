Option Strict On
Option Explicit On

Namespace My

    'El inicio de la aplicación: el marco de aplicación de Visual Basic abre FRM_MAIN.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ERP_OPTICAS.FRM_MAIN
            AddHandler Global.System.Windows.Forms.Application.Idle, AddressOf REACTIVAR_FORMULARIOS
        End Sub

        'Los formularios cierran sus diálogos con Dispose; en Mono eso deja deshabilitados los
        'formularios que ShowDialog deshabilitó. Sin ningún diálogo abierto, vuelven a habilitarse.
        Private Sub REACTIVAR_FORMULARIOS(ByVal sender As Object, ByVal e As Global.System.EventArgs)
            Dim FORMULARIOS = Global.System.Windows.Forms.Application.OpenForms.Cast(Of Global.System.Windows.Forms.Form)().ToList()
            If FORMULARIOS.Any(Function(F) F.Modal AndAlso F.Visible) Then Exit Sub
            For Each F In FORMULARIOS.Where(Function(X) Not X.Enabled)
                F.Enabled = True
            Next
        End Sub
    End Class
End Namespace
