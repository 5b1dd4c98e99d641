Imports System.IO

''' <summary>
''' Hosts a browser in which double-clicking an image downloads it and opens the design screen with
''' it.
''' </summary>
Public Class busca_google

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        WebBrowser1.Navigate("www.google.com.br")
    End Sub


    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim Doc As HtmlDocument = Me.WebBrowser1.Document
        ' Each completed load gives a new Document, so the handler is attached to its body again; a
        ' page with frames completes several times with the same body, which keeps one handler.
        RemoveHandler Doc.Body.DoubleClick, New HtmlElementEventHandler(AddressOf WebBrowser1_DoubleClick)
        AddHandler Doc.Body.DoubleClick, New HtmlElementEventHandler(AddressOf WebBrowser1_DoubleClick)
    End Sub

    Dim mousePoint As Point
    Dim imageManager As ManagerImage = SubliSimples.imageManager
    Public WithEvents CurrentDocument As HtmlDocument


    Private Sub WebBrowser1_DoubleClick(sender As Object, e As HtmlElementEventArgs)
        CurrentDocument = WebBrowser1.Document
        Try
            mousePoint = e.ClientMousePosition
            Dim element As HtmlElement = CurrentDocument.GetElementFromPoint(mousePoint)

            ' The src of the element under the pointer is downloaded as raw bytes by WebClient and
            ' decoded by Bitmap.
            Dim src As String = element.GetAttribute("src")


            imgVideo.Image = New Bitmap(New MemoryStream(New System.Net.WebClient().DownloadData(src)))

            imageManager.create(imgVideo.Image, True, False, False, False)

            ' Simulates a click on the design button.
            SubliSimples.btDesing.RaiseClick()


        Catch ex As Exception
            ' Any failure, from a missing element to a download or decode error, ends here.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
