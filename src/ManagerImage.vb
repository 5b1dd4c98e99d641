Imports System.Drawing.Drawing2D

''' <summary>
''' Keeps an ordered stack of transparent MyPictureBox layers, each covering the whole root panel.
''' The first layer sits in the root panel and every later one is a child control of the layer
''' before it. Mouse events on the top layer become selection, moving, handle resizing, cropping,
''' freehand drawing and text-art editing. The current tool is the string optionSelected and the
''' selection is layerActive; together they steer every mouse handler and refreshOptions. Mouse
''' points pass through recalculeLocation into canvas coordinates before any rectangle changes, and
''' sizes are shown and taken in centimetres using DPI. Reordering, deleting and pasting must keep
''' the layers list and the nested control chain in the same order.
''' </summary>
Public Class ManagerImage

    Private token As Long = 1000
    ''' <summary>
    ''' Last key reported through setKeyCode; copy and paste only act while it equals
    ''' Keys.ControlKey, so the caller must set it on key down and reset it on key up.
    ''' </summary>
    Private keyCode As Keys = Keys.None
    ''' <summary>
    ''' Smallest width or height in pixels that _v and _h allow, and the size they fall back to when
    ''' a calculation throws.
    ''' </summary>
    Dim minSize = 50
    ''' <summary>
    ''' Built from resource bitmaps in the constructor; cursorDraw is the one shown when the mouse
    ''' is over a layer that is not on top, or while free drawing.
    ''' </summary>
    Dim cursorRotate As Cursor
    Dim cursorCrop As Cursor
    Dim cursorDraw As Cursor
    Dim btReSize = 6
    Dim btRSize = 15
    Dim panelToAction As String = Nothing
    Dim currentMousePosition As Point = Cursor.Position
    Dim btRColor As Color = Color.White
    ''' <summary>
    ''' Current tool mode. The values tested here are "free-draw", "crop-square", "crop-circle",
    ''' "resize" and "word-art"; any other value, such as the "none" set after cropping, counts as
    ''' plain select-and-move.
    ''' </summary>
    Dim optionSelected As String
    Dim pboxSize As Size
    ''' <summary>
    ''' Read by clickOutside to decide whether to drop the selection. It starts False and is not
    ''' assigned anywhere in this class.
    ''' </summary>
    Dim hoverPictureBox As Boolean = False
    ''' <summary>
    ''' Canvas container. It holds the bottom layer directly, gets the paper and border colours, and
    ''' is refreshed after any change that affects several layers.
    ''' </summary>
    Dim rootPanel As MyPictureBox
    Dim colunaDireita As Panel
    Dim colunaEsquerda As ToolStrip
    ''' <summary>
    ''' Layer currently drawn with the hover highlight. It is kept so _out can be called on it once
    ''' the pointer moves to another layer or to empty space.
    ''' </summary>
    Dim hoverRectangle As MyPictureBox = Nothing
    Dim downRectangle As MyPictureBox = Nothing
    ''' <summary>
    ''' True from a select press on the top layer until the matching release. While set, hovering
    ''' over an image shows a cross cursor instead of updating the hover highlight.
    ''' </summary>
    Dim selectDown = False
    ''' <summary>
    ''' Layers in stacking order, bottom first and top last, matching the nesting of the controls.
    ''' layers.First is the child of rootPanel and layers.Last is the one that receives the
    ''' selection mouse events.
    ''' </summary>
    Dim layers As New List(Of MyPictureBox)
    ''' <summary>
    ''' Holds references to the layers that were active at the last copy, not duplicates, so paste
    ''' reads their current state at paste time.
    ''' </summary>
    Dim layerCopy As New List(Of MyPictureBox)
    ''' <summary>
    ''' Current selection. activate fills it with at most one layer, but the tool code adds draw or
    ''' text-art layers to it directly, and every editing method loops over all of it.
    ''' </summary>
    Public layerActive As New List(Of MyPictureBox)
    ''' <summary>
    ''' True between a press and release that should move or draw. rootPanelMouseMove does nothing
    ''' while it is False.
    ''' </summary>
    Dim mouseDown As Boolean = False
    ''' <summary>
    ''' Last pointer position in canvas coordinates. Move, resize and crop drags add the difference
    ''' from this point and then overwrite it, so each event applies only the step since the
    ''' previous one.
    ''' </summary>
    Dim cursorPosition As Point = Cursor.Position
    Dim cursorPositionLabel As Label
    ''' <summary>
    ''' Size of the canvas coordinate space that recalculeLocation maps into. Layer rectangles are
    ''' stored in this space, and new draw and text-art layers get bitmaps of exactly this size.
    ''' </summary>
    Dim originalSize As SizeF
    ''' <summary>
    ''' Layer that receives freehand strokes while the mode is "free-draw". It is created by
    ''' setOptionSelected and finished when the mode changes again.
    ''' </summary>
    Dim pictureToDraw As MyPictureBox = Nothing
    Public pictureToTextArt As MyPictureBox = Nothing
    Public cms As New ContextMenuStrip
    ''' <summary>
    ''' One Pen and one Brush are shared by reference with every layer and the root panel. Changing
    ''' them through setColorsConfig replaces the objects for all of them at once.
    ''' </summary>
    Public _borderColor As Pen = New Pen(Color.FromArgb(0, 0, 255))
    Public _paperColor As Brush = New SolidBrush(Color.FromArgb(255, 255, 255))
    ''' <summary>
    ''' Resize handle under the pointer, for example "left-top" or "right-middle", as reported by
    ''' isHoverResize. It is set by the top layer's MouseMove and read by MouseDown to start a
    ''' resize instead of a move.
    ''' </summary>
    Dim resizeImageDirection As String = Nothing
    ''' <summary>
    ''' True while a handle is being dragged. The top layer's MouseMove then sends every event to
    ''' imageResize and skips hit testing.
    ''' </summary>
    Dim onResizeImage As Boolean = False
    Dim currentScroll As Point = New Point(0, 0)
    ''' <summary>
    ''' Stays True while clickOnImg copies a layer's values into the side panel controls and goes
    ''' back to False at the end. It is public, so handlers of those controls can check it.
    ''' </summary>
    Public lockChange As Boolean = False

    ''' <summary>
    ''' Stores the canvas size for later coordinate mapping and passes the same size to every
    ''' existing layer, so mapping and layer rendering agree.
    ''' </summary>
    Public Sub setOriginalSize(s As SizeF)
        originalSize = s
        For Each l As MyPictureBox In layers
            l.setOriginalSize(s)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the shared border pen and paper brush, hands the new objects to every layer and to
    ''' the root panel, and sets the root background colour. Any exception, for example while
    ''' rootPanel is still Nothing, is swallowed and leaves the earlier assignments in place.
    ''' </summary>
    Public Sub setColorsConfig(brdColor As Color, bkColor As Color, pprColor As Color)
        Try
            _borderColor = New Pen(brdColor)
            _paperColor = New SolidBrush(pprColor)
            For Each l As MyPictureBox In layers
                l._borderColor = _borderColor
                l._paperColor = _paperColor
            Next
            rootPanel._paperColor = _paperColor
            rootPanel._borderColor = _borderColor
            rootPanel.BackColor = bkColor
            rootPanel.Refresh()
        Catch e As Exception

        End Try

    End Sub

    Public Function getLayers() As List(Of MyPictureBox)
        Return layers
    End Function

    ''' <summary>
    ''' Swaps the list reference only. The caller must make sure the new list already matches the
    ''' control nesting, because nothing is reparented here.
    ''' </summary>
    Public Sub setLayers(l As List(Of MyPictureBox))
        layers = l
    End Sub

    ''' <summary>
    ''' Keeps the root canvas, the right-hand panel whose nested controls are later looked up by
    ''' name, the left toolbar and the label for the pointer position. It also turns three resource
    ''' bitmaps into cursors through their icon handles.
    ''' </summary>
    Public Sub New(_root As MyPictureBox, _p As Panel, _p2 As ToolStrip, cpl As Label)
        cursorPositionLabel = cpl
        Me.colunaEsquerda = _p2
        Me.colunaDireita = _p
        rootPanel = _root
        cursorRotate = New Cursor(System.Drawing.Icon.FromHandle(New Bitmap(My.Resources.cursor1).GetHicon()).Handle)
        cursorCrop = New Cursor(System.Drawing.Icon.FromHandle(New Bitmap(My.Resources.cropCursor).GetHicon()).Handle)
        cursorDraw = New Cursor(System.Drawing.Icon.FromHandle(New Bitmap(My.Resources.lapisCursor).GetHicon()).Handle)
    End Sub

    ''' <summary>
    ''' Starts either a freehand stroke or a selection. In free-draw mode with a draw layer present,
    ''' it builds a pen from the colour swatch and the width slider and gives it to that layer. In
    ''' every other case it selects the topmost layer under the click.
    ''' </summary>
    Private Sub rootPanelMouseDown(s As Object, e As MouseEventArgs)
        mouseDown = True
        cursorPosition = recalculeLocation(e.Location)
        If optionSelected = "free-draw" And pictureToDraw IsNot Nothing Then
            pictureToDraw._active = True
            ' The controls are found by name through nested Controls collections. Renaming any of
            ' them in the designer makes the lookup return Nothing, and the next line then fails.
            Dim p As Panel = colunaDireita.Controls("TabControl3").Controls("TabPage3").Controls("Panel3")
            Dim t As TrackBar = colunaDireita.Controls("TabControl4").Controls("TabPage4").Controls("TrackBar8")
            Dim pB As PictureBox = p.Controls("PictureBox6")
            Dim sBrush As Brush = New SolidBrush(pB.BackColor)
            Dim cPen = New Pen(sBrush)
            cPen.DashStyle = Drawing2D.DashStyle.Solid
            ' The slider value is scaled by a tenth, so a value of 25 gives a 2.5-pixel pen.
            cPen.Width = t.Value * 0.1
            pictureToDraw.myPen = cPen
        Else
            activate(e.Location)
        End If

    End Sub

    ''' <summary>
    ''' Ends the press for the draw layer and, in free-draw mode, calls penUp so the next press
    ''' starts a new stroke. It then clears mouseDown so later moves are ignored.
    ''' </summary>
    Private Sub rootPanelMouseUp(s As Object, e As MouseEventArgs)
        If pictureToDraw IsNot Nothing Then
            pictureToDraw._active = False
        End If
        If optionSelected = "free-draw" And pictureToDraw IsNot Nothing Then
            pictureToDraw.penUp()
        End If
        mouseDown = False
    End Sub

    ''' <summary>
    ''' Handles a drag. In free-draw mode each active layer gets the new canvas point as a drawing
    ''' location. Otherwise each active layer's rectangle is shifted by the canvas distance moved
    ''' since the previous event.
    ''' </summary>
    Private Sub rootPanelMouseMove(s As Object, e As MouseEventArgs)
        If Not mouseDown Then
            Exit Sub
        End If
        Dim l As Point = recalculeLocation(e.Location)
        For Each p As MyPictureBox In layerActive
            If optionSelected = "free-draw" Then
                p.setDrawLocation(l)
            Else
                Dim r As Rectangle = p.getRectangle
                ' Example: the last point was (400,300) and the new one is (410,295), so the
                ' rectangle moves 10 right and 5 up.
                r.X += l.X - cursorPosition.X
                r.Y += l.Y - cursorPosition.Y
                p.setRectangle(r)
                ' In the crop modes the rectangle still moves, but the position fields are left
                ' unchanged.
                If optionSelected <> "crop-square" And optionSelected <> "crop-circle" Then
                    Dim aux As Graphics = p.CreateGraphics
                    ' Pixels become centimetres by multiplying by 2.54 and dividing by the DPI. At
                    ' 96 DPI, Y = 378 shows as 10.00.
                    SubliSimples.UpDown_y.Text = FormatNumber(((r.Y * 2.54D) / aux.DpiX), 2)
                    SubliSimples.UpDown_x.Text = FormatNumber(((r.X * 2.54D) / aux.DpiX), 2)
                    aux.Dispose()
                End If
            End If
            p.Refresh()
        Next
        ' Saving the point after all layers have moved makes the next event apply only the new
        ' step.
        cursorPosition = l
    End Sub

    ''' <summary>
    ''' Runs for every mouse move while a handle is dragged. It resizes each active layer's
    ''' rectangles through calcResize and shows the new size in centimetres. It also resets rotation
    ''' to 0 in both the layer and the rotation control, then passes the redrawn image to
    ''' setOriginal. Exceptions are swallowed, so one failed step does not break the drag.
    ''' </summary>
    Private Sub imageResize(s As Object, e As MouseEventArgs)
        If Not onResizeImage Then
            Exit Sub
        End If
        Dim l As Point = recalculeLocation(e.Location)
        Try
            For Each p As MyPictureBox In layerActive
                Dim r As Rectangle = p.getRectangle
                Dim rWithoutRotate As Rectangle = p.getRectangleWithoutRotate
                calcResize(r, l)
                calcResize(rWithoutRotate, l)
                Dim aux As Graphics = p.CreateGraphics
                SubliSimples.UpDown_tx.Text = FormatNumber(((r.Width * 2.54D) / aux.DpiX), 2)
                SubliSimples.UpDown_ty.Text = FormatNumber(((r.Height * 2.54D) / aux.DpiY), 2)
                aux.Dispose()
                SubliSimples.NumericUpDown_girar.Value = 0
                p.setRectangle(r)
                p.setRectangleWithoutRotate(r)
                p._rotate = 0
                p.Refresh()
                p.setOriginal(p.getImage)
            Next
        Catch ex As Exception

        End Try

        rootPanel.Refresh()
        cursorPosition = l
    End Sub

    ''' <summary>
    ''' Changes rect in place according to the handle in resizeImageDirection, using the pointer
    ''' distance since cursorPosition. Corner handles keep the aspect ratio through
    ''' heightProportion. Left and top handles also move X or Y so the opposite edge stays still. A
    ''' result under 15 pixels on a changed side leaves rect unchanged.
    ''' </summary>
    Private Sub calcResize(ByRef rect As Rectangle, _loc As Point)
        Dim minimumSize As Single = 15
        Dim originalWidth As Single = rect.Width
        Dim originalheight As Single = rect.Height
        Select Case resizeImageDirection
            Case "left-top"
                ' Example for "left-top" with a 200x100 rect: the pointer moves 10 left, so
                ' newWidth is 210. The ratio is 50, so newHeight is 105, and X and Y shift by -10
                ' and -5.
                Dim newWidth As Single = Math.Round(originalWidth - (_loc.X - cursorPosition.X))
                ' The ratio is a whole percent, so odd shapes drift a little. A 300x100 rect gives
                ' 33, and a width of 310 then gives a height of round(102.3) = 102.
                Dim newHeight As Single = Math.Round(newWidth * Me.heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minimumSize Or newHeight < minimumSize Then
                    Exit Sub
                End If
                rect.Width = newWidth
                rect.Height = newHeight
                rect.X += originalWidth - newWidth
                rect.Y += originalheight - newHeight
            Case "left-middle"
                Dim newWidth As Single = Math.Round(originalWidth - (_loc.X - cursorPosition.X))
                If newWidth < minimumSize Then
                    Exit Sub
                End If
                rect.Width = newWidth
                rect.X += originalWidth - newWidth
            Case "left-bottom"
                ' This handle moves only X. The bottom edge follows the new height while the top
                ' edge stays in place.
                Dim newWidth As Single = Math.Round(originalWidth - (_loc.X - cursorPosition.X))
                Dim newHeight As Single = Math.Round(newWidth * Me.heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minimumSize Or newHeight < minimumSize Then
                    Exit Sub
                End If
                rect.Width = newWidth
                rect.Height = newHeight
                rect.X += originalWidth - newWidth
            Case "top-middle"
                Dim newHeight As Single = Math.Round(originalheight - (_loc.Y - cursorPosition.Y))
                If newHeight < minimumSize Then
                    Exit Sub
                End If
                rect.Height = newHeight
                rect.Y += originalheight - newHeight
            Case "bottom-middle"
                ' Dragging the bottom edge down adds the vertical distance, and the top edge does
                ' not move.
                Dim newHeight As Single = Math.Round(originalheight + (_loc.Y - cursorPosition.Y))
                If newHeight < minimumSize Then
                    Exit Sub
                End If
                rect.Height = newHeight
            Case "right-top"
                Dim newWidth As Single = Math.Round(originalWidth + (_loc.X - cursorPosition.X))
                Dim newHeight As Single = Math.Round(newWidth * Me.heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minimumSize Or newHeight < minimumSize Then
                    Exit Sub
                End If
                rect.Width = newWidth
                rect.Height = newHeight
                ' This handle moves only Y: the left edge stays put while the top edge follows the
                ' new height.
                rect.Y += originalheight - newHeight
            Case "right-middle"
                Dim newWidth As Single = Math.Round(originalWidth + (_loc.X - cursorPosition.X))
                If newWidth < minimumSize Then
                    Exit Sub
                End If
                rect.Width = newWidth
            Case "right-bottom"
                Dim newWidth As Single = Math.Round(originalWidth + (_loc.X - cursorPosition.X))
                Dim newHeight As Single = Math.Round(newWidth * Me.heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minimumSize Or newHeight < minimumSize Then
                    Exit Sub
                End If
                rect.Width = newWidth
                rect.Height = newHeight
        End Select

    End Sub

    ''' <summary>
    ''' Shows a one-item menu at the click point. Choosing it crops every active layer, returns the
    ''' tool mode to "none", and clicks the cursor button so the toolbar shows the plain tool again.
    ''' </summary>
    Private Sub cropClick(s As Object, e As MouseEventArgs)
        Dim m As New ContextMenuStrip
        Dim t As ToolStripItem = m.Items.Add("Cortar")
        t.Tag = 1
        AddHandler t.Click, Sub()
                                For Each p As MyPictureBox In layerActive
                                    p.crop()
                                Next
                                rootPanel.Refresh()
                                setOptionSelected("none")
                                SubliSimples.Button_cursor.RaiseClick()
                            End Sub
        m.Show(rootPanel, e.Location)
    End Sub

    ''' <summary>
    ''' Builds the right-click menu for a selected image and shows it at the click. The items cover
    ''' layer order, four preset sizes read from the settings form, and export of the first selected
    ''' layer. Each item acts on layerActive when it is chosen, not when the menu is built.
    ''' </summary>
    Public Sub rightClickOnImage(s As Object, e As MouseEventArgs)
        Dim m As New ContextMenuStrip
        Dim t As ToolStripItem = m.Items.Add("Enviar para frente")
        t.Tag = 1
        AddHandler t.Click, Sub()
                                For Each p As MyPictureBox In layerActive
                                    ' Exit Sub here leaves only this lambda; with one layer or
                                    ' none there is nothing to reorder.
                                    If Not layers.Count > 1 Then
                                        Exit Sub
                                    End If

                                    ' Only a layer that has a layer above it is moved. The top
                                    ' layer has no child, so it is skipped.
                                    If Not p.HasChildren Then
                                        Continue For
                                    End If

                                    Dim c As MyPictureBox = p.Controls("layer")
                                    ' The layer above is first handed to this layer's parent so
                                    ' the chain stays connected, and then this layer is hung under
                                    ' the current top layer. Example: root→A→B→C with B selected
                                    ' becomes root→A→C→B.
                                    c.Parent = p.Parent
                                    p.Parent.Controls.Remove(p)
                                    layers.Last.Controls.Add(p)

                                    ' The list entry moves to the end so that layers.Last is again
                                    ' the control with no layer above it.
                                    layers.Remove(p)
                                    layers.Add(p)
                                Next
                                rootPanel.Refresh()
                            End Sub

        Dim t2 As ToolStripItem = m.Items.Add("Enviar para trás")
        t2.Tag = 2
        AddHandler t2.Click, Sub()
                                 For Each p As MyPictureBox In layerActive
                                     If Not layers.Count > 1 Then
                                         Exit Sub
                                     End If
                                     ' A layer whose parent is rootPanel is already at the bottom,
                                     ' so it is skipped.
                                     If p.Parent.Equals(rootPanel) Then
                                         Continue For
                                     End If
                                     If p.HasChildren Then
                                         Dim c As MyPictureBox = p.Controls("layer")
                                         c.Parent = p.Parent
                                     End If

                                     p.Parent.Controls.Remove(p)
                                     ' The old bottom layer becomes a child of the moved layer,
                                     ' and the moved layer takes its place directly in rootPanel.
                                     layers.First.Parent = p
                                     rootPanel.Controls.Add(p)

                                     layers.Remove(p)
                                     ' Remove, reverse, add, reverse puts p at the front. For
                                     ' example, [A,B,C] with C selected gives [A,B], then [B,A],
                                     ' then [B,A,C], then [C,A,B].
                                     layers.Reverse()
                                     layers.Add(p)
                                     layers.Reverse()
                                 Next
                                 rootPanel.Refresh()
                             End Sub


        Dim t3 As ToolStripItem = m.Items.Add("Aplicar Tamanho de Caneca")
        AddHandler t3.Click, Sub()
                                 ' Mug width and height in centimetres come from the settings
                                 ' form. The position comes from the current X/Y fields, so the
                                 ' image keeps its place while taking the preset size.
                                 Dim wInCm As Decimal = configuracoes.NumericUpDown1.Value
                                 Dim hInCm As Decimal = configuracoes.NumericUpDown0.Value
                                 ' Dots become commas before Convert.ToDecimal, which parses with
                                 ' the current culture. Under a comma-decimal culture, "12.50" is
                                 ' read as 12.5.
                                 Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
                                 Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
                                 Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
                                 SubliSimples.UpDown_ty.Value = hInCm
                                 SubliSimples.UpDown_tx.Value = wInCm
                             End Sub

        Dim t4 As ToolStripItem = m.Items.Add("Aplicar Tamanho de Camiseta")
        AddHandler t4.Click, Sub()
                                 Dim wInCm As Decimal = configuracoes.NumericUpDown4.Value
                                 Dim hInCm As Decimal = configuracoes.NumericUpDown5.Value
                                 Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
                                 Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
                                 Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
                                 SubliSimples.UpDown_ty.Value = hInCm
                                 SubliSimples.UpDown_tx.Value = wInCm
                             End Sub

        Dim t5 As ToolStripItem = m.Items.Add("Aplicar Tamanho de Almofada")
        AddHandler t5.Click, Sub()
                                 Dim wInCm As Decimal = configuracoes.NumericUpDown2.Value
                                 Dim hInCm As Decimal = configuracoes.NumericUpDown3.Value
                                 Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
                                 Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
                                 Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
                                 SubliSimples.UpDown_ty.Value = hInCm
                                 SubliSimples.UpDown_tx.Value = wInCm
                             End Sub

        Dim t6 As ToolStripItem = m.Items.Add("Aplicar Tamanho de Gabarito")
        AddHandler t6.Click, Sub()
                                 Dim wInCm As Decimal = configuracoes.NumericUpDown6.Value
                                 Dim hInCm As Decimal = configuracoes.NumericUpDown7.Value
                                 Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
                                 Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
                                 Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
                                 SubliSimples.UpDown_ty.Value = hInCm
                                 SubliSimples.UpDown_tx.Value = wInCm
                             End Sub

        Dim t7 As ToolStripItem = m.Items.Add("Exportar Selecionado")
        ' Both buttons are enabled as soon as this menu is built, before any item is chosen.
        SubliSimples.ButtonItem_compartilhar.Enabled = True
        SubliSimples.ButtonItem_pinterest.Enabled = True
        t7.Tag = 1
        AddHandler t7.Click, Sub()
                                 ' Export runs only when the licence value reads "Paga"; any other
                                 ' value shows an information box and nothing is saved.
                                 If Module1.var_licenca.ToString() <> "Paga" Then
                                     MsgBox("Você precisa de uma Licença Paga para usar esta função, entre em contato com Fulano pelo whats (00) 0 0000-0000", MsgBoxStyle.Information, "SubliSimples")
                                 Else
                                     rootPicture.Visible = False
                                     Dim zoomAtual As Integer = SubliSimples.zoomTrack.Value
                                     ' The zoom slider is set to 3 while the root picture is
                                     ' hidden, so the render below is done at that zoom level;
                                     ' the zoom before is set back at the end.
                                     SubliSimples.zoomTrack.Value = 3
                                     rootPicture.Visible = True
                                     Dim selected As MyPictureBox = layerActive(0)
                                     SubliSimples.SaveFileDialog1.Filter = "Imagem JPEG|*.jpg|Imagem PNG|*.png"
                                     If SubliSimples.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                                         Dim ext As String = IO.Path.GetExtension(SubliSimples.SaveFileDialog1.FileName).ToLower()
                                         Exportar.Show()
                                         ' Exportar renders the whole root picture, as PNG when
                                         ' the chosen file ends in .png. The copy then gets the
                                         ' selected layer's rectangle and is cropped to it before
                                         ' saving.
                                         Dim exported As MyPictureBox = Exportar._exportar(Me, New Rectangle(0, 0, rootPicture.Width, rootPicture.Height), ext = ".png")
                                         Dim r As Rectangle = selected.getRectangle
                                         ' The rectangle is shifted by -250 on each axis, the same
                                         ' amount that create puts in the X and Y of a new layer's
                                         ' rectangle.
                                         r.X -= 250
                                         r.Y -= 250
                                         exported.setRectangle(r)
                                         exported.Refresh()
                                         exported.crop()
                                         exported.getImage.Save(SubliSimples.SaveFileDialog1.FileName, If(ext = ".png", Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
                                         Exportar.Hide()
                                         Dim fileName As String = SubliSimples.SaveFileDialog1.FileName
                                         ' Module1.compar gets only the text after the last
                                         ' backslash, for example "art.png" from
                                         ' "C:\work\art.png", while Module1.save keeps the full
                                         ' path.
                                         Dim parts As String() = fileName.Split("\"c)
                                         Module1.compar = parts(parts.Length - 1)
                                         Module1.save = SubliSimples.SaveFileDialog1.FileName
                                     End If
                                     SubliSimples.zoomTrack.Value = zoomAtual
                                 End If
                             End Sub
        m.Show(rootPanel, e.Location)

    End Sub



    ''' <summary>
    ''' Creates a layer, stacks it on top and wires its mouse handlers. Ordinary images start at
    ''' 250,250, either at their own pixel size or, when fullSize is set, scaled to the canvas width
    ''' minus 30 with the aspect ratio kept. Draw and text-art layers get a blank bitmap the size of
    ''' the canvas and a rectangle covering all of it. The new layer becomes layers.Last, the
    ''' selection is cleared, and the layer is returned.
    ''' </summary>
    Public Function create(img As Bitmap, show As Boolean, fullSize As Boolean, isDraw As Boolean, isTextArt As Boolean) As MyPictureBox

        Dim newRectangle As Rectangle = New Rectangle
        newRectangle.X = 250
        newRectangle.Y = 250
        newRectangle.Width = originalSize.Width - 30
        ' Example: the canvas is 2000 wide, so the width is 1970. An image of 800x600 gives a
        ' ratio of 75 and a height of 1477.
        newRectangle.Height = (newRectangle.Width * Me.heightProportion(img.Width, img.Height)) / 100
        Dim t As New MyPictureBox(newRectangle)
        If isDraw Or isTextArt Then
            t.setRectangle(New Rectangle(0, 0, originalSize.Width, originalSize.Height))
            img = New Bitmap(Convert.ToInt32(originalSize.Width), Convert.ToInt32(originalSize.Height))
            newRectangle.X = 250
            newRectangle.Y = 250
            newRectangle.Width = originalSize.Width
            newRectangle.Height = originalSize.Height
        Else
            If Not fullSize Then
                newRectangle.Width = img.Width
                newRectangle.Height = img.Height
                t.setRectangle(newRectangle)
            End If
        End If

        t.isTextArt = isTextArt
        t.isDraw = isDraw
        t.setOriginalSize(originalSize)
        t.Name = "layer"
        t.setImage(img)
        t.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        t.BackColor = Color.Transparent
        ' Every layer control covers the whole root panel with a transparent background. The
        ' image's real bounds are kept in its rectangle, so hit tests must use getRectangle, not
        ' the control bounds.
        t.Width = rootPanel.Width
        t.Height = rootPanel.Height
        t.Left = 0
        t.Top = 0
        t.Visible = show
        t._borderColor = Me._borderColor
        t._paperColor = Me._paperColor
        ' A new layer is nested inside the current top layer, or placed in rootPanel when it is
        ' the first one, which keeps the control chain in the same order as the layers list.
        If layers.Count > 0 Then
            t.Parent = layers.Last
        Else

            rootPanel.Controls.Add(t)
        End If


        ' Only the top layer is hit by the mouse, so it routes presses. Lower layers and free
        ' drawing go straight to rootPanelMouseDown. On the top layer, right-click in crop mode
        ' opens the crop menu. A press in crop mode away from a handle starts moving the crop
        ' area, and a press on a handle starts a resize. Otherwise the click selects, opens the
        ' image menu, or clears the selection.
        AddHandler t.MouseDown, Sub(s, e)
                                    currentScroll = New Point(-SubliSimples.Panel1.AutoScrollPosition.X, -SubliSimples.Panel1.AutoScrollPosition.Y)
                                    ' Keyboard focus moves to the scrolling panel on every press.
                                    SubliSimples.Panel1.Focus()
                                    If Not layers.Last.Equals(t) Or optionSelected = "free-draw" Then
                                        rootPanelMouseDown(s, e)
                                    Else
                                        If e.Button = MouseButtons.Right And (optionSelected = "crop-square" Or optionSelected = "crop-circle") Then
                                            cropClick(s, e)
                                        Else
                                            ' Only mouseDown and cursorPosition are set here,
                                            ' without calling activate, so rootPanelMouseMove
                                            ' drags the active layer's rectangle in crop mode and
                                            ' the selection stays as it is.
                                            If resizeImageDirection Is Nothing And (optionSelected = "crop-square" Or optionSelected = "crop-circle") Then
                                                mouseDown = True
                                                cursorPosition = recalculeLocation(e.Location)
                                            Else
                                                If resizeImageDirection IsNot Nothing And (optionSelected = "crop-square" Or optionSelected = "crop-circle") Then
                                                    onResizeImage = True
                                                    cursorPosition = recalculeLocation(e.Location)
                                                Else
                                                    If resizeImageDirection IsNot Nothing Then
                                                        onResizeImage = True
                                                        cursorPosition = recalculeLocation(e.Location)
                                                    Else
                                                        rootPanelMouseDown(s, e)
                                                        selectDown = True
                                                        ' activate has already chosen the layer under the
                                                        ' point. This second hit test decides between
                                                        ' opening the menu, starting a move with a cross
                                                        ' cursor, or clicking on empty space.
                                                        Dim hoverImage As MyPictureBox = Me.isHover(e.Location)
                                                        If hoverImage IsNot Nothing Then
                                                            If e.Button = MouseButtons.Right Then
                                                                rightClickOnImage(s, e)
                                                            Else
                                                                t.Cursor = Cursors.Cross
                                                                Me.downRectangle = hoverImage
                                                            End If
                                                        Else
                                                            clickOutside()
                                                        End If

                                                    End If

                                                End If

                                            End If
                                        End If
                                    End If
                                End Sub
        ' Every release ends the press through rootPanelMouseUp. On the top layer, outside free
        ' drawing, it also ends any resize and the select press and restores the default cursor.
        AddHandler t.MouseUp, Sub(s, e)
                                  If Not layers.Last.Equals(t) Or optionSelected = "free-draw" Then
                                      rootPanelMouseUp(s, e)
                                  Else
                                      rootPanelMouseUp(s, e)
                                      onResizeImage = False
                                      selectDown = False
                                      t.Cursor = Cursors.Default

                                  End If

                              End Sub
        AddHandler t.MouseMove, Sub(s, e)
                                    Dim l As Point = recalculeLocation(e.Location)
                                    Dim aux As Graphics = t.CreateGraphics
                                    ' The position label shows canvas coordinates in centimetres
                                    ' to one decimal. Point 300 at 96 DPI reads as 7.9.
                                    cursorPositionLabel.Text = FormatNumber(((l.X * 2.54D) / aux.DpiX), 1) & " - " & FormatNumber(((l.Y * 2.54D) / aux.DpiY), 1) & "cm"
                                    aux.Dispose()

                                    If Not t.Equals(layers.LastOrDefault) Or optionSelected = "free-draw" Then
                                        t.Cursor = cursorDraw
                                        rootPanelMouseMove(s, e)
                                    Else
                                        ' While a handle is dragged, every move goes to
                                        ' imageResize and nothing else runs, so hover highlighting
                                        ' pauses.
                                        If onResizeImage Then
                                            imageResize(s, e)
                                            Exit Sub
                                        End If

                                        ' With a selection in resize or crop mode, the pointer is
                                        ' first tested against the resize handles. When it is over
                                        ' one, the matching arrow cursor is shown, the handle is
                                        ' stored for the next press, and the move ends here.
                                        If layerActive.Count > 0 And (optionSelected = "resize" Or optionSelected = "crop-square" Or optionSelected = "crop-circle") Then
                                            Dim currentCursor As Cursor = t.Cursor
                                            Dim direction As String = isHoverResize(e.Location)
                                            If direction IsNot Nothing Then
                                                Select Case direction

                                                    Case "left-top"
                                                        t.Cursor = Cursors.SizeNWSE
                                                    Case "left-middle"
                                                        t.Cursor = Cursors.SizeWE
                                                    Case "left-bottom"
                                                        t.Cursor = Cursors.SizeNESW
                                                    Case "top-middle"
                                                        t.Cursor = Cursors.SizeNS
                                                    Case "bottom-middle"
                                                        t.Cursor = Cursors.SizeNS
                                                    Case "right-top"
                                                        t.Cursor = Cursors.SizeNESW
                                                    Case "right-middle"
                                                        t.Cursor = Cursors.SizeWE
                                                    Case "right-bottom"
                                                        t.Cursor = Cursors.SizeNWSE
                                                End Select
                                                resizeImageDirection = direction
                                                Exit Sub

                                            Else
                                                ' Leaving the handles clears the stored handle, so
                                                ' the next press moves or selects instead of
                                                ' resizing.
                                                resizeImageDirection = Nothing
                                                t.Cursor = currentCursor

                                            End If

                                        End If


                                        Dim hoverImage As MyPictureBox = Me.isHover(e.Location)
                                        ' Moving goes through rootPanelMouseMove, which does
                                        ' nothing unless a press is active.
                                        rootPanelMouseMove(s, e)
                                        If selectDown Then

                                            If hoverImage IsNot Nothing Then
                                                t.Cursor = Cursors.Cross
                                            End If
                                        Else
                                            t.Cursor = Cursors.Default
                                            ' The old highlight is removed only when the pointer
                                            ' has moved to another layer or off all layers, so the
                                            ' same layer is not redrawn on every move.
                                            If hoverRectangle IsNot Nothing Then
                                                If Not hoverRectangle.Equals(hoverImage) Then
                                                    hoverRectangle._out()
                                                    hoverRectangle = Nothing
                                                End If
                                            End If
                                            If hoverImage IsNot Nothing Then
                                                hoverRectangle = hoverImage
                                                hoverImage._hover()
                                            End If
                                        End If
                                    End If
                                End Sub

        ' The layer is added to the list after its handlers are wired. The selection is then
        ' cleared, and the new layer gets the selector style of the current mode.
        layers.Add(t)
        Me.deactivate()
        Me.refreshOptions()
        t.Refresh()
        rootPanel.Refresh()

        Return t
    End Function


    ''' <summary>
    ''' Maps a point in root panel pixels to canvas coordinates by scaling each axis by the canvas
    ''' size divided by the panel size, then clamps to 0..size. Example: a canvas 2000 wide shown
    ''' 1000 wide turns X = 300 into 600, and X = -5 into 0.
    ''' </summary>
    Public Function recalculeLocation(l As Point) As Point
        Dim x As Single = (l.X * (originalSize.Width / rootPanel.Width))
        Dim y As Single = (l.Y * (originalSize.Height / rootPanel.Height))
        x = If(x < 0, 0, x)
        y = If(y < 0, 0, y)
        x = If(x > originalSize.Width, originalSize.Width, x)
        y = If(y > originalSize.Height, originalSize.Height, y)
        Return New Point(x, y)
    End Function

    Public Sub setKeyCode(k As Keys)
        keyCode = k
    End Sub

    ''' <summary>
    ''' Switches the tool mode. Crop modes disable every layer except the selected ones and give
    ''' those a square or circle crop frame. Any other mode re-enables all layers, resets crops,
    ''' deletes empty draw layers and blank text-art layers, finishes the current drawing, and
    ''' creates a fresh draw or text-art layer when the new mode needs one.
    ''' </summary>
    Public Sub setOptionSelected(v As String)
        optionSelected = v
        ' A handle seen while hovering in the mode before must not start a resize in this one.
        resizeImageDirection = Nothing
        ' Only layers selected at this moment get a crop frame, so a layer must be selected before
        ' a crop mode is chosen.
        If v = "crop-square" Or v = "crop-circle" Then
            For Each p As MyPictureBox In layers
                p._enabled = False
            Next
            For Each p As MyPictureBox In layerActive
                p._enabled = True
                If v = "crop-circle" Then
                    p.cropStyleSquare = False
                Else
                    p.cropStyleSquare = True
                End If
            Next
            refreshColumns()
            refreshOptions()
            rootPanel.Refresh()
        Else
            For Each p As MyPictureBox In layers
                p._enabled = True
                p.resetCrop()
            Next
            ' The selection is cleared first so that deleteImages, which works on layerActive,
            ' removes only the empty layers collected below.
            clear(False)
            For Each p As MyPictureBox In layers
                If p.isDraw And p.isEmpty Then
                    layerActive.Add(p)
                End If
                ' A text-art layer whose text is empty or only spaces counts as blank and is
                ' removed with the empty draw layers.
                If p.isTextArt And p.textString.Replace(" ", "") = "" Then
                    layerActive.Add(p)
                End If
            Next
            deleteImages()
            clear(False)
            refreshOptions()
            clickOutside()
            If pictureToDraw IsNot Nothing Then
                pictureToDraw.finishDraw()
            End If
            ' The new draw or text-art layer is created after the cleanup, so it survives until
            ' the next mode change. It is then removed if nothing was drawn or typed.
            If v = "free-draw" Then
                pictureToDraw = create(New Bitmap(100, 100), True, False, True, False)
                pictureToDraw.isDraw = True
                layerActive.Add(pictureToDraw)
            Else
                pictureToDraw = Nothing
            End If
            If v = "word-art" Then
                pictureToTextArt = create(New Bitmap(100, 100), True, False, False, True)
                pictureToTextArt.setImage(New Bitmap(100, 100))
                pictureToTextArt.isTextArt = True
                layerActive.Add(pictureToTextArt)
            Else
                pictureToTextArt = Nothing
            End If

            rootPanel.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Clears the selection unless hoverPictureBox is set, then hides both property tab controls.
    ''' </summary>
    Public Sub clickOutside()
        If Not hoverPictureBox Then
            deactivate()
        End If
        refreshColumns()
    End Sub

    Private Sub refreshColumns()
        SubliSimples.TabControl5.Visible = False
        SubliSimples.TabControl1.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the side panel from the selected layers. Crop modes only move the crop tab to the top.
    ''' A text-art layer shows the text tab with its text, font, colours, sizes and angle. Other
    ''' layers show the image tab with brightness, contrast, opacity and rotation. With several
    ''' layers selected, the last one's values remain.
    ''' </summary>
    Public Sub clickOnImg()
        lockChange = True
        If optionSelected = "crop-square" Or optionSelected = "crop-circle" Then
            SubliSimples.TabControl2.Top = 5
        Else
            SubliSimples.TabControl5.Visible = False
            SubliSimples.TabControl1.Top = 5
            SubliSimples.TabControl1.Visible = True
            Dim brilho As TrackBar = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("TrackBar2")
            Dim brilhoLabel As Label = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("brilhoLabel")
            Dim alpha As TrackBar = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("TrackBar3")
            Dim alphaLabel As Label = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("alphaLabel")
            Dim contraste As TrackBar = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("TrackBar4")
            Dim contrastLabel As Label = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("contrastLabel")
            Dim girar As NumericUpDown = colunaDireita.Controls("TabControl1").Controls("TabPage1").Controls("NumericUpDown_girar")

            For Each p As MyPictureBox In layerActive
                If p.isTextArt Then
                    SubliSimples.TabControl1.Visible = False
                    SubliSimples.TabControl5.Visible = True
                    pictureToTextArt = p

                    ' The layer stays hidden while the text controls are filled and is shown again
                    ' at the end.
                    pictureToTextArt.Visible = False

                    'Aqui e definido o valor da tab de textos
                    ' Colours are rebuilt from red, green and blue only, so the swatches always
                    ' show them fully opaque.
                    SubliSimples.PictureBox4.BackColor = Color.FromArgb(p.color1.R, p.color1.G, p.color1.B)
                    SubliSimples.PictureBox2.BackColor = Color.FromArgb(p.color2.R, p.color2.G, p.color2.B)
                    SubliSimples.PictureBox7.BackColor = Color.FromArgb(p.strokeColor.R, p.strokeColor.G, p.strokeColor.B)

                    If p.colorType = "solid" Then
                        SubliSimples.CheckBox1.Checked = False
                        SubliSimples.CheckBox2.Checked = True
                        SubliSimples.Panel7.Visible = False
                        SubliSimples.Label31.Visible = False
                        SubliSimples.Label30.Text = "Cor"
                    ElseIf p.colorType = "degrade" Then
                        SubliSimples.CheckBox1.Checked = True
                        SubliSimples.CheckBox2.Checked = False
                        SubliSimples.Panel7.Visible = True
                        SubliSimples.Label31.Visible = True
                        SubliSimples.Label30.Text = "Cor 1"
                    End If

                    SubliSimples.TextBox5.Text = p.textString
                    SubliSimples.Label24.Text = p.fontName
                    SubliSimples.Label42.Text = p.textFormat
                    SubliSimples.TrackBar9.Value = p.fontSize
                    SubliSimples.TrackBar10.Value = p.strokeSize
                    SubliSimples.TrackBar15.Value = p.layoutWidth
                    SubliSimples.TrackBar14.Value = p.layoutHeight
                    SubliSimples.CheckBox3.Checked = p.justify
                    SubliSimples.TrackBar17.Value = p.angle
                    pictureToTextArt.Visible = True
                Else
                    ' Brightness and opacity are stored as fractions and shown multiplied by 100;
                    ' 0.5 appears as 50. TrackBar.Value throws if the result is outside the bar's
                    ' Minimum..Maximum.
                    brilho.Value = p._brightness * 100
                    brilhoLabel.Text = brilho.Value
                    contraste.Value = p._contrast
                    contrastLabel.Text = contraste.Value
                    alpha.Value = p._alpha * 100
                    alphaLabel.Text = alpha.Value.ToString
                    girar.Value = p._rotate
                End If

            Next

        End If
        lockChange = False

    End Sub

    ''' <summary>
    ''' Marks every selected layer active, and in resize mode passes each its own rectangle again
    ''' through setRectangle. It then gives every layer the selector style that matches the current
    ''' mode, using the default style for unknown modes.
    ''' </summary>
    Public Sub refreshOptions()
        For Each p As MyPictureBox In layerActive
            If optionSelected = "resize" Then
                p.setRectangle(p.getRectangle)
            End If
            p._active = True

        Next

        For Each p As MyPictureBox In layers
            If optionSelected = "resize" Then
                p.resizeSelector()

            ElseIf optionSelected = "crop-square" Or optionSelected = "crop-circle" Then
                p.cropSelector()
            ElseIf optionSelected = "free-draw" Then
                p.drawSelector()
            ElseIf optionSelected = "word-art" Then
                p.wordArtSelector()
            Else
                p.defaultSelector()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs only while Ctrl is reported through setKeyCode. It replaces the copy list with
    ''' references to the currently selected layers.
    ''' </summary>
    Public Sub copy()
        If Not keyCode.Equals(Keys.ControlKey) Then
            Exit Sub
        End If
        layerCopy.Clear()
        For Each a As MyPictureBox In layerActive
            layerCopy.Add(a)
        Next
    End Sub

    ''' <summary>
    ''' Needs Ctrl held and the canvas visible. Each copied layer becomes a new hidden layer from
    ''' its image and is offset 50 right and down. Its unrotated rectangle, effects, rotation and
    ''' text settings are then copied, and finally it is shown. The offset is taken from the source
    ''' each time, so pasting twice puts both copies on the same spot.
    ''' </summary>
    Public Sub paste()
        If Not keyCode.Equals(Keys.ControlKey) Or Not rootPanel.Visible Then
            Exit Sub
        End If
        For Each t As MyPictureBox In layerCopy

            Dim n As MyPictureBox = create(t.getImage, False, False, False, False)
            Dim r As Rectangle = t.getRectangle
            r.X += 50
            r.Y += 50
            n.setRectangle(r)
            n.setRectangleWithoutRotate(t.getRectangleWithoutRotate)

            ' create sized the control to the root panel; here it takes the source control's
            ' position and size.
            n.Left = 0
            n.Top = 0
            n.Width = t.Width
            n.Height = t.Height
            n._alpha = t._alpha
            n._brightness = t._brightness
            n._contrast = t._contrast
            n._rotate = t._rotate

            'Daqui para baixo e o texto
            n.isTextArt = t.isTextArt
            n.textString = t.textString
            n.fontName = t.fontName
            n.fontSize = t.fontSize
            n.colorType = t.colorType
            n.strokeSize = t.strokeSize
            n.textFormat = t.textFormat
            n.color1 = Color.FromArgb(t.color1.R, t.color1.G, t.color1.B)
            n.color2 = Color.FromArgb(t.color2.R, t.color2.G, t.color2.B)
            n.strokeColor = Color.FromArgb(t.strokeColor.R, t.strokeColor.G, t.strokeColor.B)
            n.layoutWidth = t.layoutWidth
            n.layoutHeight = t.layoutHeight
            n.justify = t.justify
            n.angle = t.angle
            ' The source's original image is passed on, so later effects on the copy start from
            ' the same base as the source, not from its already adjusted image.
            n.setOriginal(t.getOriginal)
            n.Refresh()
            n.Visible = True
        Next

    End Sub

    ''' <summary>
    ''' Removes each selected layer from the stack. Its child layer is first moved to the removed
    ''' layer's parent so the chain stays connected: deleting B in root→A→B→C leaves root→A→C and
    ''' the list [A,C].
    ''' </summary>
    Public Sub deleteImages()
        Dim c As MyPictureBox
        For Each p As MyPictureBox In layerActive
            c = p.Controls("layer")

            p.Parent.Controls.Add(c)

            p.Parent.Controls.Remove(p)

            layers.Remove(p)

        Next
        clickOutside()

    End Sub

    ''' <summary>
    ''' Moves each selected layer's child layer to that layer's parent, leaving the selected layer
    ''' in place, and then clears the selection through clickOutside.
    ''' </summary>
    Public Sub tamanho()
        Dim c As MyPictureBox
        For Each p As MyPictureBox In layerActive
            c = p.Controls("layer")
            p.Parent.Controls.Add(c)

        Next

        clickOutside()

    End Sub

    ''' <summary>
    ''' Maps the point to canvas coordinates and asks each layer, top first, for the resize handle
    ''' under it. The first handle name found is returned, or Nothing when none matches.
    ''' </summary>
    Public Function isHoverResize(loc As Point) As String
        loc = recalculeLocation(loc)
        ' The shared list is reversed in place to search from the top, and must be reversed back
        ' before returning so every other method still sees bottom-to-top order.
        layers.Reverse()
        Dim found As String = Nothing
        For Each p As MyPictureBox In layers
            Dim f As String = p.getResizeType(loc)
            If f IsNot Nothing Then
                found = f
                Exit For
            End If
        Next

        layers.Reverse()

        Return found
    End Function

    ''' <summary>
    ''' Returns the topmost layer whose rectangle contains the point after mapping to canvas
    ''' coordinates, or Nothing. When layers overlap, the one drawn above wins.
    ''' </summary>
    Public Function isHover(loc As Point) As MyPictureBox
        loc = recalculeLocation(loc)

        layers.Reverse()
        Dim found As MyPictureBox = Nothing
        For Each p As MyPictureBox In layers
            If p.getRectangle.Contains(loc) Then
                found = p
                Exit For
            End If
        Next

        layers.Reverse()

        Return found
    End Function

    Public Function isActive(p As MyPictureBox) As Boolean
        For Each a As MyPictureBox In layerActive
            If a.Equals(p) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Selects the topmost layer whose rectangle holds the click, making it the only active layer
    ''' and writing its size and position in centimetres. If nothing is hit, the selection stays
    ''' empty after deactivate. In both cases the side panel, selector styles and canvas are
    ''' refreshed.
    ''' </summary>
    Public Sub activate(loc As Point)
        loc = recalculeLocation(loc)
        deactivate()
        layers.Reverse()

        For Each t As MyPictureBox In layers

            Dim r As Rectangle = t.getRectangle
            If r.Contains(loc) Then
                layerActive.Clear()
                layerActive.Add(t)
                t._active = True
                Dim aux As Graphics = t.CreateGraphics

                SubliSimples.UpDown_tx.Text = FormatNumber(((r.Width * 2.54D) / aux.DpiX), 2)
                SubliSimples.UpDown_ty.Text = FormatNumber(((r.Height * 2.54D) / aux.DpiY), 2)

                SubliSimples.UpDown_y.Text = FormatNumber(((r.Y * 2.54D) / aux.DpiY), 2)
                SubliSimples.UpDown_x.Text = FormatNumber(((r.X * 2.54D) / aux.DpiX), 2)
                aux.Dispose()
                Exit For

            End If

        Next
        layers.Reverse()
        clickOnImg()
        refreshOptions()
        rootPanel.Refresh()
    End Sub

    ''' <summary>
    ''' Gives every selected layer an exact size and position in centimetres, converted to pixels as
    ''' cm / 2.54 × DPI. For example, 20 cm at 96 DPI becomes 756 pixels. Rotation is reset to 0 and
    ''' the redrawn image is passed to setOriginal.
    ''' </summary>
    Public Sub setSize(s As SizeF, l As PointF)
        For Each a As MyPictureBox In layerActive
            Dim aux As Graphics = a.CreateGraphics
            Dim r As Rectangle = a.getRectangle
            r.Width = CInt(s.Width / 2.54F * aux.DpiX)
            r.Height = CInt(s.Height / 2.54F * aux.DpiY)
            r.X = CInt(l.X / 2.54F * aux.DpiX)
            r.Y = CInt(l.Y / 2.54F * aux.DpiY)
            aux.Dispose()
            a.setRectangle(r)
            a.setRectangleWithoutRotate(r)
            a._rotate = 0
            a.Refresh()
            a.setOriginal(a.getImage)
            SubliSimples.NumericUpDown_girar.Value = 0

        Next
        rootPanel.Refresh()
    End Sub

    Public Sub deactivate()
        Me.clear(True)
    End Sub

    ''' <summary>
    ''' Turns off the active flag of every selected layer and empties the selection; the layers
    ''' themselves are kept.
    ''' </summary>
    Public Sub clear(remove As Boolean)
        For Each a As MyPictureBox In layerActive

            a._active = False
        Next
        layerActive.Clear()


    End Sub

    ''' <summary>
    ''' Takes every layer out of its parent control and empties the stack, the selection and the
    ''' copy list, so the next create starts a new chain in rootPanel.
    ''' </summary>
    Public Sub resetAll()

        For Each a As MyPictureBox In layers
            a.Parent.Controls.Remove(a)
        Next
        layerActive.Clear()
        layerCopy.Clear()
        layers.Clear()
    End Sub

    ''' <summary>
    ''' Height as a whole percentage of width, for example 75 for 800x600. The division gives a
    ''' Double that is rounded to Long. A zero width makes that conversion throw OverflowException,
    ''' which _v and _h catch.
    ''' </summary>
    Public Function heightProportion(width As Long, height As Long) As Long
        Return (height * 100) / width
    End Function

    Public Sub drag(p As MyPictureBox)
        If panelToAction Is Nothing Then
            Exit Sub
        End If

        Dim mousePosition As Point = recalculeLocation(Cursor.Position)
        p.Top += (mousePosition.Y - currentMousePosition.Y)
        p.Left += (mousePosition.X - currentMousePosition.X)
        currentMousePosition = mousePosition
    End Sub

    ''' <summary>
    ''' Resizes the control by the handle name d through _v and _h. For handles on the left or top
    ''' it also moves Left or Top by the change in size, so the opposite edge stays still. It then
    ''' stores the screen position of the cursor for the next step.
    ''' </summary>
    Public Sub _resize(p As MyPictureBox, d As String)
        If panelToAction Is Nothing Then
            Exit Sub
        End If
        Dim currentHeight As Integer = p.Height
        Dim currentWidth As Integer = p.Width

        Select Case d
            Case "bottom-middle"

                Me._v(p, False, 1)

            Case "right-bottom"

                Me._v(p, True, 1)

            Case "right-middle"

                Me._h(p, False, 1)
            Case "right-top"

                Me._h(p, True, 1)
                p.Top += (currentHeight - p.Height)
            Case "top-middle"

                Me._v(p, False, -1)
                p.Top += (currentHeight - p.Height)
            Case "left-bottom"

                Me._v(p, True, -1)
                p.Left += (currentWidth - p.Width)
            Case "left-middle"

                Me._h(p, False, -1)
                p.Left += (currentWidth - p.Width)

            Case "left-top"

                Me._h(p, True, -1)
                p.Top += (currentHeight - p.Height)
                p.Left += (currentWidth - p.Width)
        End Select

        currentMousePosition = Cursor.Position

    End Sub

    ''' <summary>
    ''' Changes the control's size from the mouse distance on screen since currentMousePosition,
    ''' multiplied by sign: 1 for growing, -1 for the left or top handles. In proportional mode the
    ''' width follows the horizontal distance and the height follows the saved ratio. Otherwise the
    ''' height follows the vertical distance. Sizes never go below minSize.
    ''' </summary>
    Public Sub _v(p As MyPictureBox, proportional As Boolean, sign As Integer)

        Try
            If proportional Then
                Dim hp As Long = heightProportion(p.Width, p.Height)
                Dim increment As Integer = Cursor.Position.X - currentMousePosition.X
                p.Width += increment * sign
                If p.Width < minSize Then
                    p.Width = minSize
                End If
                ' Example: 200x100 has a ratio of 50, so moving 20 right with sign = 1 gives
                ' 220x110.
                p.Height = (p.Width * hp) / 100
            Else
                Dim increment As Integer = Cursor.Position.Y - currentMousePosition.Y
                p.Height += increment * sign
                If p.Height < minSize Then
                    p.Height = minSize
                End If

            End If
        Catch ex As Exception
            ' Any failure in the calculation leaves the control at minSize by minSize.
            p.Width = minSize
            p.Height = minSize
        End Try
    End Sub

    ''' <summary>
    ''' Same as _v, except that the non-proportional case changes the width from the horizontal
    ''' mouse distance and leaves the height as it is.
    ''' </summary>
    Public Sub _h(p As MyPictureBox, proportional As Boolean, sign As Integer)
        Try
            If proportional Then
                Dim hp As Long = heightProportion(p.Width, p.Height)
                Dim increment As Integer = Cursor.Position.X - currentMousePosition.X
                p.Width += increment * sign
                If p.Width < minSize Then
                    p.Width = minSize
                End If
                p.Height = (p.Width * hp) / 100
            Else
                Dim increment As Integer = Cursor.Position.X - currentMousePosition.X
                p.Width += increment * sign
                If p.Width < minSize Then
                    p.Width = minSize
                End If

            End If
        Catch ex As Exception
            p.Width = minSize
            p.Height = minSize
        End Try
    End Sub

    ''' <summary>
    ''' Passes the new opacity to every selected layer through setChange under the key "alpha". The
    ''' three methods below do the same for brightness, contrast and rotation.
    ''' </summary>
    Public Sub setOpacity(v As Single)
        For Each p As MyPictureBox In layerActive
            p.setChange("alpha", v)
        Next
    End Sub

    Public Sub setBrightness(v As Single)
        For Each p As MyPictureBox In layerActive
            p.setChange("brightness", v)
        Next
    End Sub

    Public Sub setContrast(v As Single)
        For Each p As MyPictureBox In layerActive
            p.setChange("contrast", v)
        Next
    End Sub

    Public Sub setRotate(v As Single)
        For Each p As MyPictureBox In layerActive
            p.setChange("rotate", v)
        Next
    End Sub

    ''' <summary>
    ''' Moves each selected layer to the top of the stack, the same way as the "Enviar para frente"
    ''' menu item. A layer with no layer above it is skipped, and nothing happens when there are
    ''' fewer than two layers.
    ''' </summary>
    Public Sub enviar_para_frente()
        For Each p As MyPictureBox In layerActive
            If Not layers.Count > 1 Then
                Exit Sub
            End If

            If Not p.HasChildren Then
                Continue For
            End If

            Dim c As MyPictureBox = p.Controls("layer")
            c.Parent = p.Parent
            p.Parent.Controls.Remove(p)
            layers.Last.Controls.Add(p)

            layers.Remove(p)
            layers.Add(p)
        Next
    End Sub

    ''' <summary>
    ''' Moves each selected layer to the bottom of the stack, the same way as the "Enviar para trás"
    ''' menu item. The moved layer goes directly into rootPanel, and the old bottom layer is hung
    ''' under it.
    ''' </summary>
    Public Sub enviar_para_tras()
        For Each p As MyPictureBox In layerActive
            If Not layers.Count > 1 Then
                Exit Sub
            End If
            If p.Parent.Equals(rootPanel) Then
                Continue For
            End If
            ' When p has children, that child is handed to p's parent before p is taken out.
            If p.HasChildren Then
                Dim c As MyPictureBox = p.Controls("layer")
                c.Parent = p.Parent
            End If

            p.Parent.Controls.Remove(p)

            layers.First.Parent = p
            rootPanel.Controls.Add(p)


            layers.Remove(p)
            layers.Reverse()
            layers.Add(p)
            layers.Reverse()

        Next

    End Sub

    ''' <summary>
    ''' Applies the mug size stored in the settings under "canecas_w" and "canecas_h" to the
    ''' selection at its current X/Y. The size fields are set before setSize is called.
    ''' </summary>
    Public Sub tam_canecas()

        Dim wInCm As Decimal = configuracoes.getValue("canecas_w")
        Dim hInCm As Decimal = configuracoes.getValue("canecas_h")
        Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
        Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
        'Modificando Valores do Numeric
        SubliSimples.UpDown_ty.Value = hInCm
        SubliSimples.UpDown_tx.Value = wInCm
        Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
    End Sub

    ''' <summary>
    ''' Same as tam_canecas, using the settings keys "camisetas_w" and "camisetas_h".
    ''' </summary>
    Public Sub tam_camisetas()


        Dim wInCm As Decimal = configuracoes.getValue("camisetas_w")
        Dim hInCm As Decimal = configuracoes.getValue("camisetas_h")
        Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
        Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
        'Modificando Valores do Numeric
        SubliSimples.UpDown_ty.Value = hInCm
        SubliSimples.UpDown_tx.Value = wInCm
        Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))

    End Sub

    ''' <summary>
    ''' Same as tam_canecas, using the settings keys "almofadas_w" and "almofadas_h".
    ''' </summary>
    Public Sub tam_almofadas()


        Dim wInCm As Decimal = configuracoes.getValue("almofadas_w")
        Dim hInCm As Decimal = configuracoes.getValue("almofadas_h")
        Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
        Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
        'Modificando Valores do Numeric
        SubliSimples.UpDown_ty.Value = hInCm
        SubliSimples.UpDown_tx.Value = wInCm
        Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
    End Sub

    ''' <summary>
    ''' Repeats enviar_para_tras step for step: each selected layer that is not already at the
    ''' bottom is moved to the bottom of both the control chain and the list.
    ''' </summary>
    Public Sub pega_tamanho()

        For Each p As MyPictureBox In layerActive


            If Not layers.Count > 1 Then
                Exit Sub
            End If

            If p.Parent.Equals(rootPanel) Then
                Continue For
            End If
            If p.HasChildren Then
                Dim c As MyPictureBox = p.Controls("layer")
                c.Parent = p.Parent
            End If

            p.Parent.Controls.Remove(p)

            layers.First.Parent = p
            rootPanel.Controls.Add(p)


            layers.Remove(p)
            layers.Reverse()
            layers.Add(p)
            layers.Reverse()
        Next

    End Sub

    ''' <summary>
    ''' For each selected layer that has a layer above it, rotates that child layer's Image by 180
    ''' degrees in place. No refresh is requested here.
    ''' </summary>
    Public Sub fliph1()
        For Each p As MyPictureBox In layerActive

            If Not layers.Count > 1 Then
                Exit Sub
            End If

            If Not p.HasChildren Then
                Continue For
            End If
            Dim c As MyPictureBox = p.Controls("layer")

            c.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)


        Next

    End Sub

    ''' <summary>
    ''' Applies the cushion size from the settings, the same as tam_almofadas, to the selection at
    ''' its current X/Y.
    ''' </summary>
    Public Sub fliph2()
        Dim wInCm As Decimal = configuracoes.getValue("almofadas_w")
        Dim hInCm As Decimal = configuracoes.getValue("almofadas_h")
        Dim xInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_x.Text.Replace(".", ","))
        Dim yInCm As Decimal = Convert.ToDecimal(SubliSimples.UpDown_y.Text.Replace(".", ","))
        'Modificando Valores do Numeric
        SubliSimples.UpDown_ty.Value = hInCm
        SubliSimples.UpDown_tx.Value = wInCm
        Me.setSize(New SizeF((wInCm), (hInCm)), New PointF(xInCm, yInCm))
    End Sub

End Class
