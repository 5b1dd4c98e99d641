' Tests the licence window and its CefSharp download and resource handler. ComServidor runs each
' window test with a local TCP listener set as the default web proxy, then restores the old proxy
' and stops the listener. The window tests check the licence reset on opening, the derived serial
' and the scripts sent on save. The handler tests call OnBeforeDownload and ProcessRequestAsync
' directly with Retorno, which records which callback method ran and whether it was disposed.
Imports CefSharp

Public Class LicencaTests

    ''' <summary>
    ''' Runs a with the licence server stand-in answering as the program's proxy.
    ''' </summary>
    Private Shared Sub ComServidor(a As Action)
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint for the
        ' proxy.
        Dim l As Net.Sockets.TcpListener = LicencaServidor.Servidor.Iniciar(0)
        Dim antes As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(l.LocalEndpoint, Net.IPEndPoint).Port)
        Try
            Ui.Run(a)
        Finally
            Net.WebRequest.DefaultWebProxy = antes
            l.Stop()
        End Try
    End Sub

    Private Shared Function Abrir() As Licença
        Ui.Principal().ButtonItem_licenca.RaiseClick()
        Return SubliSimples24.My.MyProject.Forms.Licença
    End Function

    <Fact>
    Public Sub AoAbrirOServidorRecusaEOSerialSegueARegra()
        ComServidor(Sub()
                        Module1.var_licenca = "Paga"
                        Dim l As Licença = Abrir()
                        Assert.Equal("sem", Module1.var_licenca)
                        Assert.Equal("", l.TextBox_nome.Text & l.TextBox_email.Text & l.TextBox_whats.Text & l.TextBox_status.Text & l.TextBox_data.Text)
                        Assert.True(l.TabPage1.Enabled)
                        Dim numero As Long = New Scripting.FileSystemObject().GetDrive("C:").SerialNumber
                        ' The serial is the C: drive serial times 5.254 with SSP appended and
                        ' commas, dots and minus signs removed, so neither the decimal separator
                        ' nor the sign matters: 123 gives 646.242 and then 646242SSP.
                        Assert.Equal(((numero * 5.254) & "SSP").Replace(",", "").Replace(".", "").Replace("-", ""), l.TextBox_serial.Text)
                        Assert.IsType(Of DownloadHandler)(l.chromeBrowser.DownloadHandler)
                        l.Close()
                    End Sub)
    End Sub

    <Fact>
    Public Sub SalvarSoEnviaOsScriptsComNomeEmailEWhats()
        ComServidor(Sub()
                        Dim l As Licença = Abrir()
                        l.TabControl1.SelectedTab = l.TabPage1
                        Dim saida As New IO.StringWriter()
                        Dim console0 As IO.TextWriter = Console.Out
                        ' The scripts sent to the browser are expected on standard output, so it
                        ' is captured here, and Finally restores it even if an assertion fails.
                        Console.SetOut(saida)
                        Try
                            Ui.Mensagens.Clear()
                            l.TextBox3email.Text = "ana@exemplo.com"
                            l.TextBox1whats.Text = "11 99999-0000"
                            l.Button4.PerformClick()
                            ' Without a name nothing is written, and a message asks for the name.
                            Assert.Equal("", saida.ToString())
                            Assert.Contains(Ui.Mensagens, Function(m) m.Contains("Digite o Nome"))
                            l.TextBox2_nome.Text = "Ana D'Ávila"
                            l.Button4.PerformClick()
                        Finally
                            Console.SetOut(console0)
                        End Try
                        Dim scripts As String() = saida.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
                        Assert.Equal(5, scripts.Length)
                        ' Five lines come in order: name, email, the whats field, serial, and the
                        ' click on the save button. The apostrophe in the name is escaped with a
                        ' backslash for the script string.
                        Assert.Contains("Ana D\'Ávila", scripts(0))
                        Assert.Contains("ana@exemplo.com", scripts(1))
                        Assert.Contains("11 99999-0000", scripts(2))
                        Assert.Contains(l.TextBox_serial.Text, scripts(3))
                        Assert.Contains("ImageButton_salvar').click()", scripts(4))
                        l.Close()
                    End Sub)
    End Sub

    ''' <summary>
    ''' Implements both callback interfaces, so one object can record the download path, whether the
    ''' request went on, and its disposal, which IsDisposed reports.
    ''' </summary>
    Private Class Retorno
        Implements IBeforeDownloadCallback, ICallback
        Public Caminho As String
        Public Continuou As Boolean
        Public Descartado As Boolean

        Public ReadOnly Property IsDisposed As Boolean Implements IBeforeDownloadCallback.IsDisposed
            Get
                Return Descartado
            End Get
        End Property

        Public Sub ContinueDownload(downloadPath As String, showDialog As Boolean) Implements IBeforeDownloadCallback.Continue
            Caminho = downloadPath
        End Sub

        Public Sub ContinueRequest() Implements ICallback.Continue
            Continuou = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Descartado = True
        End Sub
    End Class

    Private Class Pedido
        Implements IRequest
        Public Property Url As String Implements IRequest.Url
    End Class

    <Fact>
    Public Sub DownloadSoComLicencaEVaiParaATemp()
        Ui.Run(Sub()
                   Dim h As New DownloadHandler()
                   Dim item As New DownloadItem With {.SuggestedFileName = "arte.png"}
                   Dim r As New Retorno()
                   Module1.var_licenca = "sem"
                   Ui.Mensagens.Clear()
                   h.OnBeforeDownload(Nothing, item, r)
                   Assert.Null(r.Caminho)
                   Assert.False(r.Descartado)
                   ' Without a licence the download gets no path, the callback is left undisposed,
                   ' and exactly one message is shown.
                   Assert.Single(Ui.Mensagens)

                   Module1.var_licenca = "Teste"
                   h.OnBeforeDownload(Nothing, item, r)
                   h.OnDownloadUpdated(Nothing, item, Nothing)
                   ' The licence goes back to sem before the assertions, so a failure does not
                   ' leave it set for later tests.
                   Module1.var_licenca = "sem"
                   Dim esperado As String = IO.Path.GetTempPath() & "arte.png"
                   Assert.Equal(esperado, r.Caminho)
                   Assert.True(r.Descartado)
                   Assert.Equal(esperado, Module1.caminhox)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProcessRequestAsyncContinuaSoUmCaminhoConhecido()
        Dim h As New DownloadHandler With {.ResourceDictionary = New Dictionary(Of String, String) From {{"/index.html", "<html></html>"}}}
        Dim conhecido As New Retorno()
        h.ProcessRequestAsync(New Pedido With {.Url = "http://local/index.html"}, conhecido)
        Dim desconhecido As New Retorno()
        h.ProcessRequestAsync(New Pedido With {.Url = "http://local/outro.html"}, desconhecido)
        Dim fim As Date = Now.AddSeconds(5)
        ' ProcessRequestAsync may finish on another thread, so the test polls for up to 5 seconds
        ' until the known request's callback is disposed.
        While Not conhecido.Descartado AndAlso Now < fim
            Threading.Thread.Sleep(20)
        End While
        Assert.True(conhecido.Continuou)
        Assert.True(conhecido.Descartado)
        Assert.False(desconhecido.Continuou)
        Assert.True(desconhecido.Descartado)
    End Sub

End Class
