''' <summary>
''' Checks the export window. Pagina builds a page with a red layer at 250,250 and a blue one at
''' 400,500, and Abrir opens the window from the main form. Salvar picks a preview context-menu item
''' and reads back the saved file. Exported images use paper coordinates, which are the page less
''' its 250-pixel margin on each side. A third test checks that exporting a layer without a paid
''' licence only shows a message and writes no file.
''' </summary>
Public Class ExportarTests

    Private Shared Function Pagina() As SubliSimples
        Dim f As SubliSimples = Ui.Principal()
        Ui.Camada(f, Color.Red, 100, 80)
        Ui.Camada(f, Color.Blue, 50, 50).setRectangle(New Rectangle(400, 500, 50, 50))
        Return f
    End Function

    Private Shared Function Abrir(f As SubliSimples) As Exportar
        f.ButtonItem_exportar.RaiseClick()
        Dim ex As Exportar = SubliSimples24.My.MyProject.Forms.Exportar
        Ui.Esperar(200)
        Return ex
    End Function

    Private Shared Function Salvar(ex As Exportar, item As String, nome As String) As Bitmap
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), nome)
        ' Deleting first ensures the file checked below was written by this save and not left by
        ' an earlier run.
        IO.File.Delete(arquivo)
        Dim pic As MyPictureBox = ex.Panel1.Controls(0)
        ' The dialog and the path are handed to Ui before the menu click that shows the save
        ' dialog.
        Ui.Dialogo = ex.SaveFileDialog1
        Ui.Arquivo = arquivo
        Ui.Mouse(pic, "OnMouseDown", 5, 5, MouseButtons.Right)
        Menus.Clicar(item)
        Using b As New Bitmap(arquivo)
            Assert.Equal(If(nome.EndsWith(".png"), Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg), b.RawFormat)
            ' The copy keeps the pixels after the file-backed bitmap is disposed, which releases
            ' the lock GDI+ holds on the file.
            Return New Bitmap(b)
        End Using
    End Function

    <Fact>
    Public Sub PaginaInteiraEmPngTemOTamanhoDoPapelEAsCamadas()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Pagina()
                   Dim papel As New Size(f.rootPicture.Width - 500, f.rootPicture.Height - 500)
                   Dim ex As Exportar = Abrir(f)
                   ' the preview lies wholly inside the window, also after a resize
                   Dim caixa As Control = ex.Panel1.Controls(0)
                   Assert.True(ex.Panel1.ClientRectangle.Contains(caixa.Bounds), caixa.Bounds.ToString)
                   ex.Height -= 40
                   Ui.Esperar(200)
                   Assert.True(ex.Panel1.ClientRectangle.Contains(caixa.Bounds), caixa.Bounds.ToString)
                   Dim img As Bitmap = Salvar(ex, "Exportar Imagem Inteira", "pagina.png")
                   Assert.Equal(papel, img.Size)
                   ' Paper 10,10 is page 260,260, inside the red layer, and 170,270 is page
                   ' 420,520, inside the blue one. 600,900 lies on no layer, so the PNG is
                   ' transparent there.
                   Assert.Equal(Color.Red.ToArgb, img.GetPixel(10, 10).ToArgb)
                   Assert.Equal(Color.Blue.ToArgb, img.GetPixel(170, 270).ToArgb)
                   Assert.Equal(0, img.GetPixel(600, 900).A)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelecaoMovidaNaPreviaExportaAquelaArea()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Ui.Camada(f, Color.Green, 100, 100).setRectangle(New Rectangle(630, 630, 100, 100))
                   Dim ex As Exportar = Abrir(f)
                   Dim pic As MyPictureBox = ex.Panel1.Controls(0)
                   ' s scales paper pixels to preview pixels, so the mouse events below are given
                   ' as paper units times s.
                   Dim s As Single = pic.Width / (f.rootPicture.Width - 500)
                   Assert.Equal(500, pic.getRectangle().X)
                   Ui.Mouse(pic, "OnMouseDown", 520 * s, 520 * s)
                   Ui.Mouse(pic, "OnMouseMove", 400 * s, 400 * s)
                   Ui.Mouse(pic, "OnMouseUp", 400 * s, 400 * s)
                   Dim sel As Rectangle = pic.getRectangle()
                   ' The drag of -120 moves the selection from 500 to 380, and the range allows
                   ' for rounding through s.
                   Assert.InRange(sel.X, 370, 390)
                   Dim img As Bitmap = Salvar(ex, "Exportar Seleção", "selecao.jpg")
                   Assert.Equal(sel.Size, img.Size)
                   ' the green square covers paper 380..480: its pixels are at the selection's place
                   Dim p As Color = img.GetPixel(390 - sel.X + 5, 390 - sel.Y + 5)
                   Assert.True(p.G > 100 AndAlso p.R < 60, p.ToString)
                   Dim fundo As Color = img.GetPixel(sel.Width - 5, sel.Height - 5)
                   ' A JPEG has no alpha, so the empty corner must come out near white; the
                   ' thresholds allow for compression noise.
                   Assert.True(fundo.R > 240 AndAlso fundo.G > 240 AndAlso fundo.B > 240, fundo.ToString)
                   ' on an image 300 pixels tall the first selection lies inside it
                   pic = ex._exportar(f.imageManager, New Rectangle(0, 0, 900, 800), False)
                   Assert.True(New Rectangle(0, 0, 400, 300).Contains(pic.getRectangle()), pic.getRectangle().ToString)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportarSelecionadoSemLicencaPagaNaoGravaNada()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Red, 100, 80)
                   Module1.var_licenca = "sem"
                   Ui.Mensagens.Clear()
                   Ui.Mouse(c, "OnMouseDown", 300, 300, MouseButtons.Right)
                   ' Counting the temp files before and after shows that nothing was written.
                   Dim arquivos As Integer = IO.Directory.GetFiles(IO.Path.GetTempPath()).Length
                   Menus.Clicar("Exportar Selecionado")
                   Ui.Esperar(300)
                   Assert.Contains(Ui.Mensagens, Function(m) m.Contains("Licença Paga"))
                   Assert.Equal(arquivos, IO.Directory.GetFiles(IO.Path.GetTempPath()).Length)
               End Sub)
    End Sub

End Class
