Imports AForge.Video.DirectShow
Imports AForge.Video
''' <summary>
''' Shows a live webcam preview by attaching Captured to the NewFrame event of the device picked in
''' AForge's dialog, so each frame lands in PictureBox1. Saving and capturing both first copy the
''' PictureBox1 image into PictureBox2. Saving writes a new Bitmap of that image as JPEG. Capturing
''' stops the device, raises the main screen's capture click, then closes this window and shows
''' SubliSimples.
''' </summary>
Public Class camera2

    ''' <summary>
    ''' Set only in iniciar_Click, so it stays Nothing until a device is chosen.
    ''' </summary>
    Dim CAMERA As VideoCaptureDevice
    Dim bmp As Bitmap

    Private Sub Button_capture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_capture.Click
        If CAMERA IsNot Nothing Then
            CAMERA.Stop()
        End If
        PictureBox2.Image = PictureBox1.Image
        SubliSimples.Button_capture.RaiseClick()
        Me.Close()
        SubliSimples.Show()
    End Sub
    Private Sub iniciar_Click(sender As System.Object, e As System.EventArgs) Handles iniciar.Click
        Dim deviceForm As New AForge.Video.DirectShow.VideoCaptureDeviceForm
        Me.TopMost = False
        ' TopMost is turned off while the device dialog is open so the dialog is not hidden behind
        ' this window.
        If deviceForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A device started before is stopped and unhooked, so only the chosen one sends frames.
            If CAMERA IsNot Nothing Then
                CAMERA.Stop()
                RemoveHandler CAMERA.NewFrame, AddressOf Captured
            End If
            CAMERA = deviceForm.VideoDevice
            AddHandler CAMERA.NewFrame, New NewFrameEventHandler(AddressOf Captured)
            CAMERA.Start()
        End If
        Me.TopMost = True
    End Sub
    Private Sub Captured(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)
        ' Each frame is cloned twice, so bmp and the preview each hold their own copy; the copies
        ' of the frame before are released, except the one that PictureBox2 keeps.
        If bmp IsNot Nothing Then bmp.Dispose()
        bmp = DirectCast(eventArgs.Frame.Clone(), Bitmap)
        Dim frame As Bitmap = DirectCast(eventArgs.Frame.Clone(), Bitmap)
        ' Frames arrive on the device's thread, so the preview is changed on the window's thread.
        BeginInvoke(Sub()
                        Dim anterior As Image = PictureBox1.Image
                        PictureBox1.Image = frame
                        If anterior IsNot Nothing AndAlso anterior IsNot PictureBox2.Image Then anterior.Dispose()
                    End Sub)
    End Sub
    ''' <summary>
    ''' Also runs when the window closes, so the device's thread stops before the window goes.
    ''' </summary>
    Private Sub parar_Click(sender As System.Object, e As System.EventArgs) Handles parar.Click, Me.FormClosing
        If CAMERA IsNot Nothing Then
            CAMERA.Stop()
        End If
    End Sub
    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        SaveFileDialog1.Filter = "Arquivos SubliSimples (*.jpeg*)|*.jpeg"
        PictureBox2.Image = PictureBox1.Image
        If PictureBox2.Image Is Nothing Then Return
        Dim FILE_NAME As String
        ' A separate copy taken before the dialog opens, so frames arriving meanwhile do not
        ' change what is saved.
        Dim bmpsalva As New Bitmap(PictureBox2.Image)
        SaveFileDialog1.Title = "Salvar foto da camera na pasta"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FILE_NAME = SaveFileDialog1.FileName
            bmpsalva.Save(FILE_NAME, Imaging.ImageFormat.Jpeg)
        End If
        bmpsalva.Dispose()


    End Sub
End Class
