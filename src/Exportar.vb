Imports System.IO

Public Class expor
End Class
Public Class Exportar
    Private form As Form
    ''' <summary>
    ''' The single picture box built by _exportar; the mouse handlers, exportSelection and _resize
    ''' all act on it, so _exportar must run first.
    ''' </summary>
    Private rootpic As MyPictureBox
    ''' <summary>
    ''' Pixel size of the composited image, used to map control coordinates back to image
    ''' coordinates and to keep the aspect ratio when fitting.
    ''' </summary>
    Private originalSize As SizeF
    ''' <summary>
    ''' True while a selection edge is being dragged to resize it, while dragable marks a move;
    ''' MouseUp clears both.
    ''' </summary>
    Private mouseDown As Boolean = False
    Private dragable As Boolean = False
    ''' <summary>
    ''' Last pointer position in image coordinates; resize and move use the difference from it and
    ''' then advance it, so each step applies only the new motion.
    ''' </summary>
    Private currentLocation As New Point(0, 0)
    ''' <summary>
    ''' Edge name recorded while hovering, which calcResize switches on; an empty or Nothing value
    ''' matches no case, so no resize happens.
    ''' </summary>
    Private resizeImageDirection As String = ""

    ''' <summary>
    ''' Composites every layer of mn onto a canvas of rect's size, then keeps only the area inset
    ''' 250 pixels on each side, so rect must be wider and taller than 500 or the Bitmap constructor
    ''' throws.
    ''' </summary>
    Public Function _exportar(mn As ManagerImage, rect As Rectangle, png As Boolean) As MyPictureBox

        Dim layers As List(Of MyPictureBox) = mn.getLayers()
        rootpic = New MyPictureBox()

        Dim bmp As New Bitmap(rect.Width, rect.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' JPEG has no transparency, so the kept area gets the Panel3 background colour first; for
        ' PNG it stays transparent.
        If Not png Then
            Using fundo As New SolidBrush(configuracoes.Panel3.BackColor)
                g.FillRectangle(fundo, 250, 250, rect.Width - 500, rect.Height - 500)
            End Using
        End If
        For Each layer As MyPictureBox In layers

            ' Layers are drawn in list order, so later layers cover earlier ones.
            g.DrawImage(layer.getImage(), layer.getRectangle())
        Next
        g.Dispose()

        ' For a rect of 1500 by 1000 this copies the region at (250, 250) of size 1000 by 500 into
        ' r1.
        Dim r As Rectangle = New Rectangle(250, 250, rect.Width - 500, rect.Height - 500)
        Dim r1 As New Bitmap(r.Width, r.Height)
        Using g1 As Graphics = Graphics.FromImage(r1)
            g1.DrawImage(bmp, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
            bmp.Dispose()
        End Using

        rootpic._borderColor = Pens.Transparent
        rootpic.Width = (rect.Width - 500)
        rootpic.Height = (rect.Height - 500)
        originalSize = New SizeF((rect.Width - 500), (rect.Height - 500))
        rootpic.setOriginalSize(originalSize)
        rootpic.setRectangle(New Rectangle(rect.X, rect.Y, rect.Width - 500, rect.Height - 500))
        rootpic.setImage(r1)
        rootpic.setOriginal(r1)
        rootpic.Left = 0
        rootpic.Top = 0
        rootpic.Anchor = AnchorStyles.None
        rootpic._active = True
        rootpic.cropSelector()

        ' Replaces the full-size rectangle set above with the initial selection at (500, 500), or
        ' nearer the corner where the image is too small for it to fit there, sized 20 percent of
        ' the image, such as 200 by 100 at (500, 400) for a 1000 by 500 image, since the control
        ' still has the image's size here.
        rootpic.setRectangle(New Drawing.Rectangle(Math.Min(500, rootpic.Width * 80 / 100), Math.Min(500, rootpic.Height * 80 / 100), rootpic.Width * 20 / 100, rootpic.Height * 20 / 100))


        AddHandler rootpic.MouseDown, (Sub(s, e)
                                           ' Pointer positions are converted to image coordinates
                                           ' before any hit test, because the control is shown
                                           ' scaled.
                                           currentLocation = recalculeLocation(e.Location)
                                           Dim getEdge As String

                                           If (e.Button = Windows.Forms.MouseButtons.Right) Then

                                               Dim contextMenu As New ContextMenuStrip()

                                               Dim menuItem2 = contextMenu.Items.Add("Exportar Seleção")
                                               menuItem2.Tag = 1
                                               AddHandler menuItem2.Click, Sub(a, b)
                                                                               exportSelection(True, mn, rect)
                                                                           End Sub
                                               contextMenu.Show(rootpic, e.Location)

                                               Dim menuItem = contextMenu.Items.Add("Exportar Imagem Inteira")
                                               menuItem.Tag = 2
                                               AddHandler menuItem.Click, Sub(a, b)
                                                                              exportSelection(False, mn, rect)
                                                                          End Sub
                                               contextMenu.Show(rootpic, e.Location)


                                           Else
                                               ' A press on a resize handle starts a resize; a
                                               ' press anywhere else starts a move, which MouseMove
                                               ' applies only if the press point lies inside the
                                               ' selection.
                                               getEdge = rootpic.getResizeType(recalculeLocation(e.Location))
                                               If (Not getEdge Is Nothing) Then
                                                   mouseDown = True
                                               Else
                                                   dragable = True
                                               End If
                                           End If
                                       End Sub)

        AddHandler rootpic.MouseUp, (Sub(s, e)
                                         mouseDown = False
                                         dragable = False
                                         rootpic.Cursor = Cursors.Default
                                     End Sub)


        AddHandler rootpic.MouseMove, (Sub(s, e)
                                           Dim edge As String = rootpic.getResizeType(recalculeLocation(e.Location))
                                           ' Hovering over a handle with no resize in progress
                                           ' only sets the cursor and records the edge, so the
                                           ' direction used for a resize is the one seen just
                                           ' before the press.
                                           If Not edge Is Nothing And Not mouseDown Then
                                               Select Case edge
                                                   Case "left-top"
                                                       rootpic.Cursor = Cursors.SizeNWSE
                                                   Case "left-middle"
                                                       rootpic.Cursor = Cursors.SizeWE
                                                   Case "left-bottom"
                                                       rootpic.Cursor = Cursors.SizeNESW
                                                   Case "top-middle"
                                                       rootpic.Cursor = Cursors.SizeNS
                                                   Case "bottom-middle"
                                                       rootpic.Cursor = Cursors.SizeNS
                                                   Case "right-top"
                                                       rootpic.Cursor = Cursors.SizeNESW
                                                   Case "right-middle"
                                                       rootpic.Cursor = Cursors.SizeWE
                                                   Case "right-bottom"
                                                       rootpic.Cursor = Cursors.SizeNWSE
                                               End Select

                                               resizeImageDirection = edge

                                           ElseIf mouseDown Then

                                               Dim rc As Rectangle = rootpic.getRectangle()
                                               Dim loc As Point = recalculeLocation(e.Location)
                                               ' Rectangle is a structure passed ByRef, so
                                               ' calcResize changes this local copy, which
                                               ' setRectangle then stores.
                                               calcResize(rc, loc)
                                               currentLocation = loc
                                               rootpic.setRectangle(rc)
                                               rootpic.Refresh()
                                           ElseIf Not mouseDown Then
                                               resizeImageDirection = Nothing
                                               rootpic.Cursor = Cursors.Default
                                               ' Moves the selection by the pointer delta; a move
                                               ' from (100, 100) to (110, 95) shifts it 10 right
                                               ' and 5 up.
                                               If dragable And rootpic.getRectangle().Contains(currentLocation) Then
                                                   Dim rc As Rectangle = rootpic.getRectangle()
                                                   Dim loc As Point = recalculeLocation(e.Location)

                                                   rc.X += loc.X - currentLocation.X
                                                   rc.Y += loc.Y - currentLocation.Y
                                                   currentLocation = loc
                                                   rootpic.setRectangle(rc)
                                                   rootpic.Refresh()
                                               End If
                                           End If
                                       End Sub)

        ' The panel is cleared first, so it never holds more than the one picture box.
        Me.Panel1.Controls.Clear()
        _resize()
        Me.Panel1.Controls.Add(rootpic)
        Return rootpic
    End Function

    Public Function exportSelection(crop As Boolean, mn As ManagerImage, rect As Rectangle) As MyPictureBox

        ' The chosen extension decides the fill in _exportar: ".png" keeps transparency, and
        ' anything else gets the background colour.
        SaveFileDialog1.Filter = "Imagem JPEG|*.jpg|Imagem PNG|*.png"
        ' The area the user selected on the preview, which _exportar below replaces.
        Dim selecao As Rectangle = rootpic.getRectangle()

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then


            Dim extension As String
            extension = Path.GetExtension(SaveFileDialog1.FileName).ToLower()
            Me._exportar(mn, rect, extension = ".png")
            If (crop) Then
                rootpic.setRectangle(selecao)
                rootpic.Refresh()
                rootpic.crop()
            End If
            rootpic.getImage().Save(SaveFileDialog1.FileName, If(extension = ".png", Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))

            ' The name and path read here come from the SaveFileDialog1 on SubliSimples, not from
            ' this form's dialog; compar gets the text after the last backslash, so
            ' "fotos\caneca.png" gives "caneca.png", and save gets the whole path.
            Dim fileName As String = SubliSimples.SaveFileDialog1.FileName
            Dim parts As String() = fileName.Split("\"c)
            compar = parts(parts.Length - 1)

            save = SubliSimples.SaveFileDialog1.FileName


        End If
        ' The form closes whether the dialog was confirmed or cancelled, and the function returns
        ' Nothing either way.
        Me.Close()

    End Function

    ''' <summary>
    ''' Scales a control point by originalSize over the control size and clamps it into the image;
    ''' with a 1000 by 500 image shown at 400 by 200, (100, 40) becomes (250, 100) and (-5, 300)
    ''' becomes (0, 500).
    ''' </summary>
    Function recalculeLocation(l As Point) As Point
        Dim newX As Single = l.X * (originalSize.Width / rootpic.Width)
        Dim newY As Single = l.Y * (originalSize.Height / rootpic.Height)

        newX = If(newX < 0, 0, newX)
        newY = If(newY < 0, 0, newY)

        newX = If(newX > originalSize.Width, originalSize.Width, newX)
        newY = If(newY > originalSize.Height, originalSize.Height, newY)
        recalculeLocation = New Point(newX, newY)
    End Function

    ''' <summary>
    ''' Applies the pointer delta since currentLocation to the selection for the edge in
    ''' resizeImageDirection; left and top edges also shift X or Y so that the opposite edge stays
    ''' put.
    ''' </summary>
    Private Sub calcResize(ByRef rect As Rectangle, _loc As Point)
        ' Any step that would make a side smaller than 30 pixels is discarded whole, leaving rect
        ' unchanged.
        Dim minSize As Single = 30
        Dim w As Single = rect.Width
        Dim h As Single = rect.Height
        Select Case resizeImageDirection
            Case "left-top"
                ' Corner handles follow only the horizontal motion and derive the height from the
                ' current ratio; 200 by 100 dragged 20 pixels left becomes 220 by 110, and X and Y
                ' move back by 20 and 10.
                Dim newWidth As Single = Math.Round(w - (_loc.X - currentLocation.X))
                Dim newHeight As Single = Math.Round(newWidth * heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minSize Or newHeight < minSize Then
                    Return
                End If
                rect.Width = newWidth
                rect.Height = newHeight
                rect.X += w - newWidth
                rect.Y += h - newHeight
            Case "left-middle"
                Dim newWidth As Single = Math.Round(w - (_loc.X - currentLocation.X))
                If newWidth < minSize Then
                    Return
                End If
                rect.Width = newWidth
                rect.X += w - newWidth
            Case "left-bottom"
                Dim newWidth As Single = Math.Round(w - (_loc.X - currentLocation.X))
                Dim newHeight As Single = Math.Round(newWidth * heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minSize Or newHeight < minSize Then
                    Return
                End If
                rect.Width = newWidth
                rect.Height = newHeight
                rect.X += w - newWidth
            Case "top-middle"
                Dim newHeight As Single = Math.Round(h - (_loc.Y - currentLocation.Y))
                If newHeight < minSize Then
                    Return
                End If
                rect.Height = newHeight
                rect.Y += h - newHeight
            Case "bottom-middle"
                Dim newHeight As Single = Math.Round(h + (_loc.Y - currentLocation.Y))
                If newHeight < minSize Then
                    Return
                End If
                rect.Height = newHeight
            Case "right-top"
                Dim newWidth As Single = Math.Round(w + (_loc.X - currentLocation.X))
                Dim newHeight As Single = Math.Round(newWidth * heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minSize Or newHeight < minSize Then
                    Return
                End If
                rect.Width = newWidth
                rect.Height = newHeight
                rect.Y += h - newHeight
            Case "right-middle"
                Dim newWidth As Single = Math.Round(w + (_loc.X - currentLocation.X))
                If newWidth < minSize Then
                    Return
                End If
                rect.Width = newWidth
            Case "right-bottom"
                Dim newWidth As Single = Math.Round(w + (_loc.X - currentLocation.X))
                Dim newHeight As Single = Math.Round(newWidth * heightProportion(rect.Width, rect.Height) / 100)
                If newWidth < minSize Or newHeight < minSize Then
                    Return
                End If
                rect.Width = newWidth
                rect.Height = newHeight
        End Select
    End Sub
    ''' <summary>
    ''' Returns the height as a whole percentage of the width; the Double quotient is rounded on
    ''' assignment, so 300 by 200 gives 67, and corner resizes keep the ratio only to the nearest
    ''' percent.
    ''' </summary>
    Public Function heightProportion(width As Int64, height As Int64) As Int64
        heightProportion = (height * 100) / width
    End Function

    ''' <summary>
    ''' SizeChanged can fire before _exportar has built rootpic, and any exception from _resize is
    ''' ignored.
    ''' </summary>
    Private Sub Exportar_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            _resize()
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Fits rootpic into Panel1 at the image's aspect ratio, first at full panel width and, if that
    ''' is too tall, at full panel height, then centres it; a 1000 by 500 image in a 439 by 471
    ''' panel becomes 439 by 220 with a top offset of 126.
    ''' </summary>
    Private Sub _resize()
        Dim heig As Single = originalSize.Height * 100 / originalSize.Width
        Dim wid As Single = originalSize.Width * 100 / originalSize.Height
        Dim nwid As Single = Me.Panel1.Width
        Dim nheig As Single = nwid * heig / 100

        If Me.Panel1.Height < nheig Then

            nheig = Me.Panel1.Height
            nwid = nheig * wid / 100
        End If
        rootpic.Width = nwid
        rootpic.Height = nheig
        Dim residualh As Single = (Me.Panel1.Width - rootpic.Width)
        Dim residualv As Single = (Me.Panel1.Height - rootpic.Height)
        residualh = residualh / 2
        residualv = residualv / 2
        rootpic.Left = residualh
        rootpic.Top = residualv
        rootpic.Refresh()
    End Sub

    Private Sub Exportar_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Exportar_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

End Class
