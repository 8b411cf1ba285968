Imports ERP_OPTICAS

''' <summary>Rutas (FRM_DBASE), salida con copia de seguridad y listados que piden fechas.</summary>
Public Class PruebasPrograma
    Inherits Programa

    ''' <summary>Contesta cada InputBox que se abra con la siguiente de RESPUESTAS.</summary>
    Private Shared Function ContestarEntradas(ByVal ParamArray RESPUESTAS() As String) As Timer
        ' The answers are used in the order given, one for each dialog that is found.
        Dim COLA As New Queue(Of String)(RESPUESTAS)
        ' A WinForms timer ticks through the UI message loop, so it still fires while a modal
        ' InputBox is running its own loop.
        Dim RELOJ As New Timer With {.Interval = 50}
        AddHandler RELOJ.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
                                       ' Only visible dialogs that have a default button and come
                                       ' from another assembly are answered, which leaves the
                                       ' application's own forms alone. Single throws unless the
                                       ' dialog holds exactly one TextBox. Once the queue is
                                       ' empty, nothing more is answered.
                                       If F.Visible AndAlso F.AcceptButton IsNot Nothing AndAlso F.GetType.Assembly IsNot GetType(FRM_MAIN).Assembly AndAlso COLA.Count > 0 Then
                                           F.Controls.OfType(Of TextBox).Single.Text = COLA.Dequeue
                                           F.AcceptButton.PerformClick()
                                       End If
                                   Next
                               End Sub
        ' The caller must Stop the returned timer, or it keeps answering dialogs in later code.
        RELOJ.Start()
        Return RELOJ
    End Function

    <Fact>
    Public Sub Salir_copia_la_base_y_borra_las_copias_de_15_dias_o_mas()
        ' The backup folder sits next to the test database, so pruning only touches files created
        ' here.
        RUTA_BACKUP = IO.Path.Combine(IO.Path.GetDirectoryName(STR_DBASE), "BACKUP")
        IO.Directory.CreateDirectory(RUTA_BACKUP)
        ' Each entry is name|age in days. The 20-day and 15-day .mdb files must be deleted, the
        ' 10-day one kept, and NOTAS.txt kept despite being 30 days old, so only .mdb copies are
        ' pruned.
        For Each DATO In {"BD_VIEJA.mdb|20", "BD_QUINCE.mdb|15", "BD_RECIENTE.mdb|10", "NOTAS.txt|30"}
            Dim P = DATO.Split("|"c)
            Dim ARCHIVO = IO.Path.Combine(RUTA_BACKUP, P(0))
            IO.File.WriteAllText(ARCHIVO, "")
            IO.File.SetLastWriteTime(ARCHIVO, Now.AddDays(-CInt(P(1))))
        Next
        ' La resolución que FRM_MAIN.Load guarda al arrancar.
        SaveSetting("ERP_OPTICAS", "DISPLAY", "RESOLUCIONH", Screen.PrimaryScreen.Bounds.Height.ToString())
        SaveSetting("ERP_OPTICAS", "DISPLAY", "RESOLUCIONV", Screen.PrimaryScreen.Bounds.Width.ToString())
        ' Application.Exit cierra los formularios desde otro hilo; su aviso de salida llega a la
        ' cola de este hilo y DoEvents lo retira antes del siguiente diálogo.
        Dim HILO As New Threading.Thread(Sub() SALIR_APLICACION(True))
        HILO.Start()
        ' Join waits until the exit has copied and pruned before the folder is listed.
        HILO.Join()
        Application.DoEvents()
        Dim QUEDAN = IO.Directory.GetFiles(RUTA_BACKUP).Select(Function(A) IO.Path.GetFileName(A)).ToList
        ' The expected copy is named BD plus the current time as yyyyMMdd_HHmm, with the .mdb
        ' extension.
        Dim COPIA = "BD" & Now.ToString("yyyyMMdd_HHmm") & ".mdb"
        Assert.Equal({"BD_RECIENTE.mdb", COPIA, "NOTAS.txt"}.OrderBy(Function(A) A), QUEDAN.OrderBy(Function(A) A))
        ' A copy the same length as the live database shows that the whole file was copied.
        Assert.Equal(New IO.FileInfo(STR_DBASE).Length, New IO.FileInfo(IO.Path.Combine(RUTA_BACKUP, COPIA)).Length)
    End Sub

    <Fact>
    Public Sub Sin_base_de_datos_se_abre_FRM_DBASE_y_al_guardar_conecta()
        ' The three stored paths are saved first, so the Finally block can put them back even if
        ' an assertion fails.
        Dim ANTERIOR = {GetSetting("ERP_OPTICAS", "GENERAL", "DBASE", ""), GetSetting("ERP_OPTICAS", "GENERAL", "REPORTS", ""), GetSetting("ERP_OPTICAS", "GENERAL", "BACKUP", "")}
        Dim CORRECTA = STR_DBASE
        Dim CARPETA = IO.Path.GetDirectoryName(STR_DBASE)
        ' Pointing at a missing file makes the first connection attempt fail.
        STR_DBASE = IO.Path.Combine(CARPETA, "NO_EXISTE.MDB")
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        Try
            ' The action runs when FRM_DBASE opens. It fills in the working database and folders
            ' and saves them.
            AlAbrir(Of FRM_DBASE)(Sub(D)
                                      D.TXT_BASE_DATOS.Text = CORRECTA
                                      D.TXT_INFORMES.Text = CARPETA
                                      D.TXT_BACKUP.Text = CARPETA
                                      Pulsar(D.CMD_GUARDAR)
                                  End Sub)
            ' Start-up reports exactly one connection failure, opens FRM_DBASE, and then connects
            ' with the saved path.
            F.FRM_MAIN.INICIAR_PROGRAMA()
            RELOJ.Stop()
            Assert.Equal({"NO SE HA PODIDO CONECTAR CON EL SERVIDOR ... "}, MENSAJES)
            Assert.Equal(CORRECTA, GetSetting("ERP_OPTICAS", "GENERAL", "DBASE", ""))
            Assert.Equal(CARPETA, GetSetting("ERP_OPTICAS", "GENERAL", "BACKUP", ""))
            Assert.Contains(CORRECTA, STR_CADENA_CONEXION)
            ' Once connected, FRM_PRINCIPAL is opened as an MDI child of FRM_MAIN.
            Assert.Same(F.FRM_MAIN, F.FRM_PRINCIPAL.MdiParent)
        Finally
            F.FRM_MAIN.Dispose()
            SaveSetting("ERP_OPTICAS", "GENERAL", "DBASE", ANTERIOR(0))
            SaveSetting("ERP_OPTICAS", "GENERAL", "REPORTS", ANTERIOR(1))
            SaveSetting("ERP_OPTICAS", "GENERAL", "BACKUP", ANTERIOR(2))
        End Try
    End Sub

    <Fact>
    Public Sub Listado_de_caja_pide_fechas_y_una_fecha_mala_da_su_mensaje()
        ' Dates are month-first literals: one invoice in March and one in April.
        For Each FILA In {"'00000001', #03/01/2026#, 2", "'00000002', #04/20/2026#, 2"}
            SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, TIPO, CLIENTE, FPAGO, DEUDA, ELIMINADO) VALUES (" & FILA & ", 1, 1, 0, 0)")
        Next
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        ' The first listing receives an impossible date, 31/02/2026, and stops with the message
        ' asserted below. The second listing uses the next two answers as the start and end dates.
        Dim ENTRADAS = ContestarEntradas("31/02/2026", "01/03/2026", "31/03/2026")
        F.FRM_REPORTS.IMPRIMIR_LISTADO_FECHAS("FACTURACIONA")
        F.FRM_REPORTS.IMPRIMIR_LISTADO_FECHAS("FACTURACIONA")
        RELOJ.Stop()
        ENTRADAS.Stop()
        Assert.Equal({"ERROR AL TRATAR LA FECHA PARA LA VALIDACIÓN."}, MENSAJES)
        ' Only the March invoice falls between 01/03/2026 and 31/03/2026, so the view returns one
        ' row.
        Assert.Equal(1, Vista("CS_REPORT_FACTURAS").Count)
        F.FRM_REPORTS.Dispose()
    End Sub

    <Fact>
    Public Sub Datos_de_la_empresa_se_comprueban_y_se_guardan()
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms
        Dim RELOJ = ContestarMensajes()
        ' The first save is refused because the email has no dot after the @. The second save
        ' succeeds. Exit is pressed only if saving has not already closed the form.
        AlAbrir(Of FRM_EMPRESA)(Sub(D)
                                    D.TXT_DOMICILIO.Text = "C/ MAYOR 1"
                                    D.TXT_MOVIL.Text = "600123456"
                                    D.TXT_EMAIL.Text = "optica@correo"
                                    Pulsar(D.CMD_GUARDAR)
                                    D.TXT_EMAIL.Text = "sol@correo.example"
                                    Pulsar(D.CMD_GUARDAR)
                                    If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                End Sub)
        F.FRM_EMPRESA.ShowDialog()
        RELOJ.Stop()
        F.FRM_MAIN.Dispose()
        Assert.Equal({"EL CAMPO EMAIL ES INCORRECTO"}, MENSAJES)
        ' The row is read with hyphens removed from the mobile and the email upper-cased, so the
        ' assertion holds whatever format was stored. ID_POBLACION reads 1.
        Assert.Equal("C/ MAYOR 1|600123456|SOL@CORREO.EXAMPLE|1", STR_SCALAR("SELECT DIRECCION || '|' || REPLACE(MOVIL, '-', '') || '|' || UPPER(EMAIL) || '|' || ID_POBLACION FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1"))
    End Sub
End Class
