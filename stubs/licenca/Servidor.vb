' Stand-in for the licence server, which can't be had here: it answers every request on
' 127.0.0.1 with licenca.xml, a list that licenses no serial, so every licence check is refused.
' The program reaches it as an HTTP proxy (http_proxy), so the address in the code stays as written.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module Servidor

    Public Const Licencas As String = "<?xml version=""1.0"" encoding=""utf-8""?><licencas></licencas>"

    ''' <summary>
    ''' Listens on 127.0.0.1 (port 0 picks a free one) and answers on a background thread.
    ''' </summary>
    Public Function Iniciar(porta As Integer) As TcpListener
        Dim l As New TcpListener(IPAddress.Loopback, porta)
        l.Start()
        Dim t As New Thread(Sub() Atender(l)) With {.IsBackground = True}
        t.Start()
        Return l
    End Function

    Private Sub Atender(l As TcpListener)
        Try
            While True
                Using c As TcpClient = l.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                    Dim pedido As New StringBuilder()
                    Dim buf(4095) As Byte
                    Do
                        Dim n As Integer = s.Read(buf, 0, buf.Length)
                        If n <= 0 Then Exit Do
                        pedido.Append(Encoding.ASCII.GetString(buf, 0, n))
                    Loop Until pedido.ToString().Contains(vbCrLf & vbCrLf)
                    Dim corpo As Byte() = Encoding.UTF8.GetBytes(Licencas)
                    Dim cab As String = "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf &
                        "Content-Length: " & corpo.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
                    Dim b As Byte() = Encoding.ASCII.GetBytes(cab)
                    s.Write(b, 0, b.Length)
                    s.Write(corpo, 0, corpo.Length)
                End Using
            End While
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Public Sub Main(args As String())
        Dim l As TcpListener = Iniciar(If(args.Length > 0, CInt(args(0)), 8765))
        Console.WriteLine("licenca stand-in: http://127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
