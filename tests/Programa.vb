Imports ERP_OPTICAS

''' <summary>
''' Base de los tests: una copia nueva de BD.MDB conectada con CONEXION, y ayudas para contestar
''' los diálogos modales (Ficha, MsgBox) que la aplicación abre.
''' </summary>
<Collection("PROGRAMA")>
Public MustInherit Class Programa

    Protected Shared ReadOnly MENSAJES As New List(Of String)
    Private Shared UNIDO As Boolean

    Protected Sub New()
        ' Los manejadores que el inicio del programa (My.Application) añade a Windows Forms.
        If Not UNIDO Then
            UNIDO = True
            Dim APP As New Global.ERP_OPTICAS.My.MyApplication
            Dim M = Function(NOMBRE As String) GetType(Global.ERP_OPTICAS.My.MyApplication).GetMethod(NOMBRE, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            AddHandler Application.Idle, CType([Delegate].CreateDelegate(GetType(EventHandler), APP, M("REACTIVAR_FORMULARIOS")), EventHandler)
            AddHandler Application.ThreadException, CType([Delegate].CreateDelegate(GetType(Threading.ThreadExceptionEventHandler), APP, M("ERROR_EN_PANTALLA")), Threading.ThreadExceptionEventHandler)
        End If
        Dim CARPETA As String = IO.Path.Combine(IO.Path.GetTempPath(), "ERP_TEST_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(CARPETA)
        STR_DBASE = IO.Path.Combine(CARPETA, "BD.MDB")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BD.MDB"), STR_DBASE)
        Assert.True(CONEXION(STR_DBASE))
        SQL_QUERY("INSERT INTO TBL_DATOS_CONTROL (NOMBRE, NIF, EMPLEADOS, ACTIVIDAD, ID_POBLACION, EMAIL, ACTIVO) VALUES ('OPTICA PRUEBA', '12345678Z', 2, 1, 1, 'optica@correo.example', -1)")
        MENSAJES.Clear()
    End Sub

    ''' <summary>Cuando se abra el siguiente formulario modal, ejecuta ACCION sobre él.</summary>
    Protected Shared Sub AlAbrir(Of T As Form)(ByVal ACCION As Action(Of T))
        Dim RELOJ As New Timer With {.Interval = 50}
        AddHandler RELOJ.Tick, Sub()
                                   Dim FORMULARIO = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
                                   If FORMULARIO Is Nothing Then Exit Sub
                                   RELOJ.Stop()
                                   ACCION(FORMULARIO)
                               End Sub
        RELOJ.Start()
    End Sub

    ''' <summary>Cierra cada MsgBox que se abra contestando RESPUESTA y guarda su texto en MENSAJES.</summary>
    Protected Shared Function ContestarMensajes(Optional ByVal RESPUESTA As DialogResult = DialogResult.OK) As Timer
        Dim RELOJ As New Timer With {.Interval = 50}
        AddHandler RELOJ.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If F.GetType.Name = "MessageBoxForm" AndAlso F.Visible Then
                                           Dim CAMPO = F.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           MENSAJES.Add(If(CAMPO Is Nothing, F.Text, CStr(CAMPO.GetValue(F))))
                                           F.DialogResult = RESPUESTA
                                           F.Close()
                                       End If
                                   Next
                               End Sub
        RELOJ.Start()
        Return RELOJ
    End Function

    ''' <summary>Las filas que el visor de FRM_REPORTS muestra de TABLA, con la fórmula aplicada.</summary>
    Protected Shared Function Vista(ByVal TABLA As String) As DataView
        Dim VISOR = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_REPORTS.CRVISOR
        Dim PAGINA = VISOR.Controls.OfType(Of System.Windows.Forms.TabControl).Single.TabPages.Cast(Of TabPage).Single(Function(P) P.Text = TABLA)
        Return CType(PAGINA.Controls.OfType(Of DataGridView).Single.DataSource, DataView)
    End Function

    ''' <summary>Doble clic en la fila FILA de GRID.</summary>
    Protected Shared Sub DobleClic(ByVal GRID As DataGridView, ByVal FILA As Integer)
        GRID.CurrentCell = GRID.Rows(FILA).Cells.Cast(Of DataGridViewCell).First(Function(C) C.Visible)
        GetType(DataGridView).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(GRID, {EventArgs.Empty})
    End Sub

    ''' <summary>Suma, descuento, base, IVA y total guardados para LID, en ese orden.</summary>
    Protected Shared Function Totales(ByVal TABLA As String, ByVal CAMPO As String, ByVal LID As Long) As String
        Return String.Join(" ", {"SUMA", "DTO", "BASE_IMP", "IVA", "TOTAL"}.Select(Function(C) DBL_SCALAR("SELECT " & C & " FROM " & TABLA & " WHERE " & CAMPO & " = " & LID).ToString("0.00")))
    End Function

    Protected Shared Sub Pulsar(ByVal BOTON As Object)
        If TypeOf BOTON Is ToolStripItem Then CType(BOTON, ToolStripItem).PerformClick() Else CType(BOTON, Button).PerformClick()
    End Sub
End Class
