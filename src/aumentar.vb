Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Lets the user resize the wrapped control by dragging its edges with the right mouse button.
''' Hovering picks the edge and the cursor, and the drag then applies the mouse offset to the
''' control's bounds.
''' </summary>
Public Class aumentar

    Private WithEvents mControl As Control
    Private mMouseDown As Boolean = False
    Private mEdge As EdgeEnum = EdgeEnum.None
    ''' <summary>
    ''' Hit-zone thickness in pixels; the top-left corner zone is four times this, so 16 by 16.
    ''' </summary>
    Private mWidth As Int32 = 4

    Private mOutlineDrawn As Boolean = False

    Public Sub New(ByVal Control As Control)
        mControl = Control
    End Sub

    Private Sub mControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseDown
        ' Only a right-button press arms a drag; left clicks never resize.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            mMouseDown = True
        End If
    End Sub

    Private Sub mControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseUp
        mMouseDown = False
    End Sub

    Private Sub mControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseMove

        Dim c As Control = DirectCast(sender, Control)

        ' While a drag is armed, mEdge is not recomputed, so the edge chosen on hover stays fixed
        ' until release.
        If (mMouseDown And (mEdge <> EdgeEnum.None)) Then
            c.SuspendLayout()

            Select Case mEdge
                Case EdgeEnum.TopLeft
                    c.SetBounds(c.Left + e.X, c.Top + e.Y, c.Width, c.Height)
                Case EdgeEnum.Left
                    ' e.X is relative to the control, so shifting Left by e.X and shrinking Width
                    ' by the same amount keeps the right edge still: Left 50, Width 100, e.X -10
                    ' gives Left 40, Width 110.
                    c.SetBounds(c.Left + e.X, c.Top, c.Width - e.X, c.Height)
                Case EdgeEnum.Right
                    ' This reduces to a width of e.X, which puts the right edge at the pointer.
                    c.SetBounds(c.Left, c.Top, c.Width - (c.Width - e.X), c.Height)
                Case EdgeEnum.Top
                    c.SetBounds(c.Left, c.Top + e.Y, c.Width, c.Height - e.Y)
                Case EdgeEnum.Bottom
                    c.SetBounds(c.Left, c.Top, c.Width, c.Height - (c.Height - e.Y))
            End Select

            c.ResumeLayout()

        Else
            ' Cases are tested in order, so near the origin the corner zone wins over Left and
            ' Top.
            Select Case True
                Case e.X <= (mWidth * 4) And e.Y <= (mWidth * 4)
                    c.Cursor = Cursors.SizeAll
                    mEdge = EdgeEnum.TopLeft
                Case e.X <= mWidth
                    c.Cursor = Cursors.VSplit
                    mEdge = EdgeEnum.Left
                ' With a width of 100 this matches e.X from 96 up, a five-pixel strip.
                Case e.X > (c.Width - (mWidth + 1))
                    c.Cursor = Cursors.VSplit
                    mEdge = EdgeEnum.Right
                Case e.Y <= mWidth
                    c.Cursor = Cursors.HSplit
                    mEdge = EdgeEnum.Top
                Case e.Y > (c.Height - (mWidth + 1))
                    c.Cursor = Cursors.HSplit
                    mEdge = EdgeEnum.Bottom
                Case Else
                    c.Cursor = Cursors.Default
                    mEdge = EdgeEnum.None
            End Select
        End If
    End Sub


    Private Sub mControl_MouseLeave(sender As Object, e As EventArgs) Handles mControl.MouseLeave
        Dim c As Control = DirectCast(sender, Control)
        ' Clears the hover edge so a later drag needs a fresh hover; mMouseDown is left unchanged.
        mEdge = EdgeEnum.None
        c.Refresh()
    End Sub

    Private Enum EdgeEnum
        None = 0
        Right = 1
        Left = 2
        Top = 3
        Bottom = 4
        TopLeft = 5
    End Enum

End Class
