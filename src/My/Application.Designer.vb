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
            AddHandler Global.System.Windows.Forms.Application.ThreadException, AddressOf ERROR_EN_PANTALLA
        End Sub

        'CARGAR_PANTALLA y los diálogos cierran con Dispose formularios cuyo código aún se ejecuta (el
        'doble clic de una rejilla, el bucle de un diálogo); Windows lo tolera y Mono, al volver a
        'ellos, lanza ObjectDisposedException, que aquí se ignora. Lo demás, como en Windows.
        Private Sub ERROR_EN_PANTALLA(ByVal sender As Object, ByVal e As Global.System.Threading.ThreadExceptionEventArgs)
            If TypeOf e.Exception Is Global.System.ObjectDisposedException Then Exit Sub
            If New Global.System.Windows.Forms.ThreadExceptionDialog(e.Exception).ShowDialog() = Global.System.Windows.Forms.DialogResult.Abort Then Global.System.Windows.Forms.Application.Exit()
        End Sub

        'Los formularios cierran sus diálogos con Dispose; en Mono eso deja deshabilitados los
        'formularios que ShowDialog deshabilitó. Con diálogos abiertos vuelve a habilitarse el último
        'abierto (el que queda delante); sin ninguno, todos.
        Private Sub REACTIVAR_FORMULARIOS(ByVal sender As Object, ByVal e As Global.System.EventArgs)
            Dim FORMULARIOS = Global.System.Windows.Forms.Application.OpenForms.Cast(Of Global.System.Windows.Forms.Form)().ToList()
            Dim DIALOGO = FORMULARIOS.LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
            If DIALOGO IsNot Nothing Then
                If Not DIALOGO.Enabled Then DIALOGO.Enabled = True
                Exit Sub
            End If
            For Each F In FORMULARIOS.Where(Function(X) Not X.Enabled)
                F.Enabled = True
            Next
        End Sub
    End Class
End Namespace
