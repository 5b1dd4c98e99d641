''' <summary>
''' Drives the camera window end to end with a solid green 64 × 48 PNG written to the temp folder
''' and named in the SUBLISIMPLES_CAMERA environment variable, and the pixel checks expect the
''' frames to come from that file. The first run shows frames and checks that each one is painted on
''' the window's thread and that each replaced frame is disposed. It then captures a frame as the
''' page's only layer. A second opening checks that stopping halts the frames and that closing the
''' window leaves the device's private running flag false.
''' </summary>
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
                   ' Salvar before any frame has nothing to save
                   c.btSalvar.RaiseClick()
                   Dim linhas As New List(Of Integer)
                   ' Records the thread of every repaint so that the later Assert.All can compare
                   ' each one with the UI thread running this lambda.
                   AddHandler c.PictureBox1.Invalidated, Sub() linhas.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                   c.iniciar.RaiseClick()
                   Ui.Esperar(700)
                   Dim primeiro As Image = c.PictureBox1.Image
                   Assert.Equal(Color.FromArgb(10, 200, 30).ToArgb, CType(primeiro, Bitmap).GetPixel(5, 5).ToArgb)
                   Ui.Esperar(500)
                   ' each frame is shown by the window's thread, and the frame before is released
                   Assert.All(linhas, Sub(t) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, t))
                   ' Reading a property of a disposed GDI+ image throws ArgumentException, so this
                   ' proves the first frame was released once a later one replaced it.
                   Assert.Throws(Of ArgumentException)(Function() primeiro.Width)
                   c.Button_capture.RaiseClick()
                   Dim camada As MyPictureBox = Assert.Single(f.imageManager.getLayers())
                   Assert.Equal(New Size(64, 48), camada.getRectangle().Size)
                   Assert.Equal(Color.FromArgb(10, 200, 30).ToArgb, CType(camada.getImage(), Bitmap).GetPixel(5, 5).ToArgb)

                   f.ButtonItem_camera.RaiseClick()
                   c = SubliSimples24.My.MyProject.Forms.camera2
                   c.iniciar.RaiseClick()
                   Ui.Esperar(500)
                   c.parar.RaiseClick()
                   Ui.Esperar(100) ' a frame sent before the stop may still be shown
                   c.PictureBox1.Image = Nothing
                   ' The picture is cleared after the grace wait, so 600 ms with no new image
                   ' shows that no frame arrives after the stop.
                   Ui.Esperar(600)
                   Assert.Null(c.PictureBox1.Image)
                   ' closing the window stops the device
                   c.iniciar.RaiseClick()
                   Dim oculto As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   ' CAMERA and mRunning are private, so reflection reads them, and the device
                   ' object is taken before Close so that it can be inspected afterwards.
                   Dim camera As Object = GetType(camera2).GetField("CAMERA", oculto).GetValue(c)
                   c.Close()
                   Assert.False(camera.GetType().GetField("mRunning", oculto).GetValue(camera))
               End Sub)
    End Sub

End Class
