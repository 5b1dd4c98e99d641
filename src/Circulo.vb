Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.imaging

''' <summary>
''' Rounds a wrapped control: a middle-button press clips the control's Region to the ellipse
''' inscribed in its bounds.
''' </summary>
Public Class circulo
    Public offset As Point
    Private WithEvents mControl As Control

    Public Sub New(ByVal Control As Control)
        mControl = Control
    End Sub

    Private Enum EdgeEnum
        None
        Right
        Left
        Top
        Bottom
        TopLeft
    End Enum
    Private mMouseDown As Boolean = False
    Private mEdge As EdgeEnum = EdgeEnum.None
    Private mWidth As Integer = 4
    Private mOutlineDrawn As Boolean = False

    Private Sub mControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseDown
        If (e.Button = _
               System.Windows.Forms.MouseButtons.Middle) Then
            Dim gPath As New System.Drawing.Drawing2D.GraphicsPath
            Dim rect As Rectangle = mControl.Bounds
            ' Bounds is in parent coordinates but Region uses the control's own, so the origin is
            ' reset; a 100x60 control at (30,40) gets the ellipse at (0,0,100,60).
            rect.Location = Point.Empty
            gPath.AddEllipse(rect)
            Me.mControl.Region = New Region(gPath)
            ' The Region holds its own shape, so the path can be freed here.
            gPath.Dispose()

        End If
    End Sub

    Private Sub mControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseMove

    End Sub
End Class
