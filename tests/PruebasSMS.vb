Imports ERP_OPTICAS

''' <summary>Envíos SMS contra el sustituto de la pasarela (stubs/servidor), al que se llega por proxy.</summary>
Public Class PruebasSMS
    Inherits Programa
    Implements IDisposable

    ''' <summary>
    ''' This local SMS server keeps accounts, credit balances and a log of sent messages.
    ''' </summary>
    Private ReadOnly PASARELA As New SERVIDOR.SMS

    Public Sub New()
        ' One account with 5 credits. Each test gets a fresh instance, and therefore fresh
        ' credits.
        PASARELA.CUENTAS("OPTICA") = "CLAVE"
        PASARELA.CREDITOS("OPTICA") = 5
        ' Sent messages are logged beside the test database as tab-separated lines, with the
        ' message text in the last field.
        PASARELA.ENVIADOS = IO.Path.Combine(IO.Path.GetDirectoryName(STR_DBASE), "sms.txt")
        PASARELA.Iniciar(18089)
        ' Every default web request goes through port 18089, so the application's calls to the
        ' gateway reach this server.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:18089")
        ' The stored account matches the gateway account, so credit checks and sends succeed
        ' unless a test changes it.
        SQL_QUERY("UPDATE TBL_AUX_SMS SET USUARIO = 'OPTICA', CONTRASEÑA = 'CLAVE', REMITENTE = 'OPTICA1', MENSAJE = 'FELICIDADES'")
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, MOVIL, ENVIAR, FECHA_NACIMIENTO, ELIMINADO) VALUES ('00001', 'ANA', '600111222', -1, " & SQL_FORMATO("01/01/1980", 1) & ", 0)")
        ' LUIS was born exactly 30 years ago today, so his birthday falls today; both clients
        ' accept messages and have a mobile.
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, MOVIL, ENVIAR, FECHA_NACIMIENTO, ELIMINADO) VALUES ('00002', 'LUIS', '611222333', -1, " & SQL_FORMATO(Today.AddYears(-30).ToShortDateString, 1) & ", 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the server frees port 18089 for the next test's constructor.
        PASARELA.Parar()
    End Sub

    <Fact>
    Public Sub Campana_llega_a_la_pasarela_y_baja_el_credito()
        LNG_CREDITO = CONSULTAR_CREDITO()
        ' The correct user and password report the 5 credits loaded into the gateway.
        Assert.Equal(5L, LNG_CREDITO)
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_SMS
        ' Every confirmation dialog is answered Yes.
        Dim RELOJ = ContestarMensajes(DialogResult.Yes)
        F.Show()
        Pulsar(F.CMD_BUSCAR)
        ' The search finds both clients inserted in the constructor.
        Assert.Equal(2, F.GRID_CLIENTES.Rows.Count)
        F.GRID_CLIENTES.SelectAll()
        Pulsar(F.CMD_ASIGNAR)
        F.TXT_MENSAJE.Text = "REVISION GRATIS"
        Pulsar(F.CMD_ENVIAR)
        RELOJ.Stop()
        F.Dispose()
        Assert.Equal("", String.Join("|", MENSAJES))
        ' Two recipients cost 2 credits, so 5 − 2 = 3 remain, and the log holds two lines ending
        ' in the text.
        Assert.Equal(3L, PASARELA.CREDITOS("OPTICA"))
        Assert.Equal(2, IO.File.ReadAllLines(PASARELA.ENVIADOS).Count(Function(L) L.EndsWith(vbTab & "REVISION GRATIS")))
    End Sub

    <Fact>
    Public Sub Frecuencia_con_media_no_entera_filtra_sin_error()
        ' EVA has no tickets. Client IDs 2, 3 and 4 get 1, 2 and 1 tickets, so a per-client mean
        ' is not a whole number (5 over 3).
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, MOVIL, ENVIAR, ELIMINADO) VALUES ('00003', 'EVA', '622333444', -1, 0)")
        For Each LID In {2, 3, 3, 4, 4}
            SQL_QUERY("INSERT INTO TBL_FACTURAS_CABECERAS (NUMERO, FECHA, TIPO, CLIENTE, FPAGO, DEUDA, ELIMINADO) VALUES ('00000001', DATE(), 2, " & LID & ", 1, 0, 0)")
        Next
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_SMS
        Dim RELOJ = ContestarMensajes()
        F.Show()
        Dim FILAS As New List(Of Integer)
        ' Each level is set through the combo text and searched in turn. Only MEDIO finds rows
        ' (three), and no level raises a message.
        For Each NIVEL In {"ALTO", "MEDIO", "BAJO"}
            F.CBO_FRECUENCIA.Text = NIVEL
            Pulsar(F.CMD_BUSCAR)
            FILAS.Add(F.GRID_CLIENTES.Rows.Count)
        Next
        RELOJ.Stop()
        F.Dispose()
        Assert.Equal("", String.Join("|", MENSAJES))
        Assert.Equal({0, 3, 0}, FILAS)
    End Sub

    <Fact>
    Public Sub Al_iniciar_se_felicita_a_quien_cumple_anos_hoy()
        ' This enables birthday greetings at start-up.
        SQL_QUERY("UPDATE TBL_AUX_SMS SET CUMPLEAÑOS = -1")
        ' EVA también cumple hoy, pero la pasarela rechaza su móvil: queda por felicitar.
        SQL_QUERY("INSERT INTO TBL_CLIENTES (CODIGO, NOMBRE, MOVIL, ENVIAR, FECHA_NACIMIENTO, ELIMINADO) VALUES ('00003', 'EVA', '123', -1, " & SQL_FORMATO(Today.AddYears(-40).ToShortDateString, 1) & ", 0)")
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_MAIN
        ' The birthday send runs in the background, so the loop pumps messages until a greeting is
        ' marked as sent and the menu is enabled again, or until 60 seconds pass.
        F.INICIAR_PROGRAMA()
        ' BW_INICIALIZAR vuelve a habilitar MN_CONFIGURACIONES cuando acaba.
        Dim LIMITE = Now.AddSeconds(60)
        Do Until (LNG_SCALAR("SELECT COUNT(*) FROM TBL_SMS_CUMPLEAÑOS WHERE ENVIADO = -1") > 0 And F.MN_CONFIGURACIONES.Enabled) Or Now > LIMITE
            Application.DoEvents()
        Loop
        Assert.True(F.MN_CONFIGURACIONES.Enabled)
        F.Dispose()
        ' Only one credit is used: LUIS is greeted, ANA has no birthday today, and EVA's number is
        ' refused.
        Assert.Equal(4L, PASARELA.CREDITOS("OPTICA"))
        ' Each log line is compared from its fourth tab-separated field on, that is the number and
        ' the text.
        Assert.Equal({"611222333" & vbTab & "FELICIDADES"}, IO.File.ReadAllLines(PASARELA.ENVIADOS).Select(Function(L) String.Join(vbTab, L.Split(vbTab).Skip(3))))
        Assert.Equal(-1L, LNG_SCALAR("SELECT ENVIADO FROM TBL_SMS_CUMPLEAÑOS WHERE ID_CLIENTE = (SELECT ID FROM TBL_CLIENTES WHERE NOMBRE = 'LUIS')"))
        ' EVA's row stays at 0, so she is still pending.
        Assert.Equal(0L, LNG_SCALAR("SELECT ENVIADO FROM TBL_SMS_CUMPLEAÑOS WHERE ID_CLIENTE = (SELECT ID FROM TBL_CLIENTES WHERE NOMBRE = 'EVA')"))
    End Sub

    <Fact>
    Public Sub Con_la_clave_mal_no_hay_credito_y_no_se_envia()
        ' With the wrong password the gateway reports 0 credits.
        SQL_QUERY("UPDATE TBL_AUX_SMS SET CONTRASEÑA = 'OTRA'")
        LNG_CREDITO = CONSULTAR_CREDITO()
        Assert.Equal(0L, LNG_CREDITO)
        Dim F = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_SMS
        ' The offer to buy credit is answered No, so nothing is sent.
        Dim RELOJ = ContestarMensajes(DialogResult.No)
        F.Show()
        Pulsar(F.CMD_BUSCAR)
        F.GRID_CLIENTES.SelectAll()
        Pulsar(F.CMD_ASIGNAR)
        F.TXT_MENSAJE.Text = "REVISION GRATIS"
        Pulsar(F.CMD_ENVIAR)
        RELOJ.Stop()
        F.Dispose()
        Assert.Equal({"DEBE DISPONER DE CREDITOS SMS PARA REALIZAR UN ENVIO. ¿DESEA SOLICITAR CREDITO SMS AHORA?"}, MENSAJES)
        ' No log file exists and the balance is still 5, so no request reached the send step.
        Assert.False(IO.File.Exists(PASARELA.ENVIADOS))
        Assert.Equal(5L, PASARELA.CREDITOS("OPTICA"))
    End Sub


    <Fact>
    Public Sub Configuracion_guarda_la_cuenta_con_la_que_se_consulta_el_credito()
        ' With an empty account the credit check returns 0.
        SQL_QUERY("UPDATE TBL_AUX_SMS SET USUARIO = '', CONTRASEÑA = '', CUMPLEAÑOS = 0")
        Assert.Equal(0L, CONSULTAR_CREDITO())
        ' The form stores the sender, the text and, through CHK_ENVIAR, the birthday flag as -1.
        AlAbrir(Of FRM_SMS_CONFIGURACION)(Sub(D)
                                              D.TXT_USUARIO.Text = "OPTICA"
                                              D.TXT_PASSWORD.Text = "CLAVE"
                                              D.TXT_REMITENTE.Text = "OPTICASOL"
                                              D.TXT_MENSAJE.Text = "FELIZ DIA"
                                              D.CHK_ENVIAR.Checked = True
                                              Pulsar(D.CMD_GUARDAR)
                                              If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                                          End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_SMS_CONFIGURACION.ShowDialog()
        Assert.Equal("OPTICASOL FELIZ DIA -1", STR_SCALAR("SELECT REMITENTE || ' ' || MENSAJE || ' ' || CUMPLEAÑOS FROM TBL_AUX_SMS"))
        ' The credit check now uses the saved account and sees 5.
        Assert.Equal(5L, CONSULTAR_CREDITO())
    End Sub
End Class
