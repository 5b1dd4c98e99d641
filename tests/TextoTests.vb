''' <summary>
''' Checks the main window's text tool by driving its controls and reading back the text layer,
''' pictureToTextArt. Each test takes an emptied window from Ui.Principal inside Ui.Run and selects
''' the tool. The first test samples the layer's pixels for the fill and outline colours. The second
''' selects an existing text with the cursor and expects the text tab to take back that text's
''' settings. The third expects a blank text's layer to be dropped when the tool changes.
''' </summary>
Public Class TextoTests

    ''' <summary>
    ''' Counts exact ARGB matches on every second column and row, about a quarter of the pixels; a
    ''' 400x150 image gives 200x75 = 15000 samples.
    ''' </summary>
    Private Shared Function Conta(img As Bitmap, cor As Color) As Integer
        Dim n As Integer = 0
        For x As Integer = 0 To img.Width - 1 Step 2
            For y As Integer = 0 To img.Height - 1 Step 2
                If img.GetPixel(x, y).ToArgb = cor.ToArgb Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub TextoEscritoDesenhaCorEContornoNaCamada()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   f.ButtonItem_texto.RaiseClick()
                   Dim t As MyPictureBox = f.imageManager.pictureToTextArt
                   Assert.True(f.TabControl5.Visible)
                   f.PictureBox4.BackColor = Color.Red
                   f.PictureBox7.BackColor = Color.Black
                   f.TrackBar9.Value = 40
                   f.TrackBar15.Value = 400
                   f.TrackBar14.Value = 150
                   f.TextBox5.Text = "Caneca Feliz"
                   Assert.Equal("Caneca Feliz", t.textString)
                   ' Width and height come from TrackBar15 and TrackBar14 (400 and 150).
                   Assert.Equal(New Rectangle(250, 250, 400, 150), t.getRectangle())
                   Assert.True(Conta(t.getImage(), Color.Red) > 50)
                   ' No outline colour is expected yet; once TrackBar10 is set to 2, both colours
                   ' must appear.
                   Assert.Equal(0, Conta(t.getImage(), Color.Black))
                   f.TrackBar10.Value = 2
                   Assert.True(Conta(t.getImage(), Color.Black) > 20)
                   Assert.True(Conta(t.getImage(), Color.Red) > 20)
                   ' a text that is not justified, turned, stays on the layer
                   f.CheckBox3.Checked = False
                   f.TrackBar15.Value = 600
                   f.TrackBar14.Value = 200
                   f.TextBox5.Text = "Caneca"
                   f.TrackBar17.Value = 30
                   Assert.True(Conta(t.getImage(), Color.Red) > 20)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelecionarUmTextoPreencheAAbaDeTexto()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   f.ButtonItem_texto.RaiseClick()
                   f.TrackBar9.Value = 30
                   f.CheckBox1.Checked = True
                   f.TextBox5.Text = "Oi"
                   Dim t As MyPictureBox = f.imageManager.pictureToTextArt
                   f.Button_cursor.RaiseClick()
                   f.TextBox5.Text = ""
                   f.TrackBar9.Value = 15
                   f.CheckBox2.Checked = True
                   ' The click at 300,300 falls on the "Oi" text, so the settings changed after
                   ' the cursor click must be replaced by that text's.
                   Ui.Mouse(t, "OnMouseDown", 300, 300)
                   Ui.Mouse(t, "OnMouseUp", 300, 300)
                   Assert.Equal("Oi", f.TextBox5.Text)
                   Assert.Equal(30, f.TrackBar9.Value)
                   Assert.True(f.CheckBox1.Checked)
                   Assert.True(f.TabControl5.Visible)
                   Assert.Equal("Oi", t.textString)
               End Sub)
    End Sub

    <Fact>
    Public Sub TextoEmBrancoSomeNaTrocaDeFerramenta()
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   f.ButtonItem_texto.RaiseClick()
                   Assert.Equal(1, f.imageManager.getLayers().Count)
                   ' Two spaces count as blank, so clicking the cursor removes the only layer.
                   f.TextBox5.Text = "  "
                   f.Button_cursor.RaiseClick()
                   Assert.Empty(f.imageManager.getLayers())
               End Sub)
    End Sub

End Class
