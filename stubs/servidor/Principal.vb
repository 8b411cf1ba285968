' STAND-IN servers for this machine: the SMS gateway and the mail server. Usage:
'   SERVIDOR.exe PUERTO_SMS LOGIN:PASSWORD:CREDITO [...] [--correo PUERTO CERTIFICADO.pfx CARPETA LOGIN:PASSWORD [...]]
Module Principal
    Sub Main(ByVal ARGS() As String)
        Dim CORTE As Integer = If(Array.IndexOf(ARGS, "--correo") < 0, ARGS.Length, Array.IndexOf(ARGS, "--correo"))
        Dim GATEWAY As New SMS
        For Each CUENTA In ARGS.Take(CORTE).Skip(1)
            Dim PARTES = CUENTA.Split(":"c)
            GATEWAY.CUENTAS(PARTES(0)) = PARTES(1)
            GATEWAY.CREDITOS(PARTES(0)) = CLng(PARTES(2))
        Next
        GATEWAY.Iniciar(CInt(ARGS(0)))
        Console.WriteLine("SMS en 127.0.0.1:" & ARGS(0) & ", mensajes en " & IO.Path.GetFullPath(GATEWAY.ENVIADOS))
        If CORTE < ARGS.Length Then
            Dim SMTP As New Correo With {.CARPETA = ARGS(CORTE + 3), .CERTIFICADO = New Security.Cryptography.X509Certificates.X509Certificate2(ARGS(CORTE + 2), "")}
            For Each CUENTA In ARGS.Skip(CORTE + 4)
                SMTP.CUENTAS(CUENTA.Substring(0, CUENTA.IndexOf(":"c))) = CUENTA.Substring(CUENTA.IndexOf(":"c) + 1)
            Next
            SMTP.Iniciar(CInt(ARGS(CORTE + 1)))
            Console.WriteLine("SMTP en 127.0.0.1:" & ARGS(CORTE + 1) & ", correo en " & IO.Path.GetFullPath(SMTP.CARPETA))
        End If
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
