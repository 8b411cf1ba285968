' STAND-IN helper shared by the SMS gateway and the mail server stand-ins.
Imports System.Net
Imports System.Net.Sockets

Friend Module Escucha
    ''' <summary>Listens on 127.0.0.1:PUERTO and serves each connection with ATENDER on its own thread.</summary>
    Friend Function Escuchar(ByVal PUERTO As Integer, ByVal ATENDER As Action(Of TcpClient)) As TcpListener
        Dim ESCUCHA As New TcpListener(IPAddress.Loopback, PUERTO)
        ESCUCHA.Start()
        Dim HILO As New Threading.Thread(Sub()
                                             While True
                                                 Dim CLIENTE As TcpClient
                                                 Try
                                                     CLIENTE = ESCUCHA.AcceptTcpClient()
                                                 Catch
                                                     Exit While
                                                 End Try
                                                 Dim SESION As New Threading.Thread(Sub() ATENDER(CLIENTE)) With {.IsBackground = True}
                                                 SESION.Start()
                                             End While
                                         End Sub) With {.IsBackground = True}
        HILO.Start()
        Return ESCUCHA
    End Function
End Module
