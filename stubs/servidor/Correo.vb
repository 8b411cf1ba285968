' STAND-IN for the mail server that ENVIAR_EMAIL reaches (SMTP with STARTTLS at a fixed host, not
' reachable here). It speaks the part of SMTP a mail client uses: EHLO/HELO, STARTTLS (TLS 1.0 to
' 1.2, as Mono's SmtpClient offers TLS 1.0 only), AUTH LOGIN and PLAIN against the accounts it
' keeps, MAIL FROM, RCPT TO, DATA, RSET, NOOP and QUIT. Each message received is stored as a .eml
' file in the folder CARPETA.
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates

Public Class Correo
    Public ReadOnly CUENTAS As New Dictionary(Of String, String)
    Public CARPETA As String = "correo_recibido"
    Public CERTIFICADO As X509Certificate2
    Private ESCUCHA As TcpListener

    Public Sub Iniciar(ByVal PUERTO As Integer)
        IO.Directory.CreateDirectory(CARPETA)
        ESCUCHA = Escuchar(PUERTO, AddressOf Atender)
    End Sub

    Public Sub Parar()
        ESCUCHA.Stop()
    End Sub

    Private Sub Atender(ByVal CLIENTE As TcpClient)
        Using CLIENTE
            Dim FLUJO As IO.Stream = CLIENTE.GetStream()
            Dim LECTOR As New IO.StreamReader(FLUJO, Text.Encoding.ASCII)
            Dim ESCRITOR As New IO.StreamWriter(FLUJO, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
            Dim CIFRADO As Boolean = False, USUARIO As String = "", DE As String = "", PARA As New List(Of String)
            ESCRITOR.WriteLine("220 smtp ESMTP")
            Try
                Do
                    Dim LINEA As String = LECTOR.ReadLine()
                    If LINEA Is Nothing Then Exit Do
                    Dim ORDEN As String = LINEA.Split(" "c)(0).ToUpperInvariant()
                    Select Case ORDEN
                        Case "EHLO", "HELO"
                            ESCRITOR.WriteLine("250-smtp")
                            ESCRITOR.WriteLine(If(CIFRADO, "250-AUTH LOGIN PLAIN", "250-STARTTLS"))
                            ESCRITOR.WriteLine("250 8BITMIME")
                        Case "STARTTLS"
                            ESCRITOR.WriteLine("220 2.0.0 Ready to start TLS")
                            Dim SSL As New SslStream(FLUJO, False)
                            SSL.AuthenticateAsServer(CERTIFICADO, False, Global.System.Security.Authentication.SslProtocols.Tls Or Global.System.Security.Authentication.SslProtocols.Tls11 Or Global.System.Security.Authentication.SslProtocols.Tls12, False)
                            FLUJO = SSL
                            LECTOR = New IO.StreamReader(FLUJO, Text.Encoding.ASCII)
                            ESCRITOR = New IO.StreamWriter(FLUJO, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                            CIFRADO = True
                        Case "AUTH"
                            Dim PARTES = LINEA.Split(" "c)
                            Dim LOGIN As String, CLAVE As String
                            If Not CIFRADO Then
                                ESCRITOR.WriteLine("530 5.7.0 Must issue a STARTTLS command first")
                                Continue Do
                            ElseIf PARTES(1).ToUpperInvariant() = "PLAIN" Then
                                If PARTES.Length < 3 Then ESCRITOR.WriteLine("334 ")
                                Dim DATOS = Base64(If(PARTES.Length < 3, LECTOR.ReadLine(), PARTES(2))).Split(ChrW(0))
                                LOGIN = DATOS(1) : CLAVE = DATOS(2)
                            Else
                                ESCRITOR.WriteLine("334 VXNlcm5hbWU6")
                                LOGIN = Base64(LECTOR.ReadLine())
                                ESCRITOR.WriteLine("334 UGFzc3dvcmQ6")
                                CLAVE = Base64(LECTOR.ReadLine())
                            End If
                            If CUENTAS.ContainsKey(LOGIN) AndAlso CUENTAS(LOGIN) = CLAVE Then
                                USUARIO = LOGIN
                                ESCRITOR.WriteLine("235 2.7.0 Accepted")
                            Else
                                ESCRITOR.WriteLine("535 5.7.8 Username and Password not accepted")
                            End If
                        Case "MAIL"
                            If USUARIO = "" Then
                                ESCRITOR.WriteLine("530 5.7.0 Authentication Required")
                            Else
                                DE = Direccion(LINEA) : PARA.Clear()
                                ESCRITOR.WriteLine("250 2.1.0 OK")
                            End If
                        Case "RCPT"
                            If DE = "" Then
                                ESCRITOR.WriteLine("503 5.5.1 MAIL first")
                            Else
                                PARA.Add(Direccion(LINEA))
                                ESCRITOR.WriteLine("250 2.1.5 OK")
                            End If
                        Case "DATA"
                            If PARA.Count = 0 Then
                                ESCRITOR.WriteLine("503 5.5.1 RCPT first")
                                Continue Do
                            End If
                            ESCRITOR.WriteLine("354 Go ahead")
                            Dim MENSAJE As New Text.StringBuilder
                            Do
                                Dim L As String = LECTOR.ReadLine()
                                If L Is Nothing OrElse L = "." Then Exit Do
                                ' Only a line that begins with two dots loses its first dot here.
                                ' Under the SMTP standard, a receiving server removes the leading
                                ' dot from any line that starts with a dot and has more
                                ' characters. So a line ".x" is stored unchanged by this stub but
                                ' as "x" by such a server.
                                MENSAJE.Append(If(L.StartsWith(".."), L.Substring(1), L)).Append(vbCrLf)
                            Loop
                            Dim ARCHIVO = IO.Path.Combine(CARPETA, Now.ToString("yyyyMMdd_HHmmss_fffffff") & ".eml")
                            IO.File.WriteAllText(ARCHIVO, "X-Envelope-From: " & DE & vbCrLf & "X-Envelope-To: " & String.Join(", ", PARA) & vbCrLf & MENSAJE.ToString)
                            DE = "" : PARA.Clear()
                            ESCRITOR.WriteLine("250 2.0.0 OK")
                        Case "RSET"
                            DE = "" : PARA.Clear()
                            ESCRITOR.WriteLine("250 2.0.0 OK")
                        Case "NOOP"
                            ESCRITOR.WriteLine("250 2.0.0 OK")
                        Case "QUIT"
                            ESCRITOR.WriteLine("221 2.0.0 closing connection")
                            Exit Do
                        Case Else
                            ESCRITOR.WriteLine("502 5.5.1 Unrecognized command")
                    End Select
                Loop
            Catch EX As Exception
                Console.Error.WriteLine("SMTP: " & EX.Message)
            End Try
        End Using
    End Sub

    Private Shared Function Base64(ByVal TEXTO As String) As String
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(TEXTO.Trim))
    End Function

    Private Shared Function Direccion(ByVal LINEA As String) As String
        Dim M = Text.RegularExpressions.Regex.Match(LINEA, "<([^>]*)>")
        Return If(M.Success, M.Groups(1).Value, LINEA.Substring(LINEA.IndexOf(":"c) + 1).Trim)
    End Function
End Class
