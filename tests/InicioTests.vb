''' <summary>
''' Checks the main window's start state and the settings window. The page is A4 at the screen's DPI
''' plus 500 pixels, which at 96 dpi is 794 + 500 = 1294 by 1123 + 500 = 1623. A new layer sits on
''' rootPicture at 250,250, and the mug width field writes its value to the settings.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub JanelaPrincipalAbreComAPaginaProntaParaCamadas()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim g As Graphics = f.rootPicture.CreateGraphics
                   Dim w As Integer = CInt(21 / 2.54 * g.DpiX) + 500
                   Dim h As Integer = CInt(29.7 / 2.54 * g.DpiY) + 500
                   Assert.Equal(New Size(w, h), f.rootPicture.Size)
                   Assert.Same(f.rootPicture, Module1.rootPicture)
                   Assert.NotNull(f.imageManager)
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Red, 40, 30)
                   Assert.Same(f.rootPicture, c.Parent)
                   Assert.Equal(New Rectangle(250, 250, 40, 30), c.getRectangle())
               End Sub)
    End Sub

    <Fact>
    Public Sub ConfiguracoesGuardaOTamanhoDaCanecaNosSettings()
        Ui.Run(Sub()
                   Dim c As configuracoes = SubliSimples24.My.MyProject.Forms.configuracoes
                   Dim antes As Decimal = c.NumericUpDown1.Value
                   Assert.Equal(CDec(SubliSimples24.My.Settings.canecaB), antes)
                   c.NumericUpDown1.Value = 21.5D
                   ' The setting is stored as text with a comma decimal separator, and the old
                   ' value is put back at the end so later runs start from it.
                   Assert.Equal("21,5", SubliSimples24.My.Settings.canecaB)
                   Assert.Equal(21.5D, c.getValue("canecas_w"))
                   c.NumericUpDown1.Value = antes
               End Sub)
    End Sub

End Class
