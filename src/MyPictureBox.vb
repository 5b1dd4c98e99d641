Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary>
''' Picture box that holds one image placed at _rect in page design units. A selector mode string
''' decides how OnPaint draws it and which rectangle getRectangle and setRectangle use. Adjustments
''' are always recomputed from a separate clean copy of the image.
''' </summary>
Public Class MyPictureBox
    Inherits PictureBox
    ''' <summary>
    ''' Handed to the SmoothingMode of every Graphics used for painting and cropping.
    ''' </summary>
    Private smoothing As SmoothingMode = SmoothingMode.HighQuality
    ''' <summary>
    ''' Incremented once per free-draw paint, so isEmpty stays true until at least one stroke
    ''' segment has been painted.
    ''' </summary>
    Private countEditions As Integer = 0
    ''' <summary>
    ''' One of "default", "resize", "crop", "word-art" or "free-draw", set through the Selector
    ''' methods; OnPaint also has a "girar" case, which no method here sets.
    ''' </summary>
    Private selectorType As String
    ''' <summary>
    ''' Set by _hover and cleared by _out; it adds a CornflowerBlue outline only while the box is
    ''' not active.
    ''' </summary>
    Private mHover As Boolean = False
    Public isRoot As Boolean = False
    Public _active As Boolean = False
    ''' <summary>
    ''' Where the image sits on the page, in the same unscaled coordinates as originalSize; the
    ''' constructor can replace this 100x100 default.
    ''' </summary>
    Private _rect As New Rectangle(0, 0, 100, 100)
    ''' <summary>
    ''' The bitmap actually painted: the output of the setChange pipeline, or the page-sized canvas
    ''' that free-draw strokes are drawn onto directly.
    ''' </summary>
    Private _image As Bitmap = Nothing
    ''' <summary>
    ''' Stays False until setOriginal or prepare runs, so the first setChange after setImage takes
    ''' its clean copy from the current _image.
    ''' </summary>
    Private done As Boolean = False
    ''' <summary>
    ''' Clean source for every adjustment, so rotating or brightening again starts from the same
    ''' pixels instead of stacking effects.
    ''' </summary>
    Private _original As Image
    ''' <summary>
    ''' _alpha, _brightness, _contrast and _rotate are written by the pipeline functions themselves,
    ''' so after setChange they hold the values now applied; crop resets them to neutral.
    ''' </summary>
    Public _alpha As Double = 1
    Public _brightness As Double = 0
    Public _contrast As Double = 0
    Public _rotate As Double = 0
    '====pass para MyWebBrowser ============
    Public textString As String = ""
    Public fontName As String = "Arial"
    Public fontSize As Integer = 15
    Public colorType As String = "solid"
    Public color1 As Color = Color.FromArgb(0, 0, 0)
    Public color2 As Color = Color.FromArgb(255, 128, 0)
    Public strokeColor As Color = Color.FromArgb(255, 0, 0)
    Public strokeSize As Integer = 0
    Public textFormat As String = "Padrão"
    Public layoutWidth As Integer = 500
    Public layoutHeight As Integer = 500
    Public justify As Boolean = True
    Public angle As Integer = 0
    Public wordArtObject As Neodynamic.SDK.ImageDraw.WordArtElement = Nothing
    Public isTextArt As Boolean = False
    '====================================
    Private lockRefresh As Boolean = True
    ''' <summary>
    ''' When False, OnPaint behaves as for the root and draws only the page paper and border.
    ''' </summary>
    Public _enabled As Boolean = True
    Public isDraw As Boolean = False

    ''' <summary>
    ''' A missing rectangle keeps the 100x100 default; every new box starts in "default" mode.
    ''' </summary>
    Public Sub New(Optional r As Rectangle? = Nothing)
        If r.HasValue Then _rect = r.Value
        defaultSelector()
    End Sub
    ''' <summary>
    ''' Design size of the whole page. The paint scale, the 250-unit page margin and the free-draw
    ''' limits all derive from it, so setOriginalSize must run before the first paint.
    ''' </summary>
    Dim originalSize As SizeF
    ''' <summary>
    ''' The eight handle rectangles keep the positions from the last prepareResize call, which
    ''' getResizeType hit-tests between paints.
    ''' </summary>
    Dim leftTop As New Rectangle
    Dim leftMiddle As New Rectangle
    Dim leftBottom As New Rectangle
    Dim topMiddle As New Rectangle
    Dim bottomMiddle As New Rectangle
    Dim rightTop As New Rectangle
    Dim rightMiddle As New Rectangle
    Dim rightBottom As New Rectangle
    ''' <summary>
    ''' Crop frame in page coordinates. An empty rectangle means unset, and the crop paint then
    ''' seeds it from _rect.
    ''' </summary>
    Private _areaCrop As New Rectangle()
    ''' <summary>
    ''' The crop frame relative to _rect's top-left, recomputed on every crop paint; crop() reads
    ''' it, so a crop paint must come first.
    ''' </summary>
    Private _areaSource As New Rectangle()
    Private cropped As Image
    Public _borderColor As Pen = New Pen(Color.FromArgb(0, 0, 255))
    Public _paperColor As Brush = New SolidBrush(Color.FromArgb(255, 255, 255))
    Public myPen As Pen = New Pen(Color.Black)
    ''' <summary>
    ''' False switches both the crop preview and the crop result to an ellipse inscribed in the
    ''' frame.
    ''' </summary>
    Public cropStyleSquare As Boolean = True
    ''' <summary>
    ''' Bounding box of free-draw strokes in page coordinates: grown on each paint, then padded and
    ''' clamped by finishDraw.
    ''' </summary>
    Private rectDraw As New Rectangle(0, 0, 0, 0)
    ''' <summary>
    ''' Latest pointer position from setDrawLocation; only the most recent value is read on the next
    ''' paint, so points set between paints are not drawn.
    ''' </summary>
    Private drawLoc As New Point(0, 0)
    ''' <summary>
    ''' The point (0,0) means no previous point, which is why penUp resets to it and the next
    ''' segment starts where it ends.
    ''' </summary>
    Private prevPoint As New Point(0, 0)
    ''' <summary>
    ''' Unrotated size used as the base for setRotate, so each rotation derives its bounding box
    ''' from this size and not from the previous rotated box.
    ''' </summary>
    Private rectWithoutRotate As New Rectangle()
    Public Sub setOriginalSize(s As SizeF)
        originalSize = s
    End Sub
    ''' <summary>
    ''' Renders the image stretched to _rect's size, clips the crop area to that bitmap, copies it,
    ''' and optionally masks it to an ellipse. The result becomes both _image and _original, _rect
    ''' moves to the cropped area, and all adjustments return to neutral.
    ''' </summary>
    Public Sub crop()
        Dim areaSource As New Rectangle(_areaSource.X, _areaSource.Y, _areaSource.Width, _areaSource.Height)
        Dim original As Bitmap = getImage
        Dim bmpCropped As Bitmap
        Dim bmpTemp As New Bitmap(_rect.Width, _rect.Height)
        Dim gTemp As Graphics = Graphics.FromImage(bmpTemp)
        gTemp.SmoothingMode = smoothing
        gTemp.DrawImage(original, 0, 0, _rect.Width, _rect.Height)

        ' Clipping example with _rect width 200: X -30 and width 100 give X 0 and width 70; X 150
        ' and width 100 overflow by 50, giving width 50. The same rules apply vertically.
        If areaSource.X < 0 Then
            areaSource.Width = areaSource.Width - (areaSource.X * -1)
            areaSource.X = 0
        End If
        If areaSource.X + areaSource.Width > _rect.Width Then
            areaSource.Width = areaSource.Width - (areaSource.X + areaSource.Width - _rect.Width)
        End If
        If areaSource.Width > _rect.Width Then
            areaSource.Width = areaSource.Width - (areaSource.Width - _rect.Width)
        End If
        '==============================================================================
        If areaSource.Y < 0 Then
            areaSource.Height = areaSource.Height - (areaSource.Y * -1)
            areaSource.Y = 0
        End If
        If areaSource.Y + areaSource.Height > _rect.Height Then
            areaSource.Height = areaSource.Height - (areaSource.Y + areaSource.Height - _rect.Height)
        End If
        If areaSource.Height > _rect.Height Then
            areaSource.Height = areaSource.Height - (areaSource.Height - _rect.Height)
        End If
        ' If the clipped area still cannot be cloned, for instance when it has no width, the whole
        ' rendered image is kept instead.
        Try
            bmpCropped = bmpTemp.Clone(areaSource, bmpTemp.PixelFormat)
        Catch ex As Exception
            areaSource = New Rectangle(0, 0, _rect.Width, _rect.Height)
            bmpCropped = bmpTemp.Clone(areaSource, bmpTemp.PixelFormat)
        End Try
        gTemp.Dispose()
        bmpTemp.Dispose()
        ' The ellipse is filled with a texture of the copied pixels on a new bitmap, so everything
        ' outside it stays transparent.
        If Not cropStyleSquare Then
            Dim bmp2 As New Bitmap(areaSource.Width, areaSource.Height)
            Dim g2 As Graphics = Graphics.FromImage(bmp2)
            g2.SmoothingMode = smoothing
            Using TB As New TextureBrush(bmpCropped)
                TB.WrapMode = WrapMode.Clamp
                TB.TranslateTransform(0, 0)
                Using GP As New GraphicsPath
                    ' When the frame starts left of or above _rect, the ellipse is shifted back to
                    ' keep the frame's shape; e.g. _rect.X 100 and _areaCrop.X 80 give x = -20.
                    ' Otherwise the clipped bitmap already starts at the frame.
                    Dim x As Single = If(_areaCrop.X < _rect.X, _areaCrop.X - _rect.X, 0)
                    Dim y As Single = If(_areaCrop.Y < _rect.Y, _areaCrop.Y - _rect.Y, 0)
                    GP.AddEllipse(x, y, _areaCrop.Width, _areaCrop.Height)
                    g2.FillPath(TB, GP)
                End Using
            End Using
            g2.Dispose()
            bmpCropped.Dispose()
            bmpCropped = bmp2
        End If
        ' The cropped pixels become the clean source first, so later adjustments start from them.
        setOriginal(bmpCropped)
        ' Converts from image-local to page coordinates, e.g. clipped X 20 inside _rect.X 100
        ' gives 120.
        areaSource.X = areaSource.X + _rect.X
        areaSource.Y = areaSource.Y + _rect.Y
        _rect = areaSource
        ' Rotation afterwards is based on the cropped size.
        setRectangleWithoutRotate(New Rectangle(0, 0, areaSource.Width, areaSource.Height))
        _rotate = 0
        _brightness = 0
        _contrast = 0
        _alpha = 1
        _image = bmpCropped
        ' Clearing the frame makes the next crop session reseed it from the new _rect.
        resetCrop()
    End Sub
    ''' <summary>
    ''' Every drawing below uses page design units. The transform maps them onto the control with
    ''' one uniform scale so the page keeps its shape.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        Try
            Dim ScaleX = Me.Width / originalSize.Width
            Dim ScaleY = Me.Height / originalSize.Height
            ' Both axes use the smaller factor, e.g. control 500x400 and page 1000x1000 give 0.5
            ' and 0.4, so both become 0.4.
            ScaleX = Math.Min(ScaleX, ScaleY)
            ScaleY = Math.Min(ScaleX, ScaleY)
            e.Graphics.ScaleTransform(ScaleX, ScaleY, System.Drawing.Drawing2D.MatrixOrder.Append)
            e.Graphics.SmoothingMode = smoothing
        Catch ex As Exception
        End Try

        '================================================
        If isRoot Or Not _enabled Then
            myFinishDraw(e.Graphics)
            Return
        End If
        '================================================
        ' A box placed on the control named "rootPicture" paints the paper area, inset 250 units
        ' on every side, beneath its image.
        If Me.Parent IsNot Nothing AndAlso Me.Parent.Name = "rootPicture" Then
            e.Graphics.FillRectangle(_paperColor, New RectangleF(250, 250, originalSize.Width - 500, originalSize.Height - 500))
        End If
        ' Each paint draws one segment from prevPoint to drawLoc straight into _image and shows
        ' _image over the whole page. The canvas must therefore be a page-sized, drawable
        ' (non-indexed) bitmap.
        If _active And selectorType = "free-draw" Then
            Dim cPoint As Point = New Point(drawLoc.X, drawLoc.Y)
            ' The first point after penUp draws a zero-length segment, which starts the stroke.
            If prevPoint.X = 0 And prevPoint.Y = 0 Then prevPoint = cPoint

            ' Zero fields count as unset. The first point (120,80) makes X 120 and width 0; a
            ' later point at X 150 then widens the box to 30.
            If (cPoint.X >= 0 And cPoint.X < rectDraw.X) Or rectDraw.X = 0 Then
                rectDraw.Width += (rectDraw.X - cPoint.X)
                rectDraw.X = cPoint.X
            End If
            If (cPoint.X <= originalSize.Width And cPoint.X > rectDraw.X + rectDraw.Width) Or rectDraw.Width = 0 Then
                rectDraw.Width += (cPoint.X - (rectDraw.X + rectDraw.Width))
            End If
            '=============================================================================
            If (cPoint.Y >= 0 And cPoint.Y < rectDraw.Y) Or rectDraw.Y = 0 Then
                rectDraw.Height += (rectDraw.Y - cPoint.Y)
                rectDraw.Y = cPoint.Y
            End If
            If (cPoint.Y <= originalSize.Height And cPoint.Y > rectDraw.Y + rectDraw.Height) Or rectDraw.Height = 0 Then
                rectDraw.Height += (cPoint.Y - (rectDraw.Y + rectDraw.Height))
            End If

            ' Keeps the stroke box on the page so that finishDraw's Clone gets a valid area.
            If rectDraw.X < 0 Then rectDraw.X = 0
            If rectDraw.X + rectDraw.Width > originalSize.Width Then rectDraw.Width -= (rectDraw.X + rectDraw.Width - originalSize.Width)
            If rectDraw.Y < 0 Then rectDraw.Y = 0
            If rectDraw.Y + rectDraw.Height > originalSize.Height Then rectDraw.Height -= (rectDraw.Y + rectDraw.Height - originalSize.Height)


            Dim g As Graphics = Graphics.FromImage(_image)
            g.DrawLine(myPen, cPoint.X, cPoint.Y, prevPoint.X, prevPoint.Y)
            g.Dispose()
            e.Graphics.DrawImage(_image, 0, 0, originalSize.Width, originalSize.Height)
            prevPoint = cPoint
            ' Each segment refreshes the clean copy, so later adjustments keep the strokes.
            setOriginal(_image)
            countEditions += 1
            myFinishDraw(e.Graphics)
        Else
            If _active Then
                Select Case selectorType
                    Case "crop"
                        e.Graphics.FillRectangle(Brushes.Transparent, New Rectangle(0, 0, originalSize.Width, originalSize.Height))
                End Select
            End If
            '========================================================================
            If selectorType <> "crop" Then
                If _image IsNot Nothing Then
                    e.Graphics.DrawImage(_image, _rect)
                Else
                    ' A red outline stands in for the image while none is set.
                    e.Graphics.DrawRectangle(Pens.Red, _rect)
                End If
                If mHover And Not _active Then
                    e.Graphics.DrawRectangle(Pens.CornflowerBlue, _rect)
                End If
            End If
            '========================================================================
            If _active Then
                Select Case selectorType
                    Case "word-art"
                        resetCrop()
                        e.Graphics.DrawRectangle(Pens.Green, _rect)
                    Case "default"
                        resetCrop()
                        e.Graphics.DrawRectangle(Pens.Green, _rect)
                    Case "resize"
                        resetCrop()
                        prepareResize(e.Graphics, _rect, Brushes.Black, Pens.Red)
                    Case "girar"
                        resetCrop()
                        prepareResize(e.Graphics, _rect, Brushes.Black, Pens.Red)
                    Case "crop"
                        e.Graphics.FillRectangle(Brushes.Transparent, _rect)
                        e.Graphics.DrawRectangle(Pens.Red, _rect) 'original
                        ' The first crop paint starts the frame as the whole image.
                        If _areaCrop = New Rectangle Then _areaCrop = New Rectangle(_rect.X, _rect.Y, _rect.Width, _rect.Height)
                        ' The handles are now placed around the crop frame, so getResizeType tests
                        ' those while cropping.
                        prepareResize(e.Graphics, _areaCrop, Brushes.White, Pens.Green)
                        If Not cropStyleSquare Then
                            e.Graphics.DrawEllipse(Pens.White, _areaCrop)
                        Else
                            e.Graphics.DrawRectangle(Pens.White, _areaCrop)
                        End If
                        ' Renders the image at _rect's size the same way crop() does, so the
                        ' preview shows exactly the pixels crop() will copy.
                        Dim bmpTemp As New Bitmap(_rect.Width, _rect.Height)
                        Dim gTemp As Graphics = Graphics.FromImage(bmpTemp)
                        gTemp.DrawImage(getImage(), 0, 0, _rect.Width, _rect.Height)
                        gTemp.Dispose()

                        ' Example: _rect (100,100,200,150) and frame (130,120,80,60) give
                        ' _areaSource (30,20,80,60).
                        _areaSource = New Rectangle(0, 0, _areaCrop.Width, _areaCrop.Height)
                        _areaSource.X -= (_rect.X - _areaCrop.X)
                        _areaSource.Y -= (_rect.Y - _areaCrop.Y)

                        If Not cropStyleSquare Then
                            Using TB As New TextureBrush(bmpTemp)
                                TB.WrapMode = WrapMode.Clamp
                                ' Moving the texture to _rect lines its pixels up with the page,
                                ' so the ellipse at the frame reveals only the part inside it.
                                TB.TranslateTransform(_rect.X, _rect.Y)
                                Using GP As New GraphicsPath
                                    GP.AddEllipse(_areaCrop.X, _areaCrop.Y, _areaCrop.Width, _areaCrop.Height)
                                    e.Graphics.FillPath(TB, GP)
                                End Using
                            End Using
                        Else
                            ' The square preview copies the source area into the frame at the same
                            ' size.
                            e.Graphics.DrawImage(bmpTemp, _areaCrop, _areaSource, GraphicsUnit.Pixel) 'crop right
                        End If
                        bmpTemp.Dispose()
                End Select
            End If
            myFinishDraw(e.Graphics)
            lockRefresh = True
        End If
    End Sub
    ''' <summary>
    ''' Draws the page border 250 units inside originalSize, and paper too for the root, but only
    ''' when the box has no child controls.
    ''' </summary>
    Private Sub myFinishDraw(g As Graphics)
        If Me.Controls.Count <= 0 Then
            If isRoot Then g.FillRectangle(_paperColor, New RectangleF(250, 250, originalSize.Width - 500, originalSize.Height - 500))
            g.DrawRectangle(_borderColor, New Rectangle(250, 250, originalSize.Width - 500, originalSize.Height - 500))
        End If

    End Sub
    Public Sub resetCrop()
        _areaCrop = New Rectangle()
    End Sub
    ''' <summary>
    ''' Hit-tests the handles from the last paint in a fixed order and returns Nothing off them. The
    ''' point must be in page design units, because only the Graphics is scaled.
    ''' </summary>
    Public Function getResizeType(loc As Point) As String
        If leftTop.Contains(loc) Then
            Return "left-top"
        ElseIf leftMiddle.Contains(loc) Then
            Return "left-middle"
        ElseIf leftBottom.Contains(loc) Then
            Return "left-bottom"
        ElseIf topMiddle.Contains(loc) Then
            Return "top-middle"
        ElseIf bottomMiddle.Contains(loc) Then
            Return "bottom-middle"
        ElseIf rightTop.Contains(loc) Then
            Return "right-top"
        ElseIf rightMiddle.Contains(loc) Then
            Return "right-middle"
        ElseIf rightBottom.Contains(loc) Then
            Return "right-bottom"
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Places 7x7 handles just outside the rectangle's corners and edge midpoints; fractional
    ''' positions round when converted to Integer. Example: r (100,100,200,100) puts leftTop at
    ''' (90,90) and rightTop at (303,90).
    ''' </summary>
    Private Sub prepareResize(g As Graphics, r As Rectangle, bc As Brush, pe As Pen)
        leftTop = New Rectangle(r.X - 10, r.Y - 10, 7, 7)
        leftMiddle = New Rectangle(r.X - 10, r.Y + (r.Height / 2) + 7.5 - 10, 7, 7)
        leftBottom = New Rectangle(r.X - 10, r.Y + r.Height + 3.5, 7, 7)
        topMiddle = New Rectangle(r.X + (r.Width / 2) - (7 / 2), r.Y - 10, 7, 7)
        bottomMiddle = New Rectangle(r.X + (r.Width / 2) - (7 / 2), r.Y + r.Height + 3.5, 7, 7)
        rightTop = New Rectangle(r.X + r.Width + 3, r.Y - 10, 7, 7)
        rightMiddle = New Rectangle(r.X + r.Width + 3, r.Y + (r.Height / 2) + 7.5 - 10, 7, 7)
        rightBottom = New Rectangle(r.X + r.Width + 3, r.Y + r.Height + 3.5, 7, 7)
        g.FillRectangle(bc, leftTop)
        g.DrawRectangle(pe, leftTop)
        g.FillRectangle(bc, leftMiddle)
        g.DrawRectangle(pe, leftMiddle)
        g.FillRectangle(bc, leftBottom)
        g.DrawRectangle(pe, leftBottom)
        '==================================================
        g.DrawRectangle(pe, topMiddle)
        g.FillRectangle(bc, topMiddle)
        g.DrawRectangle(pe, bottomMiddle)
        g.FillRectangle(bc, bottomMiddle)
        '==================================================
        g.DrawRectangle(pe, rightTop)
        g.FillRectangle(bc, rightTop)
        g.DrawRectangle(pe, rightMiddle)
        g.FillRectangle(bc, rightMiddle)
        g.DrawRectangle(pe, rightBottom)
        g.FillRectangle(bc, rightBottom)
    End Sub
    ''' <summary>
    ''' Entering free-draw also resets myPen to solid red at width 2, overwriting any earlier pen
    ''' settings.
    ''' </summary>
    Public Sub drawSelector()
        selectorType = "free-draw"
        myPen.DashStyle = DashStyle.Solid
        myPen.Color = Color.Red
        myPen.Width = 2
    End Sub
    Public Sub defaultSelector()
        selectorType = "default"
    End Sub
    Public Sub resizeSelector()
        selectorType = "resize"
    End Sub
    Public Sub cropSelector()
        selectorType = "crop"
    End Sub
    Public Sub wordArtSelector()
        selectorType = "word-art"
    End Sub
    ''' <summary>
    ''' Only stores the point; a repaint must follow for the segment to be drawn.
    ''' </summary>
    Public Sub setDrawLocation(l As Point)
        drawLoc = New Point(l.X, l.Y)
    End Sub
    ''' <summary>
    ''' Pads the stroke box by 20 units on each side and clamps it to the page, e.g. (120,80,30,40)
    ''' becomes (100,60,70,80). It then crops the canvas to that box and uses it as the image and
    ''' rectangle.
    ''' </summary>
    Public Sub finishDraw()
        Dim m As Integer = 20
        rectDraw.X -= m
        rectDraw.Width += m * 2
        rectDraw.Y -= m
        rectDraw.Height += m * 2

        If rectDraw.X < 0 Then rectDraw.X = 0
        If rectDraw.X + rectDraw.Width > originalSize.Width Then rectDraw.Width -= (rectDraw.X + rectDraw.Width - originalSize.Width)
        If rectDraw.Y < 0 Then rectDraw.Y = 0
        If rectDraw.Y + rectDraw.Height > originalSize.Height Then rectDraw.Height -= (rectDraw.Y + rectDraw.Height - originalSize.Height)


        Dim image As Image = _image.Clone(rectDraw, _image.PixelFormat)
        _image = image
        setOriginal(image)
        ' In free-draw mode setRectangle writes _rect, so the cropped strokes sit exactly where
        ' they were drawn.
        setRectangle(rectDraw)
    End Sub
    ''' <summary>
    ''' The next paint then starts a new stroke instead of joining the last point.
    ''' </summary>
    Public Sub penUp()
        prevPoint = New Point(0, 0)
    End Sub
    Public Function isEmpty() As Boolean
        Return (countEditions <= 0)
    End Function
    ''' <summary>
    ''' _hover and _out only change the outline flag and repaint.
    ''' </summary>
    Public Sub _hover()
        mHover = True
        lockRefresh = False
        MyBase.Refresh()
    End Sub
    Public Sub _out()
        mHover = False
        lockRefresh = False
        MyBase.Refresh()
    End Sub
    Public Overrides Sub Refresh()
        lockRefresh = False
        MyBase.Refresh()
    End Sub
    ''' <summary>
    ''' _image keeps the given object itself while _original gets a copy; done stays unchanged.
    ''' </summary>
    Public Sub setImage(i As Image)
        _image = i
        _original = cloneImage(i)
    End Sub
    Public Function getImage() As Image
        Return _image
    End Function
    ''' <summary>
    ''' Returns a copy, because setBrightness draws onto its input and must never change _original.
    ''' </summary>
    Public Function getOriginal() As Image
        Return cloneImage(_original)
    End Function
    Public Sub setOriginal(img As Image)
        _original = cloneImage(img)
        done = True
    End Sub
    ''' <summary>
    ''' Rebuilds _image from a copy of the clean original, always in the order rotate, brightness,
    ''' contrast, alpha, with v replacing the stored value for the given key. For example,
    ''' "brightness" 0.2 with _rotate 90 rotates 90 and then brightens by 0.2. Any other key leaves
    ''' _image as an unadjusted copy.
    ''' </summary>
    Public Sub setChange(key As String, v As Single)
        If Not done Then prepare()
        Dim temp As Image = getOriginal()

        Refresh()
        Select Case key
            Case "rotate"
                temp = setRotate(temp, v)
                temp = setBrightness(temp, _brightness)
                temp = setContrast(temp, _contrast)
                temp = setAlpha(temp, _alpha)
            Case "alpha"
                temp = setRotate(temp, _rotate)
                temp = setBrightness(temp, _brightness)
                temp = setContrast(temp, _contrast)
                temp = setAlpha(temp, v)
            Case "brightness"
                temp = setRotate(temp, _rotate)
                temp = setBrightness(temp, v)
                temp = setContrast(temp, _contrast)
                temp = setAlpha(temp, _alpha)
            Case "contrast"
                temp = setRotate(temp, _rotate)
                temp = setBrightness(temp, _brightness)
                temp = setContrast(temp, v)
                temp = setAlpha(temp, _alpha)
        End Select
        _image = temp
        Refresh()

    End Sub
    Private Sub prepare()
        _original = cloneImage(_image)
        done = True
    End Sub
    ''' <summary>
    ''' Redraws the source into a new bitmap, so the result shares no pixels with it. On an
    ''' exception the function ends without a Return and so gives Nothing.
    ''' </summary>
    Public Function cloneImage(toClone As Image) As Image
        Try
            Dim clone As Image = New Bitmap(toClone.Width, toClone.Height)
            Using g As Graphics = Graphics.FromImage(clone)
                Dim source As New Rectangle(0, 0, toClone.Width, toClone.Height)
                Dim dest As New Rectangle(0, 0, toClone.Width, toClone.Height)
                g.DrawImage(toClone, dest, source, GraphicsUnit.Pixel)
            End Using
            Return clone
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' While cropping, callers get the crop frame, not the image rectangle.
    ''' </summary>
    Public Function getRectangle() As Rectangle
        If selectorType = "crop" Then
            Return _areaCrop
        Else
            Return _rect
        End If

    End Function
    ''' <summary>
    ''' Filled lazily from getRectangle the first time; an empty rectangle means unset.
    ''' </summary>
    Public Function getRectangleWithoutRotate() As Rectangle
        If rectWithoutRotate = New Rectangle() Then rectWithoutRotate = getRectangle()
        Return rectWithoutRotate
    End Function
    Public Sub setRectangleWithoutRotate(r As Rectangle)
        rectWithoutRotate = New Rectangle(r.X, r.Y, r.Width, r.Height)
    End Sub
    ''' <summary>
    ''' setRotate and finishDraw go through this, so what they move depends on the current mode.
    ''' </summary>
    Public Sub setRectangle(r As Rectangle)
        If selectorType = "crop" Then
            _areaCrop = New Rectangle(r.X, r.Y, r.Width, r.Height)
        Else
            _rect = New Rectangle(r.X, r.Y, r.Width, r.Height)
        End If
    End Sub
    ''' <summary>
    ''' Changes img in place and returns it: the second draw adds _brightness to red, green and blue
    ''' on a 0 to 1 scale. For example, 0.2 adds about 51 to each 0-255 channel.
    ''' </summary>
    Private Function setBrightness(img As Image, v As Single) As Image
        _brightness = v
        Dim g As Graphics = Graphics.FromImage(img)
        Dim rc As Rectangle = New Rectangle(0, 0, img.Width, img.Height)
        g.DrawImage(img, rc)
        Dim colorMatrixValues As Single()() = {New Single() {1, 0, 0, 0, 0},
                                               New Single() {0, 1, 0, 0, 0},
                                               New Single() {0, 0, 1, 0, 0},
                                               New Single() {0, 0, 0, 1, 0},
                                               New Single() {_brightness, _brightness, _brightness, 0, 1}}
        Dim cm As New ColorMatrix(colorMatrixValues)
        Dim iaBrightnessAttributes As New ImageAttributes
        iaBrightnessAttributes.SetColorMatrix(cm, ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
        g.DrawImage(img, rc, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, iaBrightnessAttributes)
        iaBrightnessAttributes.Dispose()
        g.Dispose()
        Return img
    End Function
    ''' <summary>
    ''' Matrix33 scales each pixel's alpha, e.g. 0.5 halves it; the result is a new bitmap and the
    ''' input is left alone.
    ''' </summary>
    Private Function setAlpha(img As Image, v As Single) As Image
        _alpha = v
        Dim NewBmp As Bitmap = New Bitmap(img.Width, img.Height)
        Dim G As Graphics = Graphics.FromImage(NewBmp)
        Dim cm As New System.Drawing.Imaging.ColorMatrix
        cm.Matrix33 = _alpha                    ' Porcentagem de Intensidade
        Dim ia As New System.Drawing.Imaging.ImageAttributes
        ia.SetColorMatrix(cm, Imaging.ColorMatrixFlag.Default, Imaging.ColorAdjustType.Bitmap)
        G.DrawImage(img, New Rectangle(0, 0, NewBmp.Width, NewBmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
        G.Dispose()
        ia.Dispose()
        Return NewBmp
    End Function
    ''' <summary>
    ''' Maps contrast to a factor ((100+v)/100)²: v 20 gives 1.44, so channel 200 becomes about 232
    ''' and channel 55 about 23, both clamped to 0-255. A v of -100 turns every pixel into mid-grey
    ''' 128.
    ''' </summary>
    Private Function setContrast(Image As Image, Value As Single) As Image
        _contrast = Value
        Value = (100 + Value) / 100
        Value *= Value
        Dim NewBitmap As Bitmap = Image.Clone()
        Dim data As BitmapData = NewBitmap.LockBits(New Rectangle(0, 0, NewBitmap.Width, NewBitmap.Height),
                                                Imaging.ImageLockMode.ReadWrite, NewBitmap.PixelFormat)
        ' Walks each row from Scan0 by Stride, assuming 4 bytes per pixel with blue first, as in
        ' the 32-bit ARGB bitmaps this class creates; the alpha byte is never changed.
        For y As Integer = 0 To NewBitmap.Height - 1
            Dim row As System.IntPtr = System.IntPtr.Add(data.Scan0, (y * data.Stride))
            Dim swidth As Integer = 0
            For x As Integer = 0 To NewBitmap.Width - 1
                Dim Blue As Byte = System.Runtime.InteropServices.Marshal.ReadByte(row, swidth)
                Dim Green As Byte = System.Runtime.InteropServices.Marshal.ReadByte(row, swidth + 1)
                Dim Red As Byte = System.Runtime.InteropServices.Marshal.ReadByte(row, swidth + 2)
                '
                Dim pR As Single = Red / 255
                Dim pG As Single = Green / 255
                Dim pB As Single = Blue / 255
                '
                pR = (((pR - 0.5F) * Value) + 0.5F) * 255
                pG = (((pG - 0.5F) * Value) + 0.5F) * 255
                pB = (((pB - 0.5F) * Value) + 0.5F) * 255
                '
                Dim red_v As Integer = CInt(pR)
                red_v = If(red_v > 255, 255, red_v)
                red_v = If(red_v < 0, 0, red_v)
                Dim green_v As Integer = CInt(pG)
                green_v = If(green_v > 255, 255, green_v)
                green_v = If(green_v < 0, 0, green_v)
                Dim blue_v As Integer = CInt(pB)
                blue_v = If(blue_v > 255, 255, blue_v)
                blue_v = If(blue_v < 0, 0, blue_v)
                '
                System.Runtime.InteropServices.Marshal.WriteByte(row, swidth, CByte(blue_v))
                System.Runtime.InteropServices.Marshal.WriteByte(row, swidth + 1, CByte(green_v))
                System.Runtime.InteropServices.Marshal.WriteByte(row, swidth + 2, CByte(red_v))
                '
                swidth += 4
            Next
        Next
        '
        NewBitmap.UnlockBits(data)
        Return NewBitmap
    End Function
    ''' <summary>
    ''' Rotates about the centre into a new bitmap sized to the rotated bounding box, drawing img at
    ''' the unrotated size. For example, 200x100 becomes 100x200 at 90° and about 212x212 at 45°.
    ''' _rect keeps its top-left corner and takes the box size.
    ''' </summary>
    Function setRotate(img As Image, v As Single) As Image
        _rotate = v
        Dim rc As Rectangle = getRectangleWithoutRotate()
        Dim RectWidth As Integer = rc.Width
        Dim RectHeight As Integer = rc.Height
        Dim theta As Double = v * Math.PI / 180
        ' Calculate the bounding box's size.
        Dim imWid As Integer = RectWidth * Math.Abs(Math.Cos(theta)) + RectHeight * Math.Abs(Math.Sin(theta))
        Dim imHgt As Integer = RectWidth * Math.Abs(Math.Sin(theta)) + RectHeight * Math.Abs(Math.Cos(theta))
        Dim bm As New Bitmap(imWid, imHgt)
        Dim gr As Graphics = Graphics.FromImage(bm)
        ' Translate so 0, 0 is the center of the image.
        gr.TranslateTransform((-RectWidth) / 2, (-RectHeight) / 2, MatrixOrder.Append)
        gr.RotateTransform(v, MatrixOrder.Append)
        ' Translate so 0, 0 is the center of the bounding box.
        gr.TranslateTransform(imWid / 2, imHgt / 2, MatrixOrder.Append)
        ' Draw the image so the bounding box is centered on the page.
        gr.DrawImage(img, New Rectangle(0, 0, RectWidth, RectHeight))
        If _rect.Width <> RectWidth And _rect.Height <> RectHeight And 0 Then
            Dim posX As Single = (_rect.Width - imWid) / 2
            Dim posY As Single = (_rect.Height - imHgt) / 2
            setRectangle(New Rectangle((_rect.X + posX), (_rect.Y + posY), imWid, imHgt))
        Else
            setRectangle(New Rectangle(_rect.X, _rect.Y, imWid, imHgt))
        End If
        ' Shows the box size in centimetres as pixels × 2.54 / DPI with two decimals, e.g. 212
        ' pixels at 96 dpi gives 5.61, in UpDown_tx and UpDown_ty on SubliSimples.
        SubliSimples.UpDown_tx.Text = FormatNumber(Convert.ToSingle(imWid * 2.54D) / gr.DpiX, 2)
        SubliSimples.UpDown_ty.Text = FormatNumber(Convert.ToSingle(imHgt * 2.54D) / gr.DpiY, 2)
        gr.Dispose()
        Return bm
    End Function
End Class
