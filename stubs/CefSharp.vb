' Stand-in for CefSharp and CefSharp.WinForms (an embedded Chromium that no registry serves). A
' browser is not rebuilt: ChromiumWebBrowser keeps its address and its DownloadHandler and loads
' nothing; each script it is asked to run is written to standard output. The interfaces hold only
' the members that the project calls.
Imports System.Windows.Forms

Namespace CefSharp

    Public Interface IBrowser
    End Interface

    Public Interface IRequest
        ReadOnly Property Url As String
    End Interface

    Public Interface IResponse
        Property StatusText As String
    End Interface

    Public Interface ICallback
        Inherits IDisposable
        Sub [Continue]()
    End Interface

    Public Interface IBeforeDownloadCallback
        Inherits IDisposable
        ReadOnly Property IsDisposed As Boolean
        Sub [Continue](downloadPath As String, showDialog As Boolean)
    End Interface

    Public Interface IDownloadItemCallback
    End Interface

    Public Class DownloadItem
        Public Property FullPath As String = ""
        Public Property SuggestedFileName As String = ""
    End Class

    Public Interface IDownloadHandler
        Sub OnBeforeDownload(browser As IBrowser, downloadItem As DownloadItem, callback As IBeforeDownloadCallback)
        Sub OnDownloadUpdated(browser As IBrowser, downloadItem As DownloadItem, callback As IDownloadItemCallback)
    End Interface

    Public Interface IFrame
        Inherits IDisposable
        Sub ExecuteJavaScriptAsync(code As String, scriptUrl As String)
    End Interface

    Public Interface IWebBrowser
        Function GetMainFrame() As IFrame
    End Interface

End Namespace

Namespace CefSharp.WinForms

    Public Class ChromiumWebBrowser
        Inherits Control
        Implements CefSharp.IWebBrowser

        Public ReadOnly Property Address As String
        Public Property DownloadHandler As CefSharp.IDownloadHandler

        Public Sub New(address As String)
            Me.Address = address
        End Sub

        Public Sub ExecuteScriptAsync(script As String)
            Console.WriteLine(script)
        End Sub

        Public Function GetMainFrame() As CefSharp.IFrame Implements CefSharp.IWebBrowser.GetMainFrame
            Return New Frame()
        End Function

        Private Class Frame
            Implements CefSharp.IFrame

            Public Sub ExecuteJavaScriptAsync(code As String, scriptUrl As String) Implements CefSharp.IFrame.ExecuteJavaScriptAsync
                Console.WriteLine(code)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
            End Sub
        End Class
    End Class

End Namespace
