' Tests the buttons that list images from a supplier page, and the double-click that loads one
' onto the page, against a small HTTP server on loopback built by Servir. Each button keeps links
' by its own rule, and the list shows absolute addresses. An unreachable address yields an empty
' list and one message. BuscaTests checks by reflection that the search window shares the main
' window's imageManager.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class ModelosTests

    ''' <summary>
    ''' Size numbers that the button rules may match in addresses. Servir keeps a port only if its
    ''' digits contain none of them, so the port itself cannot trigger a match.
    ''' </summary>
    Private Shared ReadOnly Numeros As String() = {"600", "250", "540", "768", "731", "300", "340", "640", "642", "450", "1024", "99", "214", "542", "150", "400", "200"}

    ''' <summary>
    ''' A supplier page and its images on 127.0.0.1, at a port whose digits hold none of the sizes.
    ''' </summary>
    Private Shared Function Servir(ByRef base As String) As TcpListener
        Dim l As TcpListener
        Do
            l = New TcpListener(IPAddress.Loopback, 0)
            l.Start()
            Dim porta As String = CType(l.LocalEndpoint, IPEndPoint).Port.ToString()
            ' A port such as 54012 contains 540, so that listener is stopped and the loop tries
            ' another free port.
            If Not Numeros.Any(Function(n) porta.Contains(n)) Then Exit Do
            l.Stop()
        Loop
        base = "http://127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port
        Dim pagina As Byte() = Encoding.UTF8.GetBytes("<html><body><a href=""a-150x150.png"">a</a> <a href=""b-300x300.jpg"">b</a>" &
            "<a href=""c-300x300.jpg"">c</a><a href=""d-600x600.png"">d</a><a href=""mailto:loja@exemplo.com"">m</a>" &
            "<a href=""../img/e-300x300.png"">e</a><a href=""//cdn.exemplo.com/f-300x300.png"">f</a></body></html>")
        Dim imagem As New IO.MemoryStream()
        Using b As New Bitmap(30, 20)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.FromArgb(200, 100, 0))
            End Using
            b.Save(imagem, Imaging.ImageFormat.Png)
        End Using
        Dim servidor As TcpListener = l
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              While True
                                                  Using c As TcpClient = servidor.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                                      Dim r As New IO.StreamReader(s)
                                                      Dim linha As String = r.ReadLine()
                                                      ' Headers are read and dropped up to the blank line.
                                                      ' A closed stream gives Nothing, which VB compares
                                                      ' equal to an empty string, so the loop also ends
                                                      ' then.
                                                      While r.ReadLine() <> ""
                                                      End While
                                                      ' Any request line naming .png or .jpg gets the same
                                                      ' 30 × 20 PNG, and every other path gets the page.
                                                      Dim corpo As Byte() = If(linha.Contains(".png") Or linha.Contains(".jpg"), imagem.ToArray(), pagina)
                                                      ' Content-Length together with Connection: close
                                                      ' lets the client read exactly the body and then see
                                                      ' the connection end.
                                                      Dim cab As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & corpo.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                      s.Write(cab, 0, cab.Length)
                                                      s.Write(corpo, 0, corpo.Length)
                                                  End Using
                                              End While
                                          Catch ex As Exception
                                          End Try
                                      End Sub) With {.IsBackground = True}
        t.Start()
        Return l
    End Function

    Private Shared Function Listar(f As SubliSimples, botao As DevComponents.DotNetBar.ButtonItem, endereco As String, filtro As String) As String()
        f.TextBoxItem_endereco.Text = endereco
        f.TextBoxItem_filtro.Text = filtro
        botao.RaiseClick()
        ' The items are read right after the click, so the listing has to be complete by then.
        Return f.ListBox1.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub CadaBotaoListaOQueSuaRegraGuarda()
        Dim base As String = Nothing
        Dim l As TcpListener = Servir(base)
        Try
            Ui.Run(Sub()
                       Dim f As SubliSimples = Ui.Principal()
                       Dim pagina As String = base & "/loja/pagina.html"
                       Assert.Equal({base & "/loja/b-300x300.jpg"}, Listar(f, f.ButtonItem_modCanecas, pagina, "b"))
                       Assert.Equal({base & "/loja/a-150x150.png"}, Listar(f, f.ButtonItem_mod150, pagina, ""))
                       ' a page address with no extension, and a link to another host
                       Assert.Equal({base & "/loja/b-300x300.jpg", base & "/loja/c-300x300.jpg", base & "/img/e-300x300.png", "http://cdn.exemplo.com/f-300x300.png"},
                                    Listar(f, f.ButtonItem_modAlmofadas, base & "/loja/pagina", ""))
                       Ui.Mensagens.Clear()
                       ' Nothing listens on port 1, so the request fails, the list stays empty and
                       ' one message is shown.
                       Assert.Empty(Listar(f, f.ButtonItem_modCamisetas, "http://127.0.0.1:1/loja/pagina.html", ""))
                       Assert.Single(Ui.Mensagens)
                   End Sub)
        Finally
            l.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub DuploCliqueNoEnderecoPoeAImagemNaPagina()
        Dim base As String = Nothing
        Dim l As TcpListener = Servir(base)
        Try
            Ui.Run(Sub()
                       Dim f As SubliSimples = Ui.Principal()
                       Listar(f, f.ButtonItem_mod150, base & "/loja/pagina.html", "")
                       f.ListBox1.SelectedIndex = 0
                       Ui.Evento(f.ListBox1, "OnDoubleClick", EventArgs.Empty)
                       Dim c As MyPictureBox = Assert.Single(f.imageManager.getLayers())
                       ' The chosen image becomes the only layer, at the default 250,250 and with
                       ' the bitmap's own 30 × 20 size.
                       Assert.Equal(New Rectangle(250, 250, 30, 20), c.getRectangle())
                       Assert.Equal(Color.FromArgb(200, 100, 0).ToArgb, CType(c.getImage(), Bitmap).GetPixel(10, 10).ToArgb)
                   End Sub)
        Finally
            l.Stop()
        End Try
    End Sub

End Class

Public Class BuscaTests

    <Fact>
    Public Sub JanelaDeBuscaUsaOManagerImageDaPrincipal()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   f.ButtonItem_busca.RaiseClick()
                   Dim b As busca_google = SubliSimples24.My.MyProject.Forms.busca_google
                   ' imageManager is a private field of busca_google, so reflection reads it to
                   ' compare the two instances.
                   Dim campo = GetType(busca_google).GetField("imageManager", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   Assert.Same(f.imageManager, campo.GetValue(b))
                   b.Close()
               End Sub)
    End Sub

End Class
