' Connects the main window's ribbon buttons, side-panel controls, keys and companion windows to
' one ManagerImage, which holds the page's layers. Load works out the page size and gives it to
' both the canvas and the manager. It then calls the zoom and cursor handlers so the first view
' has a size and a tool. Side-panel handlers pass their values on only when livre allows, so
' values that ManagerImage writes into the panel are not sent back to it. Text-tab changes go
' through atualizarTexto into the current text layer and its WordArtElement, whose bitmap becomes
' that layer's image.
Imports DevComponents.DotNetBar

''' <summary>
''' Main window: the page (rootPicture) in the scrolling Panel1, the ribbon, the side column whose
''' controls ManagerImage looks up by name, and the size and zoom bar. It joins those controls to
''' ManagerImage's public calls.
''' </summary>
Public Class SubliSimples

    ''' <summary>
    ''' Set in Load; livre treats Nothing as not ready, so side-panel handlers that fire before Load
    ''' only update their labels.
    ''' </summary>
    Public imageManager As ManagerImage
    ''' <summary>
    ''' Page size in design units: an A4 portrait sheet at the screen's DPI plus the 250-unit margin
    ''' on each side.
    ''' </summary>
    Private pagina As SizeF

    Private Sub SubliSimples_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Published first, so other windows can reach the canvas through Module1 once the manager
        ' exists.
        Module1.rootPicture = rootPicture
        imageManager = New ManagerImage(rootPicture, colunaDireita, ToolStrip1, Label_posicao)
        Dim g As Graphics = rootPicture.CreateGraphics
        ' At 96 DPI the width is CInt(8.2677 × 96) = 794 plus 500, giving 1294, and the height is
        ' CInt(11.6929 × 96) = 1123 plus 500, giving 1623.
        pagina = New SizeF(CInt(21 / 2.54 * g.DpiX) + 500, CInt(29.7 / 2.54 * g.DpiY) + 500)
        ' The canvas and the manager get the same unzoomed size, so their coordinates agree at
        ' zoom level 3.
        rootPicture.setOriginalSize(pagina)
        imageManager.setOriginalSize(pagina)
        ' Called directly because the track bar's starting value raises no ValueChanged, and
        ' without this call the canvas would keep its designer size.
        zoomTrack_ValueChanged(zoomTrack, EventArgs.Empty)
        ' Selects the cursor tool ("none") at start-up by running the same handler a click would.
        Button_cursor.RaiseClick()
    End Sub

    ''' <summary>
    ''' Level 3 is the page at 1:1, which export relies on; each level above or below adds or
    ''' takes a third.
    ''' </summary>
    Private Sub zoomTrack_ValueChanged(sender As Object, e As EventArgs) Handles zoomTrack.ValueChanged
        ' With the 1294 × 1623 page, level 3 gives 1294 × 1623, level 6 gives 2588 × 3246, and
        ' level 1 gives 431 × 541, because each Double is converted to Integer.
        rootPicture.Size = New Size(pagina.Width * zoomTrack.Value / 3, pagina.Height * zoomTrack.Value / 3)
        rootPicture.Refresh()
    End Sub

    ''' <summary>
    ''' True when a side-panel change should reach the layers: not while clickOnImg fills them.
    ''' </summary>
    Private Function livre() As Boolean
        ' lockChange is read from ManagerImage; while it is True, handlers update only their own
        ' labels.
        Return imageManager IsNot Nothing AndAlso Not imageManager.lockChange
    End Function

    Private Sub btDesing_Click(sender As Object, e As EventArgs) Handles btDesing.Click
        ' Raised after a camera photo or a downloaded image is added, so this window comes to the
        ' front and repaints with the new layer.
        Activate()
        rootPicture.Refresh()
    End Sub

    '==== Tools ====
    Private Sub Button_cursor_Click(sender As Object, e As EventArgs) Handles Button_cursor.Click
        ' Each tool button passes ManagerImage one key: "none", "resize", "crop-square",
        ' "crop-circle", "free-draw" or "word-art".
        imageManager.setOptionSelected("none")
    End Sub

    Private Sub ButtonItem_resize_Click(sender As Object, e As EventArgs) Handles ButtonItem_resize.Click
        imageManager.setOptionSelected("resize")
    End Sub

    Private Sub ButtonItem_cortarQ_Click(sender As Object, e As EventArgs) Handles ButtonItem_cortarQ.Click
        imageManager.setOptionSelected("crop-square")
    End Sub

    Private Sub ButtonItem_cortarC_Click(sender As Object, e As EventArgs) Handles ButtonItem_cortarC.Click
        imageManager.setOptionSelected("crop-circle")
    End Sub

    Private Sub ButtonItem_desenhar_Click(sender As Object, e As EventArgs) Handles ButtonItem_desenhar.Click
        imageManager.setOptionSelected("free-draw")
    End Sub

    Private Sub ButtonItem_texto_Click(sender As Object, e As EventArgs) Handles ButtonItem_texto.Click
        imageManager.setOptionSelected("word-art")
        ' Runs after the option is set, so it acts under the word-art tool. Focus then moves to
        ' TextBox5, so typing goes to Texto_Changed.
        imageManager.clickOnImg()
        TextBox5.Focus()
    End Sub

    '==== Image tab ====
    Private Sub TrackBar2_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar2.ValueChanged
        ' The label follows the bar even when livre is False. Brightness and opacity are divided
        ' by 100, so 50 is sent as 0.5. Contrast is sent unscaled.
        brilhoLabel.Text = TrackBar2.Value
        If livre() Then imageManager.setBrightness(TrackBar2.Value / 100)
    End Sub

    Private Sub TrackBar4_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar4.ValueChanged
        contrastLabel.Text = TrackBar4.Value
        If livre() Then imageManager.setContrast(TrackBar4.Value)
    End Sub

    Private Sub TrackBar3_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar3.ValueChanged
        alphaLabel.Text = TrackBar3.Value
        If livre() Then imageManager.setOpacity(TrackBar3.Value / 100)
    End Sub

    Private Sub NumericUpDown_girar_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_girar.ValueChanged
        ' The Decimal value is passed as it is, with no scaling.
        If livre() Then imageManager.setRotate(NumericUpDown_girar.Value)
    End Sub

    ''' <summary>
    ''' Pen colour for free drawing, and the text colours.
    ''' </summary>
    Private Sub Cor_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click, PictureBox4.Click, PictureBox2.Click, PictureBox7.Click
        ' The sender is whichever of the four swatches was clicked. Cancelling the dialog keeps
        ' its colour, but the text layer is still redrawn.
        Dim p As PictureBox = sender
        Using d As New ColorDialog With {.Color = p.BackColor}
            If d.ShowDialog() = DialogResult.OK Then p.BackColor = d.Color
        End Using
        atualizarTexto()
    End Sub

    '==== Size, place and order ====
    Private Sub UpDown_KeyDown(sender As Object, e As KeyEventArgs) Handles UpDown_x.KeyDown, UpDown_y.KeyDown, UpDown_tx.KeyDown, UpDown_ty.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Reads Text instead of Value because a typed number reaches Value only after the
            ' control validates. Replacing "." with "," lets "12.5" parse as 12,5 under a
            ' comma-decimal culture such as pt-BR.
            Dim cm = Function(u As NumericUpDown) Convert.ToDecimal(u.Text.Replace(".", ","))
            ' Enter in any of the four fields sends all four together: width and height as the
            ' size, X and Y as the position.
            imageManager.setSize(New SizeF(cm(UpDown_tx), cm(UpDown_ty)), New PointF(cm(UpDown_x), cm(UpDown_y)))
        End If
    End Sub

    Private Sub ButtonItem_caneca_Click(sender As Object, e As EventArgs) Handles ButtonItem_caneca.Click
        imageManager.tam_canecas()
    End Sub

    Private Sub ButtonItem_camiseta_Click(sender As Object, e As EventArgs) Handles ButtonItem_camiseta.Click
        imageManager.tam_camisetas()
    End Sub

    Private Sub ButtonItem_almofada_Click(sender As Object, e As EventArgs) Handles ButtonItem_almofada.Click
        imageManager.tam_almofadas()
    End Sub

    Private Sub ButtonItem_frente_Click(sender As Object, e As EventArgs) Handles ButtonItem_frente.Click
        ' The canvas is repainted here because the order change alone does not redraw it.
        imageManager.enviar_para_frente()
        rootPicture.Refresh()
    End Sub

    Private Sub ButtonItem_tras_Click(sender As Object, e As EventArgs) Handles ButtonItem_tras.Click
        imageManager.enviar_para_tras()
        rootPicture.Refresh()
    End Sub

    ''' <summary>
    ''' Ctrl is reported to ManagerImage while held; Ctrl+C copies, Ctrl+V pastes and Delete removes
    ''' the selection, unless a text field has the keys.
    ''' </summary>
    Private Sub SubliSimples_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Returning first leaves C, V and Delete to text and number fields, so typing in them
        ' never copies, pastes or deletes layers.
        If TypeOf ActiveControl Is TextBoxBase OrElse TypeOf ActiveControl Is UpDownBase Then Return
        If e.Control Then imageManager.setKeyCode(Keys.ControlKey)
        Select Case e.KeyCode
            Case Keys.C
                imageManager.copy()
            Case Keys.V
                imageManager.paste()
            Case Keys.Delete
                imageManager.deleteImages()
                rootPicture.Refresh()
        End Select
    End Sub

    Private Sub SubliSimples_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' KeyUp has no text-field check, so releasing Ctrl anywhere clears it, and ManagerImage is
        ' not left believing Ctrl is still held.
        If e.KeyCode = Keys.ControlKey Then imageManager.setKeyCode(Keys.None)
    End Sub

    '==== Other windows ====
    Private Sub ButtonItem_camera_Click(sender As Object, e As EventArgs) Handles ButtonItem_camera.Click
        camera2.Show()
    End Sub

    ''' <summary>
    ''' camera2 clicks this after copying its photo into its PictureBox2.
    ''' </summary>
    Private Sub Button_capture_Click(sender As Object, e As EventArgs) Handles Button_capture.Click
        ' With no photo yet, nothing is added. New Bitmap copies the image, so the layer does not
        ' share the object shown in camera2.
        If camera2.PictureBox2.Image Is Nothing Then Return
        imageManager.create(New Bitmap(camera2.PictureBox2.Image), True, False, False, False)
        btDesing.RaiseClick()
    End Sub

    Private Sub ButtonItem_busca_Click(sender As Object, e As EventArgs) Handles ButtonItem_busca.Click
        busca_google.Show()
    End Sub

    Private Sub ButtonItem_exportar_Click(sender As Object, e As EventArgs) Handles ButtonItem_exportar.Click
        ' Setting level 3 resizes the canvas to 1:1 through ValueChanged before its size is read,
        ' so the export rectangle is the full page, for example 1294 × 1623.
        zoomTrack.Value = 3
        Exportar.Show()
        Exportar._exportar(imageManager, New Rectangle(0, 0, rootPicture.Width, rootPicture.Height), True)
    End Sub

    Private Sub ButtonItem_config_Click(sender As Object, e As EventArgs) Handles ButtonItem_config.Click
        configuracoes.Show()
    End Sub

    Private Sub ButtonItem_licenca_Click(sender As Object, e As EventArgs) Handles ButtonItem_licenca.Click
        Licença.Show()
    End Sub

    '==== Model finder ====
    Private Sub Modelos_Click(sender As Object, e As EventArgs) Handles ButtonItem_mod150.Click, ButtonItem_modCanecas.Click, ButtonItem_modCamisetas.Click, ButtonItem_modAlmofadas.Click, ButtonItem_modTodas.Click
        Dim busca As New z_buscamodelos()
        ' ToString of the text item gives the typed address.
        Dim endereco As String = TextBoxItem_endereco.ToString
        ' The list is emptied and filtro_artes2 runs before the search. Exactly one ExtrairLinks
        ' variant runs, chosen by which button sent the click.
        ListBox1.Items.Clear()
        busca.filtro_artes2()
        If sender Is ButtonItem_mod150 Then busca.ExtrairLinks(endereco)
        If sender Is ButtonItem_modCanecas Then busca.ExtrairLinks_canecas(endereco)
        If sender Is ButtonItem_modCamisetas Then busca.ExtrairLinks_camisetas(endereco)
        If sender Is ButtonItem_modAlmofadas Then busca.ExtrairLinks_almofadas(endereco)
        If sender Is ButtonItem_modTodas Then busca.ExtrairLinks1(endereco)
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedItem Is Nothing Then Return
        Try
            ' The stream is left open because a Bitmap made from a stream needs that stream for
            ' its whole life. A network error or data that is not an image lands in the Catch, and
            ' no layer is added.
            Dim img As New Bitmap(New IO.MemoryStream(New Net.WebClient().DownloadData(ListBox1.SelectedItem.ToString)))
            imageManager.create(img, True, False, False, False)
            btDesing.RaiseClick()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '==== Text tab ====
    Private Sub Texto_Changed(sender As Object, e As EventArgs) Handles TextBox5.TextChanged, TrackBar9.ValueChanged, TrackBar10.ValueChanged, TrackBar15.ValueChanged, TrackBar14.ValueChanged, TrackBar17.ValueChanged, CheckBox3.CheckedChanged
        atualizarTexto()
    End Sub

    Private Sub Cores_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged
        If Not livre() Then Return
        ' CheckBox1 means gradient and CheckBox2 means solid. Checking CheckBox2 gives degrade =
        ' False, and setting CheckBox1 re-enters this handler with the same result. No further
        ' change is made, so the pair settles and atualizarTexto runs twice.
        Dim degrade As Boolean = If(sender Is CheckBox1, CheckBox1.Checked, Not CheckBox2.Checked)
        CheckBox1.Checked = degrade
        CheckBox2.Checked = Not degrade
        ' The second colour swatch and its label appear only for a gradient.
        Panel7.Visible = degrade
        Label31.Visible = degrade
        Label30.Text = If(degrade, "Cor 1", "Cor")
        atualizarTexto()
    End Sub

    Private Sub Label24_Click(sender As Object, e As EventArgs) Handles Label24.Click
        Using d As New FontDialog
            ' Cancelling keeps the current font name, and the layer is redrawn either way.
            If d.ShowDialog() = DialogResult.OK Then Label24.Text = d.Font.Name
        End Using
        atualizarTexto()
    End Sub

    ''' <summary>
    ''' Copies the text tab into the text layer's fields and has its WordArtElement draw them; the
    ''' layer takes the drawing at its place, a new layer at the paper's corner.
    ''' </summary>
    Private Sub atualizarTexto()
        ' Returns when ManagerImage has no text layer, so these controls can be changed freely
        ' with no text selected.
        If Not livre() OrElse imageManager.pictureToTextArt Is Nothing Then Return
        Dim p As MyPictureBox = imageManager.pictureToTextArt
        p.textString = TextBox5.Text
        p.fontName = Label24.Text
        p.fontSize = TrackBar9.Value
        p.colorType = If(CheckBox1.Checked, "degrade", "solid")
        p.color1 = PictureBox4.BackColor
        p.color2 = PictureBox2.BackColor
        p.strokeColor = PictureBox7.BackColor
        p.strokeSize = TrackBar10.Value
        p.textFormat = Label42.Text
        p.layoutWidth = TrackBar15.Value
        p.layoutHeight = TrackBar14.Value
        p.justify = CheckBox3.Checked
        p.angle = TrackBar17.Value
        ' Each layer creates its WordArtElement once and reuses it on every redraw.
        If p.wordArtObject Is Nothing Then p.wordArtObject = New Neodynamic.SDK.ImageDraw.WordArtElement()
        With p.wordArtObject
            .Text = p.textString
            .FontName = p.fontName
            .FontSize = p.fontSize
            .ColorType = p.colorType
            .Color1 = p.color1
            .Color2 = p.color2
            .StrokeColor = p.strokeColor
            .StrokeWidth = p.strokeSize
            .Width = p.layoutWidth
            .Height = p.layoutHeight
            .Justify = p.justify
            .Angle = p.angle
        End With
        Dim bmp As Bitmap = p.wordArtObject.GetImage()
        Dim r As Rectangle = p.getRectangle()
        ' A layer still at (0,0) is treated as new and moved to (250,250), the corner of the paper
        ' inside the 250-unit margin. Note that a layer placed exactly at (0,0) would also be
        ' moved.
        If r.Location = Point.Empty Then r.Location = New Point(250, 250)
        ' The layer box takes the drawn bitmap's size, so changing the layout width or height
        ' resizes the layer. Its position stays put.
        r.Size = bmp.Size
        p.setImage(bmp)
        p.setRectangle(r)
        p.setRectangleWithoutRotate(r)
        p.Refresh()
    End Sub
End Class
