' STAND-IN for the SMS gateway (an HTTP service at a fixed address that is not reachable here).
' It answers /ws3/enviar.aspx as the gateway does: "consulta=creditos" gives the credit left; a
' send (origen, destino, mensaje) gives a result code: 0 sent, 901 bad parameters, 1005 bad login,
' 921 no credit, 2021 bad sender (4 to 11 characters), 2015 bad phone, 2005 send error. Each sent
' message is appended to the file ENVIADOS. The program reaches it through http_proxy, so the
' request line carries the whole URL.
Imports System.Net
Imports System.Net.Sockets

Public Class SMS
    Public ReadOnly CUENTAS As New Dictionary(Of String, String)
    Public ReadOnly CREDITOS As New Dictionary(Of String, Long)
    Public ENVIADOS As String = "sms_enviados.txt"
    Private ESCUCHA As TcpListener

    Public Sub Iniciar(ByVal PUERTO As Integer)
        ESCUCHA = Escuchar(PUERTO, AddressOf Atender)
    End Sub

    Public Sub Parar()
        ESCUCHA.Stop()
    End Sub

    Private Sub Atender(ByVal CLIENTE As TcpClient)
        Using CLIENTE
            Dim FLUJO = CLIENTE.GetStream()
            Dim LECTOR As New IO.StreamReader(FLUJO)
            Dim PETICION As String = LECTOR.ReadLine()
            While LECTOR.ReadLine() <> ""
            End While
            Dim RUTA As String = PETICION.Split(" "c)(1)
            Dim CUERPO As String = If(RUTA.Contains("/ws3/enviar.aspx"), Responder(RUTA), "")
            Dim ESTADO As String = If(RUTA.Contains("/ws3/enviar.aspx"), "200 OK", "404 Not Found")
            Dim BYTES = Text.Encoding.UTF8.GetBytes("HTTP/1.0 " & ESTADO & vbCrLf & "Content-Type: text/plain" & vbCrLf & "Content-Length: " & Text.Encoding.UTF8.GetByteCount(CUERPO) & vbCrLf & vbCrLf & CUERPO)
            FLUJO.Write(BYTES, 0, BYTES.Length)
        End Using
    End Sub

    ''' <summary>The gateway's answer for one request.</summary>
    Public Function Responder(ByVal RUTA As String) As String
        Dim P As New Dictionary(Of String, String)
        If RUTA.Contains("?") Then
            For Each PAR In RUTA.Substring(RUTA.IndexOf("?"c) + 1).Split("&"c)
                Dim KV = PAR.Split({"="c}, 2)
                P(KV(0)) = If(KV.Length > 1, Uri.UnescapeDataString(KV(1).Replace("+", " ")), "")
            Next
        End If
        SyncLock Me
            ' A credit query that fails answers the code negated, so that it is never read as credit.
            Dim SIGNO As String = If(P.ContainsKey("consulta"), "-", "")
            If Not P.ContainsKey("login") Or Not P.ContainsKey("password") Then Return SIGNO & "901"
            If Not CUENTAS.ContainsKey(P("login")) OrElse CUENTAS(P("login")) <> P("password") Then Return SIGNO & "1005"
            Dim LOGIN As String = P("login")
            If P.ContainsKey("consulta") Then Return If(P("consulta") = "creditos", CREDITOS(LOGIN).ToString, "-901")
            For Each CAMPO In {"origen", "destino", "mensaje"}
                If Not P.ContainsKey(CAMPO) OrElse P(CAMPO) = "" Then Return "901"
            Next
            If P("origen").Length < 4 Or P("origen").Length > 11 Then Return "2021"
            If Not Text.RegularExpressions.Regex.IsMatch(P("destino"), "^(\+?34)?[67][0-9]{8}$") Then Return "2015"
            If CREDITOS(LOGIN) <= 0 Then Return "921"
            Try
                IO.File.AppendAllText(ENVIADOS, Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & LOGIN & vbTab & P("origen") & vbTab & P("destino") & vbTab & P("mensaje") & vbLf)
            Catch
                Return "2005"
            End Try
            CREDITOS(LOGIN) -= 1
            Return "0"
        End SyncLock
    End Function
End Class
