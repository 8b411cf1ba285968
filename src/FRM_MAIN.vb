Imports System.Drawing.Printing
Imports System.Data.OleDb

Public Class FRM_MAIN
    ''' <summary>
    ''' Scratch buffer for SQL text. BW_INICIALIZAR_DoWork and REGISTRO_IMAGINE both reuse it in
    ''' turn on the worker thread, and each overwrites it before building a new statement.
    ''' </summary>
    Dim SQL_FORM As String = ""

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' The base CreateParams is read before the window handle exists, and one extra bit
            ' (512) is ORed into the window class style, so every FRM_MAIN window is created with
            ' that style.
            Dim CPamras As System.Windows.Forms.CreateParams = MyBase.CreateParams
            CPamras.ClassStyle = CPamras.ClassStyle Or 512
            Return CPamras
        End Get
    End Property

    Private Sub FRM_MAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DT As String

        'obtengo y almaceno las resoluciones de este monitor
        SaveSetting("ERP_OPTICAS", "DISPLAY", "RESOLUCIONH", Screen.PrimaryScreen.Bounds.Height.ToString())
        ' The height is saved under RESOLUCIONH and the width under RESOLUCIONV, both taken from
        ' the primary screen only.
        SaveSetting("ERP_OPTICAS", "DISPLAY", "RESOLUCIONV", Screen.PrimaryScreen.Bounds.Width.ToString())
        ' CHANGERES(1024, 768) is called when either dimension is below 1024x768. For example,
        ' 1280x720 still qualifies because the height 720 is under 768.
        If Screen.PrimaryScreen.Bounds.Height < 768 Or Screen.PrimaryScreen.Bounds.Width < 1024 Then
            CHANGERES(1024, 768)
        End If

        DT = GetSetting("ERP_OPTICAS", "GENERAL", "FECHA_INSTALACION", "")
        ' The installation date is written only on the first run, while the key is empty.
        ' REGISTRO_IMAGINE later reads it back and sends it to the remote table.
        If DT = "" Then SaveSetting("ERP_OPTICAS", "GENERAL", "FECHA_INSTALACION", Today().ToShortDateString)

        'obtengo la ruta de la DB y la almaceno en una variable general
        STR_DBASE = GetSetting("ERP_OPTICAS", "GENERAL", "DBASE", "")
        RUTA_REPORTS = GetSetting("ERP_OPTICAS", "GENERAL", "REPORTS", "")
        RUTA_BACKUP = GetSetting("ERP_OPTICAS", "GENERAL", "BACKUP", "")

        'si hay algo nulo, pongo valores por defecto
        If STR_DBASE = "" Then
            ' Each missing path defaults to a location under the startup folder and is saved back,
            ' so later runs read the stored value. For example, a startup path of C:\App gives
            ' C:\App\BD.MDB.
            STR_DBASE = Application.StartupPath & "\BD.MDB"
            SaveSetting("ERP_OPTICAS", "GENERAL", "DBASE", STR_DBASE)
        End If

        If RUTA_REPORTS = "" Then
            RUTA_REPORTS = Application.StartupPath & "\REPORTS"
            SaveSetting("ERP_OPTICAS", "GENERAL", "REPORTS", RUTA_REPORTS)
        End If

        If RUTA_BACKUP = "" Then
            RUTA_BACKUP = Application.StartupPath & "\BACKUP"
            SaveSetting("ERP_OPTICAS", "GENERAL", "BACKUP", RUTA_BACKUP)
        End If

        INICIAR_PROGRAMA()
    End Sub

    Sub INICIAR_PROGRAMA()
        ' Startup has three outcomes: the database dialog when the connection fails, the company
        ' dialog when no active company row exists, or otherwise the normal main screen with
        ' background initialisation.
        If CONEXION(STR_DBASE) = False Then
            FRM_DBASE.ShowDialog()
        Else
            ' ACTIVO = -1 is the true value used for boolean columns throughout these queries. A
            ' count of 0 means no company has been set up yet.
            If LNG_SCALAR("SELECT COUNT(*) FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") = 0 Then
                FRM_EMPRESA.ShowDialog()
            Else
                ' Turning off cross-thread checks lets BW_INICIALIZAR_DoWork enable and disable
                ' menu items from its worker thread without raising InvalidOperationException.
                CheckForIllegalCrossThreadCalls = False
                ' The manual menu state is decided once here. MN_MANUAL_Click checks for the file
                ' again anyway.
                MN_MANUAL.Enabled = IO.File.Exists(Application.StartupPath & "\MANUAL.PDF")
                CARGAR_PANTALLA(FRM_PRINCIPAL, False)

                ' The worker fills LNG_CREDITO, RAWKIND and STR_WEB. Timer1 then polls those
                ' shared values on the UI thread and pushes them into open child forms.
                BW_INICIALIZAR.RunWorkerAsync()
                Timer1.Enabled = True
            End If
        End If
    End Sub

    Private Sub BW_INICIALIZAR_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BW_INICIALIZAR.DoWork
        Dim PD_PRINT As PrintDocument
        Dim NCOUNT As Integer

        ' Both menus stay disabled for the whole background run and are re-enabled only after
        ' REGISTRO_IMAGINE returns.
        MN_CONFIGURACIONES.Enabled = False
        MN_EMPRESA.Enabled = False

        ' LNG_CREDITO gates the birthday SMS step below and is shown by Timer1_Tick.
        LNG_CREDITO = CONSULTAR_CREDITO()

        'COMPRUEBO LOS VENCIMIENTOS PROXIMOS
        SQL_FORM = "SELECT A.NUMERO, A.FECHA_VTO"
        SQL_FORM += " FROM TBL_VENCIMIENTOS_CABECERAS A"
        ' BETWEEN includes both ends, so the window runs from today to five days ahead. Started on
        ' the 10th, items due from the 10th through the 15th are listed, provided they are neither
        ' deleted nor paid. Format code 1 is the same one used for the other date comparisons
        ' here.
        SQL_FORM += " WHERE A.ELIMINADO = 0 AND A.PAGADO = 0 AND A.FECHA_VTO BETWEEN " & SQL_FORMATO(Today().ToString, 1)
        SQL_FORM += " AND " & SQL_FORMATO(DateAdd(DateInterval.Day, 5, Today()).ToString, 1)

        Dim OLDB_CONEXION As New OleDbConnection(STR_CADENA_CONEXION)
        Try
            OLDB_CONEXION.Open()

            'DEFINO UN COMANDO
            Dim CMD_COMANDO As New OleDbCommand(SQL_FORM, OLDB_CONEXION)

            'DECLARO UN DATAREEADER
            Dim DR_DATOS As OleDbDataReader
            DR_DATOS = CMD_COMANDO.ExecuteReader

            While DR_DATOS.Read()
                ' One system-modal box is shown per due item. Each box blocks the worker until it
                ' is dismissed, so the printer, SMS and registration steps wait for the user.
                MsgBox("RECUERDE QUE EL VENCIMIENTO: " & DR_DATOS("NUMERO").ToString & " VENCE EL DIA " & CDate(DR_DATOS("FECHA_VTO").ToString).ToShortDateString, MsgBoxStyle.SystemModal)
            End While

            DR_DATOS.Close()
            CMD_COMANDO.Dispose()
        Catch EX As Exception
            ' A failure here is reported but does not stop the rest of the initialisation.
            MsgBox("NO SE PUDIERON COMPROBAR LOS VENCIMIENTOS PROXIMOS: " & EX.Message, MsgBoxStyle.SystemModal)
        Finally
            OLDB_CONEXION.Dispose()
        End Try

        'OBTENER LA KIND DEL PAPER FACTURA
        PD_PRINT = New PrintDocument

        ' The default printer's paper sizes are scanned for one named FACTURA, stopping at the
        ' first match. If none exists, RAWKIND keeps whatever value it already had.
        For NCOUNT = 0 To (PD_PRINT.PrinterSettings.PaperSizes.Count - 1)
            If PD_PRINT.PrinterSettings.PaperSizes.Item(NCOUNT).PaperName = "FACTURA" Then
                ' The numeric kind is read from the private field "kind" through reflection rather
                ' than from the public Kind property.
                RAWKIND = CInt(PD_PRINT.PrinterSettings.PaperSizes(NCOUNT).GetType().GetField("kind", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(PD_PRINT.PrinterSettings.PaperSizes(NCOUNT)))
                Exit For
            End If
        Next

        'ENVIO SMS CUMPLEAÑOS
        If LNG_CREDITO > 0 And LNG_SCALAR("SELECT CUMPLEAÑOS FROM TBL_AUX_SMS", "") = -1 Then
            ' One pending row (ENVIADO 0) is queued per client whose birth month and day match
            ' today. The client must not be deleted, must have ENVIAR = -1, must have a non-blank
            ' mobile, and must not already be queued for today, so a second start on the same day
            ' adds nothing. Clients with the 01/01/1900 birth date are skipped.
            SQL_FORM = "INSERT INTO TBL_SMS_CUMPLEAÑOS (FECHA, ID_CLIENTE, ENVIADO)"
            SQL_FORM += "SELECT DATE() , A.ID, 0 "
            SQL_FORM += "FROM TBL_CLIENTES A "
            SQL_FORM += "WHERE(MONTH(A.FECHA_NACIMIENTO) = MONTH(DATE()) AND DAY(A.FECHA_NACIMIENTO) = DAY(DATE())) AND A.ELIMINADO = 0 AND A.ENVIAR = -1 AND TRIM(A.MOVIL) <> ''"
            SQL_FORM += "AND A.ID NOT IN(SELECT ID_CLIENTE FROM TBL_SMS_CUMPLEAÑOS WHERE FECHA = " & SQL_FORMATO(Today().ToShortDateString, 1) & ")"
            SQL_FORM += "AND A.FECHA_NACIMIENTO <> " & SQL_FORMATO("01/01/1900", 1)

            ' ENVIAR_CUMPLEAÑOS runs only when the insert reported success.
            If SQL_QUERY(SQL_FORM) = True Then
                ENVIAR_CUMPLEAÑOS()
            End If
        End If

        REGISTRO_IMAGINE()

        MN_CONFIGURACIONES.Enabled = True
        MN_EMPRESA.Enabled = True
    End Sub

    ''' <summary>
    ''' Looks this installation up on a remote SQL Server by its serial, fetches a message and a
    ''' link assigned to it, then uploads the local company details, invoice count and install date
    ''' to that server.
    ''' </summary>
    Private Sub REGISTRO_IMAGINE()
        ' Connection string passed to every *_IMAGINE call in this method. The local Access
        ' connection uses STR_CADENA_CONEXION instead.
        Dim CS_IMAGINE As String = "packet size=4096;data source=servidor.example\SQLEXPRESS;user id=sa;password=<PASSWORD>;persist security info=False;initial catalog=ERP_DISTRIBUIDORES;Connection Timeout = 15"
        Dim LNG_CODIGO As Long
        Dim LNG_FACTURAS As Long
        Dim LNG_WEB As Long
        Dim LNG_ERROR As Long
        Dim OB_OLDB_CONEXION As OleDbConnection

        'CHECK DEL REGISTRO
        LNG_CODIGO = LNG_SCALAR_IMAGINE("SELECT ID FROM TBL_CLIENTES_STARTER WHERE CODIGO = " & SQL_FORMATO(OBTENER_SERIAL(), 6), CS_IMAGINE)
        ' A lookup result of -1 ends the whole registration step, so STR_ERROR and STR_WEB keep
        ' their earlier values.
        If LNG_CODIGO = -1 Then Exit Sub

        '3 SECURITY CHECK:
        LNG_FACTURAS = LNG_SCALAR("SELECT COUNT(*) FROM TBL_FACTURAS_CABECERAS WHERE ELIMINADO = 0", "")
        ' PUBLICIDAD and ERROR hold ids that are resolved in the next two queries.
        LNG_WEB = LNG_SCALAR_IMAGINE("SELECT PUBLICIDAD FROM TBL_CLIENTES_STARTER WHERE ID = " & LNG_CODIGO, CS_IMAGINE)
        LNG_ERROR = LNG_SCALAR_IMAGINE("SELECT ERROR FROM TBL_CLIENTES_STARTER WHERE ID = " & LNG_CODIGO, CS_IMAGINE)
        STR_ERROR = STR_SCALAR_IMAGINE("SELECT MENSAJE FROM TBL_CLIENTES_ERRORES WHERE ID = " & LNG_ERROR, CS_IMAGINE)
        ' The resolved link lands in STR_WEB, which Timer1_Tick uses to open the messages tab.
        STR_WEB = STR_SCALAR_IMAGINE("SELECT LINK FROM TBL_PUBLICIDAD_STARTER WHERE ID = " & LNG_WEB, CS_IMAGINE)

        'realizo la conexion
        OB_OLDB_CONEXION = New OleDbConnection(STR_CADENA_CONEXION)

        Try
            'abro la conexion
            OB_OLDB_CONEXION.Open()

            '1 PROCESO LA GRABACION DE LA FICHA CADA VEZ QUE ARRANCA EL PROGRAMA. obtengo los datos de la empresa para dar de alta el cliente que esta usando el programa.
            SQL_FORM = "SELECT * FROM CS_DATOS_CONTROL"
            Dim CMD_DATOS As OleDbCommand = New OleDbCommand(SQL_FORM, OB_OLDB_CONEXION)

            Dim DR_DATOS As OleDbDataReader
            Dim STR_INSTALACION As String

            DR_DATOS = CMD_DATOS.ExecuteReader()

            ' Falls back to today's date if the registry value set at load is missing.
            STR_INSTALACION = GetSetting("ERP_OPTICAS", "GENERAL", "FECHA_INSTALACION", "")
            If STR_INSTALACION = "" Then STR_INSTALACION = Today().ToShortDateString()

            ' Cleared so that, when CS_DATOS_CONTROL returns no rows, nothing is sent at the
            ' upload step.
            SQL_FORM = ""

            While DR_DATOS.Read()
                ' A positive id updates the existing remote row. An id of 0 or below registers
                ' this serial as a new row.
                If LNG_CODIGO > 0 Then
                    SQL_FORM = "UPDATE TBL_CLIENTES_STARTER SET "
                    SQL_FORM &= " NOMBRE = " & SQL_FORMATO(DR_DATOS("NOMBRE").ToString(), 6)
                    SQL_FORM &= ", NIF = " & SQL_FORMATO(DR_DATOS("NIF").ToString(), 6)
                    ' Format code 7 is used for the two count columns (EMPLEADOS, FACTURAS), code
                    ' 6 for text fields and code 9 for the install date.
                    SQL_FORM &= ", EMPLEADOS = " & SQL_FORMATO(DR_DATOS("EMPLEADOS").ToString(), 7)
                    SQL_FORM &= ", ACTIVIDAD = " & SQL_FORMATO(DR_DATOS("ACTIVIDAD").ToString(), 6)
                    SQL_FORM &= ", GERENTE = " & SQL_FORMATO(DR_DATOS("GERENTE").ToString(), 6)
                    SQL_FORM &= ", DIRECCION = " & SQL_FORMATO(DR_DATOS("DIRECCION").ToString(), 6)
                    SQL_FORM &= ", PROVINCIA = " & SQL_FORMATO(DR_DATOS("PROVINCIA").ToString(), 6)
                    SQL_FORM &= ", POBLACION = " & SQL_FORMATO(DR_DATOS("POBLACION").ToString(), 6)
                    SQL_FORM &= ", CODIGO_POSTAL = " & SQL_FORMATO(DR_DATOS("CODIGO_POSTAL").ToString(), 6)
                    SQL_FORM &= ", TELEFONO = " & SQL_FORMATO(DR_DATOS("TELEFONO").ToString(), 6)
                    SQL_FORM &= ", MOVIL = " & SQL_FORMATO(DR_DATOS("MOVIL").ToString(), 6)
                    SQL_FORM &= ", EMAIL = " & SQL_FORMATO(DR_DATOS("EMAIL").ToString(), 6)
                    ' The timestamp comes from the remote server's clock, not this machine's.
                    SQL_FORM &= ", ULTIMA_CONEXION = CURRENT_TIMESTAMP"
                    SQL_FORM &= ", FACTURAS = " & SQL_FORMATO(LNG_FACTURAS.ToString(), 7)
                    SQL_FORM &= ", FECHA_INSTALACION = " & SQL_FORMATO(STR_INSTALACION, 9)
                    SQL_FORM &= " WHERE ID = " & LNG_CODIGO
                Else
                    SQL_FORM = "INSERT INTO TBL_CLIENTES_STARTER (CODIGO, NOMBRE, NIF, EMPLEADOS, ACTIVIDAD, GERENTE, DIRECCION, PROVINCIA,"
                    SQL_FORM &= " POBLACION, CODIGO_POSTAL, TELEFONO, MOVIL, EMAIL, FECHA_INSTALACION, FACTURAS, ULTIMA_CONEXION, ERROR)"
                    SQL_FORM &= " VALUES ("
                    SQL_FORM &= OBTENER_SERIAL() & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("NOMBRE").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("NIF").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("EMPLEADOS").ToString(), 7) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("ACTIVIDAD").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("GERENTE").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("DIRECCION").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("PROVINCIA").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("POBLACION").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("CODIGO_POSTAL").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("TELEFONO").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("MOVIL").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(DR_DATOS("EMAIL").ToString(), 6) & ","
                    SQL_FORM &= SQL_FORMATO(STR_INSTALACION, 9) & ","
                    ' A new row starts with FACTURAS 0 and ERROR 0. The real invoice count is sent
                    ' only by the UPDATE path on later starts.
                    SQL_FORM &= " 0, CURRENT_TIMESTAMP, 0)"
                End If
            End While

            ' SQL_FORM is overwritten on each row read, so only the statement built from the last
            ' company row is executed.
            If SQL_FORM <> "" Then SQL_QUERY_IMAGINE(SQL_FORM, CS_IMAGINE)

            DR_DATOS.Close()
            CMD_DATOS.Dispose()

        Catch EX As Exception
        Finally
            OB_OLDB_CONEXION.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Child forms are matched by their Name, and their default instances
    ''' receive the values prepared by the worker.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim FR_FORMULARIO As Form

        For Each FR_FORMULARIO In MyBase.MdiChildren
            Select Case FR_FORMULARIO.Name
                Case "FRM_PRINCIPAL"
                    FRM_PRINCIPAL.TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString

                    If STR_WEB <> "" Then
                        ' Removing and re-adding the tab moves it to the last position before it
                        ' is selected.
                        FRM_PRINCIPAL.TAB_PRINCIPAL.TabPages.Remove(FRM_PRINCIPAL.TP_MENSAJES)
                        FRM_PRINCIPAL.TAB_PRINCIPAL.TabPages.Add(FRM_PRINCIPAL.TP_MENSAJES)
                        FRM_PRINCIPAL.TAB_PRINCIPAL.SelectedTab = FRM_PRINCIPAL.TP_MENSAJES

                        If My.Computer.Network.IsAvailable Then FRM_PRINCIPAL.WB_MENSAJES.Navigate(STR_WEB)
                        ' STR_WEB is cleared whether or not the network was available, so the tab
                        ' switch and navigation happen at most once per value.
                        STR_WEB = ""
                    End If

                Case "FRM_SMS"
                    FRM_SMS.TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Every CMD button except CMD_TOTAL_CAJA opens its screen through CARGAR_PANTALLA with False.
    ''' CMD_TOTAL_CAJA, like the company, configuration and contact menus, uses ShowDialog and
    ''' blocks the main window until closed.
    ''' </summary>
    Private Sub CMD_DIETARIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DIETARIO.Click
        CARGAR_PANTALLA(FRM_DIETARIO, False)
    End Sub

    Private Sub MN_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_SALIR.Click
        SALIR_APLICACION(True)
    End Sub

    Private Sub CMD_CLIENTES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTES.Click
        CARGAR_PANTALLA(FRM_CLIENTES, False)
    End Sub

    Private Sub MN_EMPRESA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_EMPRESA.Click
        ' The same company dialog appears at startup when no active company row exists.
        FRM_EMPRESA.ShowDialog()
    End Sub

    Private Sub CMD_PROVEEDORES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PROVEEDORES.Click
        CARGAR_PANTALLA(FRM_PROVEEDORES, False)
    End Sub

    Private Sub CMD_PRECIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PRECIOS.Click
        ' The prices button opens FRM_REFERENCIAS.
        CARGAR_PANTALLA(FRM_REFERENCIAS, False)
    End Sub

    Private Sub CMD_FACTURAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_FACTURAS.Click
        CARGAR_PANTALLA(FRM_FACTURAS, False)
    End Sub

    Private Sub CMD_PRESUPUESTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_PRESUPUESTOS.Click
        CARGAR_PANTALLA(FRM_PRESUPUESTOS, False)
    End Sub

    Private Sub CMD_VENCIMIENTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_VENCIMIENTOS.Click
        CARGAR_PANTALLA(FRM_VENCIMIENTOS, False)
    End Sub

    Private Sub CMD_GASTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GASTOS.Click
        CARGAR_PANTALLA(FRM_GASTOS, False)
    End Sub

    Private Sub CMD_TOTAL_CAJA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_TOTAL_CAJA.Click
        FRM_TOTAL_CAJA.ShowDialog()
    End Sub

    Private Sub CMD_SMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SMS.Click
        CARGAR_PANTALLA(FRM_SMS, False)
    End Sub

    Private Sub MN_CONFIGURACIONES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_CONFIGURACIONES.Click
        ' The same database dialog appears at startup when the connection fails.
        FRM_DBASE.ShowDialog()
    End Sub

    Private Sub MN_CONTACTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_CONTACTAR.Click
        FRM_EMAIL.ShowDialog()
    End Sub

    Private Sub MN_ANALISIS_NEGOCIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_ANALISIS_NEGOCIO.Click
        MsgBox("PARA REALIZAR UN ANALISIS DE NEGOCIO PONGASE EN CONTACTO CON DESARROLLOS EJEMPLO. T.600000000. EMAIL:soporte@correo.example")
    End Sub

    Private Sub MN_RENDIMIENTO_EMPLEADOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_RENDIMIENTO_EMPLEADOS.Click
        MsgBox("PARA REALIZAR UN ANALISIS DEL RENDIMIENTO DE SUS EMPLEADOS PONGASE EN CONTACTO CON DESARROLLOS EJEMPLO. T.600000000. EMAIL:soporte@correo.example")
    End Sub

    Private Sub MN_LISTADO_PRECIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_LISTADO_PRECIOS.Click
        FRM_REPORTS.FICHA("LISTADO PRECIOS.RPT", "", True, False, 1, "", False)
    End Sub

    Private Sub MN_LISTADO_CAJA_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_LISTADO_CAJA_A.Click
        ' The cash A, cash B, due-date and commission menus differ only in the key passed to
        ' IMPRIMIR_LISTADO_FECHAS.
        FRM_REPORTS.IMPRIMIR_LISTADO_FECHAS("FACTURACIONA")
    End Sub

    Private Sub MN_LISTADO_CAJA_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_LISTADO_CAJA_B.Click
        FRM_REPORTS.IMPRIMIR_LISTADO_FECHAS("FACTURACIONB")
    End Sub

    Private Sub MN_LISTADO_VENCIMIENTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_LISTADO_VENCIMIENTOS.Click
        FRM_REPORTS.IMPRIMIR_LISTADO_FECHAS("VENCIMIENTOS")
    End Sub

    Private Sub MN_COMISIONES_EMPLEADO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_COMISIONES_EMPLEADO.Click
        FRM_REPORTS.IMPRIMIR_LISTADO_FECHAS("EMPLEADOS")
    End Sub

    Private Sub MN_MANUAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_MANUAL.Click
        Try
            ' The file is checked again because the menu state was fixed at startup. Any error
            ' while opening it is swallowed.
            If IO.File.Exists(Application.StartupPath & "\MANUAL.PDF") Then
                System.Diagnostics.Process.Start(Application.StartupPath & "\MANUAL.PDF")
            End If
        Catch EX As Exception

        End Try
    End Sub

    Private Sub MN_VIDEOTUTORIALES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_VIDEOTUTORIALES.Click
        Dim P As New System.Diagnostics.Process
        ' The URL is passed as the file name, so the shell opens it with the default handler for
        ' that address.
        P.StartInfo.FileName = "http://videotutoriales.example/"
        P.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        P.Start()
    End Sub
End Class
