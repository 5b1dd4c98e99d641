' Stand-in for Neodynamic.SDK.ImageDraw (a commercial imaging library that no registry serves):
' WordArtElement draws a text with GDI+ into a Bitmap of its box, with only the members that the
' main window sets.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace Neodynamic.SDK.ImageDraw

    Public Class WordArtElement
        Public Property Text As String = ""
        Public Property FontName As String = "Arial"
        Public Property FontSize As Single = 15
        ''' <summary>"solid" fills with Color1; "degrade" with a gradient from Color1 to Color2.</summary>
        Public Property ColorType As String = "solid"
        Public Property Color1 As Color = Color.Black
        Public Property Color2 As Color = Color.Orange
        Public Property StrokeColor As Color = Color.Red
        Public Property StrokeWidth As Single = 0
        Public Property Width As Integer = 500
        Public Property Height As Integer = 500
        ''' <summary>True centres each line in the box; False sets it from the top-left.</summary>
        Public Property Justify As Boolean = True
        ''' <summary>Degrees; justified text turns about the box centre, other text about its own centre.</summary>
        Public Property Angle As Single = 0

        Public Function GetImage() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            If Text = "" Then Return bmp
            Using g As Graphics = Graphics.FromImage(bmp), path As New GraphicsPath(), sf As New StringFormat()
                g.SmoothingMode = SmoothingMode.AntiAlias
                sf.Alignment = If(Justify, StringAlignment.Center, StringAlignment.Near)
                sf.LineAlignment = If(Justify, StringAlignment.Center, StringAlignment.Near)
                Dim family As FontFamily
                Try
                    family = New FontFamily(FontName)
                Catch ex As ArgumentException
                    family = FontFamily.GenericSansSerif
                End Try
                path.AddString(Text, family, FontStyle.Regular, FontSize * 96 / 72, New RectangleF(0, 0, bmp.Width, bmp.Height), sf)
                Using m As New Matrix()
                    Dim c As RectangleF = If(Justify, New RectangleF(0, 0, bmp.Width, bmp.Height), path.GetBounds())
                    m.RotateAt(Angle, New PointF(c.X + c.Width / 2.0F, c.Y + c.Height / 2.0F))
                    path.Transform(m)
                End Using
                Dim bounds As RectangleF = path.GetBounds()
                Dim fill As Brush
                If ColorType = "degrade" AndAlso bounds.Width > 0 AndAlso bounds.Height > 0 Then
                    fill = New LinearGradientBrush(bounds, Color1, Color2, LinearGradientMode.Vertical)
                Else
                    fill = New SolidBrush(Color1)
                End If
                g.FillPath(fill, path)
                fill.Dispose()
                If StrokeWidth > 0 Then
                    Using p As New Pen(StrokeColor, StrokeWidth) With {.LineJoin = LineJoin.Round}
                        g.DrawPath(p, path)
                    End Using
                End If
            End Using
            Return bmp
        End Function
    End Class

End Namespace
