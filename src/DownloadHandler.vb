Imports CefSharp
Imports System.Windows.Forms
Imports System.IO
Imports System.Threading.Tasks

Public Class DownloadHandler
    Implements IDownloadHandler


    ''' <summary>
    ''' Full path of the most recently accepted download, built in OnBeforeDownload and read by
    ''' abrir_imagem.
    ''' </summary>
    Public caminho1 As String
    Public caminho2 As String

    Public Property ResourceDictionary As Object
    Public GetTempPath() As String

    ''' <summary>
    ''' Accepts a download only when var_licenca reads "Paga" or "Teste"; for any other licence a
    ''' message box is shown and the callback is neither continued nor disposed here.
    ''' </summary>
    Sub OnBeforeDownload(ByVal browser As CefSharp.IBrowser, ByVal downloadItem As CefSharp.DownloadItem, ByVal callback As CefSharp.IBeforeDownloadCallback) Implements CefSharp.IDownloadHandler.OnBeforeDownload

        Dim pasta As String

        If Not var_licenca.ToString = "Paga" And Not var_licenca.ToString = "Teste" Then
            MsgBox("Você precisa ter uma licença de Teste para usar esta função, entre em contato com Fulano pelo whats (00) 9 0000-0000", MsgBoxStyle.Information, "SubliSimples")
            Exit Sub
        End If

        pasta = Path.GetTempPath()

        ' A callback that is already disposed cannot be continued, so the download is left alone.
        If callback.IsDisposed Then
            Return
        End If



        Using (callback)
            downloadItem.FullPath = pasta
            ' The file goes straight into the temp folder under its suggested name, with False
            ' suppressing the save dialog; GetTempPath ends in a separator, so plain concatenation
            ' gives a full file path.
            callback.Continue(pasta + downloadItem.SuggestedFileName, False)
            caminho1 = downloadItem.FullPath & downloadItem.SuggestedFileName
        End Using
    End Sub

    ''' <summary>
    ''' Copies caminho1 into caminhox; within this class caminho1 is assigned only by
    ''' OnBeforeDownload, so it holds nothing until a licensed download has been accepted.
    ''' </summary>
    Sub abrir_imagem()

        caminhox = caminho1

    End Sub
    Sub OnDownloadUpdated(ByVal browser As CefSharp.IBrowser, ByVal downloadItem As CefSharp.DownloadItem, ByVal callback As CefSharp.IDownloadItemCallback) Implements CefSharp.IDownloadHandler.OnDownloadUpdated

        ' Updates arrive repeatedly while a download progresses; each one whose item still has a
        ' path publishes caminho1, and then the item's path is emptied.
        If Not downloadItem.FullPath = "" Then

            abrir_imagem()

            downloadItem.FullPath = ""

        End If
    End Sub
    ''' <summary>
    ''' Looks up the request URL's path, such as "/index.html", in ResourceDictionary; only
    ''' non-empty content leads to callback.Continue on a worker thread, while a miss disposes the
    ''' callback without continuing.
    ''' </summary>
    Public Sub ProcessRequestAsync(ByVal request As CefSharp.IRequest, ByVal callback As CefSharp.ICallback)
        Dim content As String = Nothing
        Dim uri As New Uri(request.Url)
        Dim fileName As String = uri.AbsolutePath

        If ResourceDictionary.TryGetValue(fileName, content) AndAlso (Not String.IsNullOrEmpty(content)) Then
            Task.Run(Function()
                         Using callback
                             callback.Continue()
                         End Using
                     End Function)
            Exit Sub
        End If
        callback.Dispose()
    End Sub

    Public Sub GetResponse(ByVal response As CefSharp.IResponse, ByRef responseLength As Long, ByRef redirectUrl As String)
        ' No redirect is issued, and responseLength is left unchanged.
        redirectUrl = Nothing
        response.StatusText = "OK"
    End Sub

    Public Shared Sub ExecuteScriptAsync(browser As IWebBrowser, script As String)
        ' The main frame is disposed once the script has been queued; the script runs
        ' asynchronously and its result is not awaited.
        Using frame As CefSharp.IFrame = browser.GetMainFrame()
            frame.ExecuteJavaScriptAsync(script, "about:blank")
        End Using
    End Sub
End Class
