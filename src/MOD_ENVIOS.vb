Option Explicit On

Imports System.IO
Imports System.Net
Imports System.Data.OleDb

Module MOD_ENVIOS

    ''' <summary>
    ''' Copies the sender login, password and sender name from the TBL_AUX_SMS row with the lowest
    ''' ID into the shared globals used by the SMS functions, and returns True only when all three
    ''' are non-empty. CONSULTAR_CREDITO and ENVIAR_SMS call it without arguments, so missing
    ''' settings make them fail silently with no message box.
    ''' </summary>
    Function CARGAR_DATOS_SERVIDOR(Optional ByVal BLN_AVISOS As Boolean = False) As Boolean

        STR_USUARIO_SMS = STR_SCALAR("SELECT TOP 1 USUARIO FROM TBL_AUX_SMS ORDER BY ID ASC", "")
        STR_PASSWORD_SMS = STR_SCALAR("SELECT TOP 1 CONTRASEÑA FROM TBL_AUX_SMS ORDER BY ID ASC", "")
        STR_REMITENTE_SMS = STR_SCALAR("SELECT TOP 1 REMITENTE FROM TBL_AUX_SMS ORDER BY ID ASC", "")

        ' Or evaluates all three tests, so any single empty value fails the check and the globals
        ' keep whatever partial values were read.
        If STR_USUARIO_SMS = "" Or STR_PASSWORD_SMS = "" Or STR_REMITENTE_SMS = "" Then
            If BLN_AVISOS = True Then
                MsgBox("ANTES DE UTILIZAR EL APARTADO SMS DEBE RELLENAR TODOS LOS PARAMETROS EN DATOS DE CONTROL SMS")
            End If
            CARGAR_DATOS_SERVIDOR = False
            Exit Function
        End If

        CARGAR_DATOS_SERVIDOR = True

    End Function

    ''' <summary>
    ''' Asks the SMS gateway for the account's remaining credit.
    ''' </summary>
    Function CONSULTAR_CREDITO() As Long

        'ESTA FUNCION DEVOLVERA:
        'LOS CREDITOS QUE DISPONE UN USUARIO SI LA PETICION FUE CORRECTA
        '0 SI NO HAY CREDITOS O SI SE PRODUJO ALGUN ERROR.

        Dim URL As String
        Dim REQUEST As WebRequest
        Dim READER As StreamReader
        Dim RETURN_CREDITO As Long

        ' Exit Function here leaves the result at the Long default of 0, which is the same value
        ' the caller gets for "no credit".
        If CARGAR_DATOS_SERVIDOR() = False Then
            Exit Function
        End If

        Try

            ' Each credential is escaped with EscapeDataString, so characters such as & or spaces
            ' cannot split the query string.
            URL = "http://www.innovasms.com/ws3/enviar.aspx?login=" & Uri.EscapeDataString(STR_USUARIO_SMS) & "&password=" &
            Uri.EscapeDataString(STR_PASSWORD_SMS) & "&consulta=creditos"
            REQUEST = WebRequest.Create(URL)
            Using RESPONSE As WebResponse = REQUEST.GetResponse()
                READER = New StreamReader(RESPONSE.GetResponseStream())
                ' Only the first line of the reply is read, and assigning it to a Long converts it
                ' implicitly, so an empty or non-numeric reply throws and the Catch returns 0.
                RETURN_CREDITO = READER.ReadLine
            End Using
            READER.Dispose()

            ' A non-positive reply, for example -3, becomes 0, so callers can treat any result of
            ' 0 as "cannot send".
            If RETURN_CREDITO > 0 Then
                CONSULTAR_CREDITO = RETURN_CREDITO
            Else
                CONSULTAR_CREDITO = 0
            End If

        Catch ex As Exception
            CONSULTAR_CREDITO = 0
        End Try

    End Function

    ''' <summary>
    ''' Sends one SMS with an HTTP GET to the gateway and returns True only when the reply code is
    ''' 0. Missing settings, a zero LNG_CREDITO, a timeout, a non-numeric reply or any other code
    ''' leave the result at its default False. Each call also blocks the thread for two seconds
    ''' before the request, so 30 messages take at least 60 seconds.
    ''' </summary>
    Function ENVIAR_SMS(ByVal TELEFONO As String, ByVal MENSAJE As String, Optional ByVal BLN_AVISOS As Boolean = False) As Boolean

        ' Una vez enviado el mensaje correctamente podra verse en el panel de
        ' administracion de la pasarela, en la seccion estadisticas.
        ' El script nos devuelve un codigo de respuesta, dependiendo de ese
        ' codigo de respuesta sabremos si el envio se realizo o no correctamente.
        ' Los codigos mas importantes son el 0 que indica que todo fue bien y el
        ' 921 que significa que no disponemos de credito para realizar envios.
        ' Puedes ver la tabla de los codigos devueltos en la seccion ayuda de la
        ' web www.innovasms.com. En la seccion ayuda - envio via web
        Dim URL As String
        Dim REQUEST As WebRequest
        Dim READER As StreamReader
        Dim ERROR_RESPUESTA As String
        ERROR_RESPUESTA = ""

        If CARGAR_DATOS_SERVIDOR() = False Then
            Exit Function
        End If

        ' This tests the shared LNG_CREDITO value, not a fresh balance, and the function never
        ' decrements it, so the caller must keep it current.
        If LNG_CREDITO = 0 Then
            If BLN_AVISOS = True Then
                MsgBox("EL USUARIO NO DISPONE DE CREDITOS")
            End If
            Exit Function
        End If

        'ESPERAR 2 SEGUNDOS
        System.Threading.Thread.Sleep(2000)

        ' The destination and the message text are escaped like the credentials, so accents,
        ' spaces and & in MENSAJE reach the gateway intact.
        URL = "http://www.innovasms.com/ws3/enviar.aspx?login=" & Uri.EscapeDataString(STR_USUARIO_SMS) & "&password=" &
        Uri.EscapeDataString(STR_PASSWORD_SMS) & "&origen=" & Uri.EscapeDataString(STR_REMITENTE_SMS) &
        "&destino=" & Uri.EscapeDataString(TELEFONO) & "&mensaje=" & Uri.EscapeDataString(MENSAJE)

        Try
            REQUEST = WebRequest.Create(URL)
            ' The timeout is in milliseconds, so a reply slower than one second raises a
            ' WebException that the Catch turns into False.
            REQUEST.Timeout = 1000

            ' Lets the form process pending messages before the blocking GetResponse call.
            Application.DoEvents()

            READER = New StreamReader(REQUEST.GetResponse().GetResponseStream())
            ERROR_RESPUESTA = READER.ReadLine           ' Leemos la respuesta
            READER.Dispose()


            ' CLng throws on an empty or non-numeric reply, which also ends in False. Code 921 and
            ' the other listed codes only show a message when BLN_AVISOS is True, and unlisted
            ' codes return False without any message.
            Select Case CLng(ERROR_RESPUESTA)

                Case 0
                    ENVIAR_SMS = True
                Case 921
                    If BLN_AVISOS = True Then
                        MsgBox("EL USUARIO NO DISPONE DE CREDITOS")
                    End If
                Case 901
                    If BLN_AVISOS = True Then
                        MsgBox("LOS PARAMETROS ESPECIFICADOS SON INCORRECTOS")
                    End If
                Case 1005
                    If BLN_AVISOS = True Then
                        MsgBox("ERROR EN EL LOGIN")
                    End If
                Case 2021
                    If BLN_AVISOS = True Then
                        MsgBox("ERROR EN EL REMITENTE (DEBE ESTAR ENTRE 4 Y 11 CARACTERES)")
                    End If
                Case 2015, 2017
                    If BLN_AVISOS = True Then
                        MsgBox("EL TELEFONO DE DESTINO NO ES CORRECTO")
                    End If
                Case 2005
                    If BLN_AVISOS = True Then
                        MsgBox("ERROR EN EL ENVÍO")
                    End If

            End Select

        Catch ex As Exception
            ENVIAR_SMS = False
        End Try

    End Function

    ''' <summary>
    ''' Sends an email through an authenticated SMTP server on port 587 with EnableSsl. It prepends
    ''' a block of installation details read from the active TBL_DATOS_CONTROL row and related
    ''' tables to the caller's body. It returns True only when Send completes, and any exception in
    ''' the lookups, the attachment or the send returns False.
    ''' </summary>
    Function ENVIAR_EMAIL(ByVal STR_PARA As String, Optional ByVal STR_ASUNTO As String = "", _
    Optional ByVal STR_CUERPO As String = "", Optional ByVal RUTA_ADJUNTO As String = "", _
    Optional ByVal BLN_AVISOS As Boolean = False) As Boolean

        '====== GENERACION
        'VIA: smtp.gmail.com  PUERTO: 587
        'VIA: smtp.mail.yahoo.com  PUERTO: 587
        'VIA: cliente.mixfibra.net  PUERTO: 25 (MIXFIBRA)

        Dim STR_VIA As String = "smtp.gmail.com"
        Dim STR_LOGIN_MENSAJE As String = "avisos@correo.example"
        Dim STR_PASSWORD_MENSAJE As String = "<SMTP_PASSWORD>"
        Dim LNG_PUERTO_ENVIO As Integer = 587
        Dim BLN_SSL As Boolean = True
        Dim SERVER_INFORMACION As String
        Dim LNG_ACTIVIDAD As Long
        Dim LNG_ID_POBLACION As Long
        Dim LNG_ID_PROVINCIA As Long
        Dim FECHA_INSTALACION As String

        Application.DoEvents()

        Try

            ' Each lookup here reads the row flagged ACTIVO = -1 and relies on it being the single
            ' active company record.
            LNG_ACTIVIDAD = LNG_SCALAR("SELECT ACTIVIDAD FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")

            LNG_ID_POBLACION = LNG_SCALAR("SELECT ID_POBLACION FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "")

            ' The province is reached through the town's row, so LNG_ID_POBLACION must be read
            ' before this query and the town lookups below.
            LNG_ID_PROVINCIA = LNG_SCALAR("SELECT ID_PROVINCIA FROM TBL_AUX_POBLACIONES WHERE ID = " & LNG_ID_POBLACION, "")

            ' GetSetting reads the per-user Visual Basic application settings and returns "" when
            ' the value was never saved.
            FECHA_INSTALACION = GetSetting("ERP_OPTICAS", "GENERAL", "FECHA_INSTALACION", "")

            SERVER_INFORMACION = "ID: " & OBTENER_SERIAL() & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "ACTIVIDAD: " &
            STR_SCALAR("SELECT ACTIVIDAD FROM TBL_AUX_ACTIVIDADES WHERE ID = " & LNG_ACTIVIDAD, "") & vbCrLf

            ' The PAIS line holds the local UTC offset rather than a country name, for example
            ' "01:00:00" at UTC+1.
            SERVER_INFORMACION = SERVER_INFORMACION & "PAIS: " & TimeZone.CurrentTimeZone.GetUtcOffset(Now).ToString & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "NOMBRE: " &
            STR_SCALAR("SELECT NOMBRE FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "NIF: " &
            STR_SCALAR("SELECT NIF FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "EMPLEADOS: " &
            STR_SCALAR("SELECT EMPLEADOS FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "GERENTE: " &
            STR_SCALAR("SELECT GERENTE FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            ' These four lookups build one line in the form "DIRECCION:
            ' street,postcode-town,province", and each separator is appended before the next
            ' value.
            SERVER_INFORMACION = SERVER_INFORMACION & "DIRECCION: " &
            STR_SCALAR("SELECT DIRECCION FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & ","

            SERVER_INFORMACION = SERVER_INFORMACION &
            STR_SCALAR("SELECT CODIGO_POSTAL FROM TBL_AUX_POBLACIONES WHERE ID = " & LNG_ID_POBLACION, "") & "-"

            SERVER_INFORMACION = SERVER_INFORMACION &
            STR_SCALAR("SELECT POBLACION FROM TBL_AUX_POBLACIONES WHERE ID = " & LNG_ID_POBLACION, "") & ","

            SERVER_INFORMACION = SERVER_INFORMACION &
            STR_SCALAR("SELECT PROVINCIA FROM TBL_AUX_PROVINCIAS WHERE ID = " & LNG_ID_PROVINCIA, "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "TELEFONO: " &
            STR_SCALAR("SELECT TELEFONO FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "MOVIL: " &
            STR_SCALAR("SELECT MOVIL FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "EMAIL: " &
            STR_SCALAR("SELECT EMAIL FROM TBL_DATOS_CONTROL WHERE ACTIVO = -1", "") & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & "FECHA INSTALACION: " & STR_FORMATO(FECHA_INSTALACION, 1, 2) & vbCrLf

            SERVER_INFORMACION = SERVER_INFORMACION & vbCrLf

            Dim TRAE_MENSAJE As System.Net.Mail.MailMessage
            ' The sender is the SMTP login account, and the caller's body follows the installation
            ' block after a blank line.
            TRAE_MENSAJE = New System.Net.Mail.MailMessage(STR_LOGIN_MENSAJE, STR_PARA, STR_ASUNTO, _
            SERVER_INFORMACION & STR_CUERPO)

            Dim ClienteSMTP As System.Net.Mail.SmtpClient
            ClienteSMTP = New System.Net.Mail.SmtpClient(STR_VIA, LNG_PUERTO_ENVIO)

            ClienteSMTP.EnableSsl = BLN_SSL 'Indica el tipo de conexión segura

            ClienteSMTP.UseDefaultCredentials = False
            ClienteSMTP.Credentials = _
            New System.Net.NetworkCredential(STR_LOGIN_MENSAJE, STR_PASSWORD_MENSAJE)

            ' Constructing the Attachment opens the file, so a wrong path throws here and the
            ' outer Catch reports it.
            If RUTA_ADJUNTO <> "" Then
                Dim ADJUNTO As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(RUTA_ADJUNTO)
                TRAE_MENSAJE.Attachments.Add(ADJUNTO)
            End If

            ' The inner Finally disposes the message, its attachments and the client even when
            ' Send throws, and the exception still reaches the outer Catch.
            Try
                ClienteSMTP.Send(TRAE_MENSAJE) 'ENVIAR MENSAJE
            Finally
                TRAE_MENSAJE.Dispose()
                ClienteSMTP.Dispose()
            End Try

            ENVIAR_EMAIL = True

        Catch ex As Exception

            If BLN_AVISOS = True Then
                MsgBox("E-MAIL NO ENVIADO: ERROR AL ENVIAR EL E-MAIL." & Chr(13) & _
                       ex.Message, MsgBoxStyle.Critical, "E-MAIL NO ENVIADO")
            End If

            ENVIAR_EMAIL = False

        End Try

    End Function

    ''' <summary>
    ''' Texts the configured greeting to every client whose birth month and day match today and who
    ''' has an unsent TBL_SMS_CUMPLEAÑOS entry. After each successful send it marks that entry as
    ''' sent, so running the routine again on the same day does not repeat the message. An empty
    ''' greeting stops the routine before any query runs.
    ''' </summary>
    Sub ENVIAR_CUMPLEAÑOS()

        Dim CONEXION As OleDbConnection
        Dim COMANDO As OleDbCommand
        Dim LECTOR As OleDbDataReader
        Dim SQL_SEARCH As String = ""
        Dim STR_MENSAJE As String

        STR_MENSAJE = STR_SCALAR("SELECT MENSAJE FROM TBL_AUX_SMS", "")

        If STR_MENSAJE = "" Then
            Exit Sub
        End If

        SQL_SEARCH = " SELECT * FROM TBL_CLIENTES A "

        SQL_SEARCH &= " WHERE MONTH(FECHA_NACIMIENTO) = " & Today.Month()
        SQL_SEARCH &= " AND DAY(FECHA_NACIMIENTO) = " & Today.Day()

        ' Clients without a TBL_SMS_CUMPLEAÑOS row with ENVIADO = 0 are never selected, whatever
        ' their birth date.
        SQL_SEARCH &= " AND ID IN (SELECT ID_CLIENTE FROM TBL_SMS_CUMPLEAÑOS WHERE ENVIADO = 0)"

        'ABRIR CONEXION
        CONEXION = New OleDbConnection(STR_CADENA_CONEXION)

        Try

            'ABRIR
            CONEXION.Open()

            'CREAR COMANDO
            COMANDO = New OleDbCommand(SQL_SEARCH, CONEXION)

            'EJECUTAR BUSQUEDA
            LECTOR = COMANDO.ExecuteReader()

            '=== CREDITO DISPONIBLE ===
            '=== CLIENTE VALIDO ===

            If LECTOR.HasRows = True Then
                ' Reuses the same search as a COUNT query and sends only if LNG_CREDITO covers
                ' every match. For example, 5 credits and 6 birthdays send nothing at all. The
                ' count also includes clients with no mobile number.
                If LNG_CREDITO >= LNG_SCALAR(SQL_SEARCH.Replace("SELECT *", "SELECT COUNT(*)"), "") Then
                    Do While LECTOR.Read
                        ' Clients with a blank mobile are skipped and keep ENVIADO = 0. ENVIAR_SMS
                        ' is called without message boxes, so failed sends are silent and stay
                        ' unmarked for a later run.
                        If LECTOR("MOVIL").ToString.Trim = "" Then
                            Continue Do
                        End If

                        'VALIDADO Y ENVIADO ENVIAR MENSAJE
                        If ENVIAR_SMS(LECTOR("MOVIL").ToString, STR_MENSAJE) Then

                            'ENVIADO -1 BBDD
                            SQL_QUERY("UPDATE TBL_SMS_CUMPLEAÑOS SET ENVIADO = -1 " & _
                                      "WHERE ID_CLIENTE = " & LECTOR("ID").ToString)
                        End If
                    Loop
                End If
            End If

            'CERRAR LECTOR
            LECTOR.Close()
            COMANDO.Dispose()

        Catch ex As Exception
            ' Any database or reader error ends the whole batch with one generic message, and
            ' clients already marked stay marked.
            MsgBox("ERROR ENVIANDO LAS FELICITACIONES DE CUMPLEAÑOS")
        Finally
            ' Closes the connection whether the batch finished or failed.
            CONEXION.Dispose()
        End Try


    End Sub

End Module
