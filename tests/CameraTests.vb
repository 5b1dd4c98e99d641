Public Class CameraTests

    <Fact>
    Public Sub FotoDaCameraVaiParaAPaginaEPararInterrompe()
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "camera-teste.png")
        Using b As New Bitmap(64, 48)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.FromArgb(10, 200, 30))
            End Using
            b.Save(arquivo, Imaging.ImageFormat.Png)
        End Using
        Environment.SetEnvironmentVariable("SUBLISIMPLES_CAMERA", arquivo)
        Ui.Run(Sub()
                   Dim f As SubliSimples = Ui.Principal()
                   f.ButtonItem_camera.RaiseClick()
                   Dim c As camera2 = SubliSimples24.My.MyProject.Forms.camera2
                   c.iniciar.RaiseClick()
                   Ui.Esperar(700)
                   Assert.Equal(Color.FromArgb(10, 200, 30).ToArgb, CType(c.PictureBox1.Image, Bitmap).GetPixel(5, 5).ToArgb)
                   c.Button_capture.RaiseClick()
                   Dim camada As MyPictureBox = Assert.Single(f.imageManager.getLayers())
                   Assert.Equal(New Size(64, 48), camada.getRectangle().Size)
                   Assert.Equal(Color.FromArgb(10, 200, 30).ToArgb, CType(camada.getImage(), Bitmap).GetPixel(5, 5).ToArgb)

                   f.ButtonItem_camera.RaiseClick()
                   c = SubliSimples24.My.MyProject.Forms.camera2
                   c.iniciar.RaiseClick()
                   Ui.Esperar(500)
                   c.parar.RaiseClick()
                   c.PictureBox1.Image = Nothing
                   Ui.Esperar(600)
                   Assert.Null(c.PictureBox1.Image)
                   c.Close()
               End Sub)
    End Sub

End Class
