' STAND-IN servers for this machine: the SMS gateway. Usage:
'   SERVIDOR.exe PUERTO_SMS LOGIN:PASSWORD:CREDITO [...]
Module Principal
    Sub Main(ByVal ARGS() As String)
        Dim GATEWAY As New SMS
        For Each CUENTA In ARGS.Skip(1)
            Dim PARTES = CUENTA.Split(":"c)
            GATEWAY.CUENTAS(PARTES(0)) = PARTES(1)
            GATEWAY.CREDITOS(PARTES(0)) = CLng(PARTES(2))
        Next
        GATEWAY.Iniciar(CInt(ARGS(0)))
        Console.WriteLine("SMS en 127.0.0.1:" & ARGS(0) & ", mensajes en " & IO.Path.GetFullPath(GATEWAY.ENVIADOS))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
