Imports ERP_OPTICAS

''' <summary>
''' Correo a soporte (FRM_EMAIL) contra el sustituto SMTP (stubs/servidor/Correo.vb). Necesita lo
''' que prepara stubs/correo.sh (certificado en CORREO_CERTIFICADO) y stubs/hosts montado sobre
''' /etc/hosts, como hace la orden de pruebas del README.
''' </summary>
Public Class PruebasCorreo
    Inherits Programa
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates the class anew for each test and calls Dispose afterwards, so this local SMTP
    ''' server is started and stopped around every test.
    ''' </summary>
    Private ReadOnly SMTP As New SERVIDOR.Correo

    Public Sub New()
        ' Mails that arrive are written as files to a 'correo' folder next to the test database,
        ' and they are read back from there below.
        SMTP.CARPETA = IO.Path.Combine(IO.Path.GetDirectoryName(STR_DBASE), "correo")
        ' The certificate is loaded from the path in CORREO_CERTIFICADO, with an empty password.
        SMTP.CERTIFICADO = New Security.Cryptography.X509Certificates.X509Certificate2(Environment.GetEnvironmentVariable("CORREO_CERTIFICADO"), "")
        SMTP.CUENTAS("avisos@correo.example") = "<SMTP_PASSWORD>"
        SMTP.Iniciar(587)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SMTP.Parar()
    End Sub

    <Fact>
    Public Sub Mensaje_a_soporte_llega_con_el_texto_y_los_datos_de_la_empresa()
        Dim RELOJ = ContestarMensajes()
        AlAbrir(Of FRM_EMAIL)(Sub(D)
                                  D.TXT_TELEFONO.Text = "600123456"
                                  ' The first send, with an empty message body, is refused. The
                                  ' second send, after the text is filled in, goes out.
                                  Pulsar(D.CMD_ENVIAR)
                                  D.TXT_MENSAJE.Text = "NO IMPRIME LAS ETIQUETAS"
                                  Pulsar(D.CMD_ENVIAR)
                                  If Not D.IsDisposed Then Pulsar(D.CMD_SALIR)
                              End Sub)
        Global.ERP_OPTICAS.My.MyProject.Forms.FRM_EMAIL.ShowDialog()
        RELOJ.Stop()
        Assert.Equal({"EL CUERPO DEL MENSAJE DE ESTE EMAIL ESTA VACÍO,NO SE PUEDE ENVIAR", "MENSAJE ENVIADO CON ÉXITO"}, MENSAJES)
        ' Single requires exactly one mail file, so the refused send must not have produced a
        ' mail.
        Dim CORREO = IO.File.ReadAllText(IO.Directory.GetFiles(SMTP.CARPETA).Single)
        Assert.Contains("X-Envelope-To: SOPORTE@SOPORTE.EXAMPLE", CORREO)
        Assert.Contains("Content-Transfer-Encoding: base64", CORREO)
        ' The body starts after the first blank line and is UTF-8 text in base64; the decoder
        ' skips the leading line breaks.
        CORREO = Text.Encoding.UTF8.GetString(Convert.FromBase64String(CORREO.Substring(CORREO.IndexOf(vbCrLf & vbCrLf))))
        Assert.EndsWith("NO IMPRIME LAS ETIQUETAS", CORREO)
        ' The company name and the typed phone number are added to the body.
        Assert.Contains("NOMBRE: OPTICA PRUEBA", CORREO)
        Assert.Contains("MOVIL: 600123456", CORREO)

        ' La petición de crédito SMS de FRM_SMS sale por el mismo camino.
        MENSAJES.Clear()
        ' Yes confirms the credit request.
        RELOJ = ContestarMensajes(DialogResult.Yes)
        Dim S = Global.ERP_OPTICAS.My.MyProject.Forms.FRM_SMS
        S.Show()
        Pulsar(S.CMD_SOLICITAR)
        RELOJ.Stop()
        S.Dispose()
        Assert.Equal("SU SOLICITUD HA SIDO TRAMITADA. GRACIAS", MENSAJES.Last)
        ' Two mail files now exist, and the credit request is the one picked out by its text.
        Assert.Contains("X-Envelope-To: CREDITOS@PROVEEDOR-SMS.EXAMPLE", IO.Directory.GetFiles(SMTP.CARPETA).Select(Function(A) IO.File.ReadAllText(A)).Single(Function(T) T.Contains("CREDITOS SMS")))
    End Sub
End Class
