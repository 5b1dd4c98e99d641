''' <summary>
''' Exercises editing on the main window through simulated mouse and key events: dragging, sizing
''' presets in centimetres, brightness, copy and paste, delete, reordering, cropping, free drawing,
''' zoom, and the resize and circle helpers on plain controls. Ui.Camada places a new layer at page
''' position 250,250. The list from imageManager.getLayers runs bottom to top, and each layer's
''' Parent is the layer below it, with the lowest one parented to rootPicture. Selecionar picks a
''' layer by clicking its page coordinates on the topmost layer control.
''' </summary>
Public Class EdicaoTests

    ''' <summary>
    ''' Formats a pixel length as centimetres with two decimals in the current culture: 280 px at 96
    ''' dpi gives 280 × 2.54 / 96 = 7.408, shown as 7,41 or 7.41 depending on the decimal separator.
    ''' </summary>
    Private Shared Function Cm(px As Integer, dpi As Single) As String
        Return FormatNumber(px * 2.54D / dpi, 2).ToString
    End Function

    ''' <summary>
    ''' Clicks at page coordinates on the last, topmost layer control, which is as large as the page
    ''' (see the zoom test), so the click reaches it wherever it falls. The tests expect the layer
    ''' under the point to become current, as Delete after a click at 420,420 removes b.
    ''' </summary>
    Private Shared Sub Selecionar(c As MyPictureBox, x As Integer, y As Integer)
        Dim topo As MyPictureBox = SubliSimples24.My.MyProject.Forms.SubliSimples.imageManager.getLayers().Last
        Ui.Mouse(topo, "OnMouseDown", x, y)
        Ui.Mouse(topo, "OnMouseUp", x, y)
    End Sub

    <Fact>
    Public Sub ArrastarMoveACamadaEMostraOLugarEmCm()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Red, 100, 80)
                   ' The drag moves 30 right and 20 down, so the layer at 250,250 ends at 280,270,
                   ' and the x and y fields must show those positions in centimetres.
                   Ui.Mouse(c, "OnMouseDown", 260, 260)
                   Ui.Mouse(c, "OnMouseMove", 290, 280)
                   Ui.Mouse(c, "OnMouseUp", 290, 280)
                   Assert.Equal(New Rectangle(280, 270, 100, 80), c.getRectangle())
                   Dim dpi As Single = c.CreateGraphics.DpiX
                   Assert.Equal(Cm(280, dpi), f.UpDown_x.Text)
                   Assert.Equal(Cm(270, dpi), f.UpDown_y.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TamanhoDeCanecaDa20Por9CmNoLugarAtual()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Red, 100, 80)
                   Selecionar(c, 300, 300)
                   f.ButtonItem_caneca.RaiseClick()
                   Dim g As Graphics = c.CreateGraphics
                   Dim r As Rectangle = c.getRectangle()
                   ' At 96 dpi, 20 cm is CInt(755.9) = 756 pixels wide and 9 cm is CInt(340.2) =
                   ' 340 pixels tall. X staying within one pixel of 250 means the resize keeps the
                   ' layer's left edge, allowing for rounding.
                   Assert.Equal(CInt(20 / 2.54F * g.DpiX), r.Width)
                   Assert.Equal(CInt(9 / 2.54F * g.DpiY), r.Height)
                   Assert.InRange(r.X, 249, 251)
                   Assert.Equal(20D, f.UpDown_tx.Value)
                   ' the right-click preset reads the shirt size from configuracoes
                   Ui.Mouse(c, "OnMouseDown", 300, 300, MouseButtons.Right)
                   Menus.Clicar("Aplicar Tamanho de Camiseta")
                   ' 29 cm at 96 dpi is CInt(1096.1) = 1096 pixels, and the height field must end
                   ' at 20.
                   Assert.Equal(CInt(29 / 2.54F * g.DpiX), c.getRectangle().Width)
                   Assert.Equal(20D, f.UpDown_ty.Value)
                   ' one key typed into a field that a click filled, then Enter, sizes the layer in cm
                   Dim d As MyPictureBox = Ui.Camada(f, Color.Blue, 100, 80)
                   Selecionar(d, 300, 300)
                   ' The text goes into the NumericUpDown's inner TextBox, as typing would, and
                   ' only the Enter key applies it; at 96 dpi, 4 cm becomes CInt(151.2) = 151
                   ' pixels.
                   f.UpDown_tx.Controls.OfType(Of TextBox).First.Text = "4"
                   Ui.Evento(f.UpDown_tx, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal(CInt(4 / 2.54F * g.DpiX), d.getRectangle().Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub BrilhoMudaOsPixelsEVoltaAoOriginal()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.FromArgb(100, 50, 50), 60, 60)
                   Selecionar(c, 270, 270)
                   ' Setting Value raises the track bar's handler; at 40 the pixel 100,50,50 must
                   ' pass 140 in red and 90 in green.
                   f.TrackBar2.Value = 40
                   Assert.Equal("40", f.brilhoLabel.Text)
                   Dim claro As Color = CType(c.getImage(), Bitmap).GetPixel(30, 30)
                   Assert.True(claro.R > 140 AndAlso claro.G > 90, claro.ToString)
                   f.TrackBar2.Value = 0
                   ' Back at 0 the pixel must equal the original exactly, so each change has to
                   ' start from the untouched image rather than from the brightened one.
                   Assert.Equal(Color.FromArgb(100, 50, 50).ToArgb, CType(c.getImage(), Bitmap).GetPixel(30, 30).ToArgb)
               End Sub)
    End Sub

    <Fact>
    Public Sub CtrlCCtrlVColaUmaCamada50UnidadesAdiante()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Blue, 60, 40)
                   Selecionar(c, 270, 270)
                   Ui.Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
                   ' The paste lands 50 pixels right and down of the copied layer, 250 + 50 = 300,
                   ' and sits on top with the copied layer as its Parent.
                   Ui.Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
                   ' Releasing Control ends the shortcut, so the lone V that follows must not
                   ' paste again and the count stays at 2.
                   Ui.Evento(f, "OnKeyUp", New KeyEventArgs(Keys.ControlKey))
                   Dim camadas As List(Of MyPictureBox) = f.imageManager.getLayers()
                   Assert.Equal(2, camadas.Count)
                   Assert.Equal(New Rectangle(300, 300, 60, 40), camadas(1).getRectangle())
                   Assert.Same(c, camadas(1).Parent)
                   Ui.Evento(f, "OnKeyDown", New KeyEventArgs(Keys.V))
                   Assert.Equal(2, camadas.Count)
               End Sub)
    End Sub

    ''' <summary>
    ''' Three layers a, b, c, bottom to top, each at its own place.
    ''' </summary>
    Private Shared Sub Tres(f As SubliSimples, ByRef a As MyPictureBox, ByRef b As MyPictureBox, ByRef c As MyPictureBox)
        a = Ui.Camada(f, Color.Red, 50, 50)
        b = Ui.Camada(f, Color.Green, 50, 50)
        c = Ui.Camada(f, Color.Blue, 50, 50)
        ' a keeps the default 250,250, so the three 50 × 50 squares do not overlap and each can be
        ' clicked alone.
        b.setRectangle(New Rectangle(400, 400, 50, 50))
        c.setRectangle(New Rectangle(500, 500, 50, 50))
    End Sub

    <Fact>
    Public Sub DeleteRemoveACamadaEMantemACorrente()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim a, b, c As MyPictureBox
                   Tres(f, a, b, c)
                   Selecionar(b, 420, 420)
                   Ui.Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                   ' Removing the middle layer rejoins the chain: c, which sat on b, now hangs
                   ' from a.
                   Assert.Equal({a, c}, f.imageManager.getLayers())
                   Assert.Same(a, c.Parent)
                   Assert.Same(f.rootPicture, a.Parent)
               End Sub)
    End Sub

    <Fact>
    Public Sub FrenteETrasReordenamListaEControles()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim a, b, c As MyPictureBox
                   Tres(f, a, b, c)
                   Selecionar(a, 260, 260)
                   ' Front moves a to the end of the list and re-parents the controls to match the
                   ' new order; Back restores both the list and the parents.
                   f.ButtonItem_frente.RaiseClick()
                   Assert.Equal({b, c, a}, f.imageManager.getLayers())
                   Assert.Same(f.rootPicture, b.Parent)
                   Assert.Same(c, a.Parent)
                   f.ButtonItem_tras.RaiseClick()
                   Assert.Equal({a, b, c}, f.imageManager.getLayers())
                   Assert.Same(f.rootPicture, a.Parent)
                   Assert.Same(a, b.Parent)
                   Assert.Same(b, c.Parent)
               End Sub)
    End Sub

    <Fact>
    Public Sub CorteQuadradoECircularCortamNaMoldura()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Red, 100, 100)
                   Selecionar(c, 300, 300)
                   f.ButtonItem_cortarQ.RaiseClick()
                   Ui.Esperar(300)
                   Assert.Equal(New Rectangle(250, 250, 100, 100), c.getRectangle())
                   ' the frame is dragged 40 right and 30 down, then cut from the right-click menu
                   Ui.Mouse(c, "OnMouseDown", 300, 300)
                   Ui.Mouse(c, "OnMouseMove", 340, 330)
                   Ui.Mouse(c, "OnMouseUp", 340, 330)
                   Ui.Mouse(c, "OnMouseDown", 320, 320, MouseButtons.Right)
                   Menus.Clicar("Cortar")
                   ' The 100 × 100 frame starts over the layer at 250..350 and is moved to
                   ' 290..390 by 280..380. The cut keeps the overlap, 290..350 by 280..350, which
                   ' is 60 × 70, and the bitmap shrinks to match.
                   Assert.Equal(New Rectangle(290, 280, 60, 70), c.getRectangle())
                   Assert.Equal(New Size(60, 70), c.getImage().Size)

                   Dim d As MyPictureBox = Ui.Camada(f, Color.Blue, 100, 100)
                   d.setRectangle(New Rectangle(500, 500, 100, 100))
                   Selecionar(d, 550, 550)
                   f.ButtonItem_cortarC.RaiseClick()
                   Ui.Esperar(300)
                   Ui.Mouse(d, "OnMouseDown", 550, 550, MouseButtons.Right)
                   Menus.Clicar("Cortar")
                   Dim img As Bitmap = d.getImage()
                   ' The circular cut must leave the corners fully transparent while the centre
                   ' keeps the layer's blue.
                   Assert.Equal(0, img.GetPixel(2, 2).A)
                   Assert.Equal(Color.Blue.ToArgb, img.GetPixel(50, 50).ToArgb)
               End Sub)
    End Sub

    <Fact>
    Public Sub DesenhoLivreDeixaACorDoLapisNaCamada()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   ' The pen colour comes from PictureBox6's back colour. The top layer after
                   ' entering drawing mode receives the strokes and must still be in the list
                   ' after Button_cursor leaves that mode.
                   f.PictureBox6.BackColor = Color.Lime
                   f.TrackBar8.Value = 60
                   f.ButtonItem_desenhar.RaiseClick()
                   Dim d As MyPictureBox = f.imageManager.getLayers().Last
                   Ui.Mouse(d, "OnMouseDown", 400, 400)
                   Ui.Mouse(d, "OnMouseMove", 420, 400)
                   Ui.Mouse(d, "OnMouseMove", 460, 430)
                   Ui.Mouse(d, "OnMouseUp", 460, 430)
                   f.Button_cursor.RaiseClick()
                   Assert.Contains(d, f.imageManager.getLayers())
                   Dim r As Rectangle = d.getRectangle()
                   Assert.True(r.Contains(430, 415), r.ToString)
                   Dim img As Bitmap = d.getImage()
                   ' 440,415 is the midpoint of the second stroke, from 420,400 to 460,430;
                   ' subtracting r.X and r.Y turns that page point into a pixel of the layer
                   ' image.
                   Assert.Equal(Color.Lime.ToArgb, img.GetPixel(440 - r.X, 415 - r.Y).ToArgb)
               End Sub)
    End Sub

    <Fact>
    Public Sub ZoomEscalaAPaginaEAsCamadas()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   Dim c As MyPictureBox = Ui.Camada(f, Color.Red, 50, 50)
                   Dim pagina As Size = f.rootPicture.Size
                   ' At value 3 the page has its base size and at 6 it doubles, and every layer
                   ' control must stay exactly as large as the page.
                   f.zoomTrack.Value = 6
                   Assert.Equal(New Size(pagina.Width * 2, pagina.Height * 2), f.rootPicture.Size)
                   Assert.Equal(f.rootPicture.Size, c.Size)
                   f.zoomTrack.Value = 3
                   Assert.Equal(pagina, f.rootPicture.Size)
               End Sub)
    End Sub

    <Fact>
    Public Sub AumentarECirculoMudamOControle()
        Ui.Run(Sub()
                   Dim b As New Button With {.Bounds = New Rectangle(10, 10, 100, 30)}
                   Dim au As New aumentar(b)
                   ' The move to x = 98 puts the pointer near the right edge of the 100-wide
                   ' button. The right-button drag to 150 then widens it to 150 while Left stays
                   ' 10.
                   Ui.Mouse(b, "OnMouseMove", 98, 15)
                   Ui.Mouse(b, "OnMouseDown", 98, 15, MouseButtons.Right)
                   Ui.Mouse(b, "OnMouseMove", 150, 15, MouseButtons.Right)
                   Assert.Equal(150, b.Width)
                   Assert.Equal(10, b.Left)

                   Dim p As New Panel With {.Bounds = New Rectangle(30, 40, 100, 60)}
                   Dim ci As New circulo(p)
                   ' A middle click gives the panel a round region: the centre point is inside,
                   ' the corner at 2,2 is outside, and the bounds still span the full 100 × 60.
                   Ui.Mouse(p, "OnMouseDown", 50, 30, MouseButtons.Middle)
                   Using g As Graphics = p.CreateGraphics
                       Assert.True(p.Region.IsVisible(50, 30))
                       Assert.False(p.Region.IsVisible(2, 2))
                       Assert.Equal(New RectangleF(0, 0, 100, 60), p.Region.GetBounds(g))
                   End Using
               End Sub)
    End Sub

End Class
