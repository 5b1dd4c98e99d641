' Stand-in for AForge.Video and AForge.Video.DirectShow (a camera library that no registry
' serves). A camera is a device and is not rebuilt: the one stand-in camera sends, a few times a
' second, the picture named by the environment variable SUBLISIMPLES_CAMERA, or a numbered grey
' frame that it draws itself where that is unset or unreadable.
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms

Namespace AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs
        Public ReadOnly Property Frame As Bitmap

        Public Sub New(frame As Bitmap)
            Me.Frame = frame
        End Sub
    End Class

    Public Delegate Sub NewFrameEventHandler(sender As Object, eventArgs As NewFrameEventArgs)

End Namespace

Namespace AForge.Video.DirectShow

    Public Class VideoCaptureDevice
        Public Event NewFrame As AForge.Video.NewFrameEventHandler
        Private mThread As Thread
        Private mRunning As Boolean

        Public Sub Start()
            If mRunning Then Return
            mRunning = True
            mThread = New Thread(AddressOf Run) With {.IsBackground = True}
            mThread.Start()
        End Sub

        Public Sub [Stop]()
            mRunning = False
            If mThread IsNot Nothing AndAlso Thread.CurrentThread IsNot mThread Then mThread.Join()
        End Sub

        Private Sub Run()
            Dim n As Integer = 0
            While mRunning
                n += 1
                Using frame As Bitmap = ReadFrame(n)
                    RaiseEvent NewFrame(Me, New AForge.Video.NewFrameEventArgs(frame))
                End Using
                Thread.Sleep(200)
            End While
        End Sub

        Private Shared Function ReadFrame(n As Integer) As Bitmap
            Dim file As String = Environment.GetEnvironmentVariable("SUBLISIMPLES_CAMERA")
            Try
                If Not String.IsNullOrEmpty(file) Then
                    Using img As Image = Image.FromFile(file)
                        Return New Bitmap(img)
                    End Using
                End If
            Catch ex As Exception
            End Try
            Dim bmp As New Bitmap(640, 480)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Gray)
                g.DrawString("Quadro " & n, New Font("Arial", 40), Brushes.White, 40, 200)
            End Using
            Return bmp
        End Function
    End Class

    ''' <summary>
    ''' Lists the stand-in camera; OK hands its device out through VideoDevice.
    ''' </summary>
    Public Class VideoCaptureDeviceForm
        Inherits Form
        Private ReadOnly mList As New ListBox With {.Dock = DockStyle.Fill}
        Public ReadOnly Property VideoDevice As VideoCaptureDevice

        Public Sub New()
            Text = "Dispositivo de vídeo"
            ClientSize = New Size(300, 140)
            mList.Items.Add("Câmera (stand-in)")
            mList.SelectedIndex = 0
            Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            Controls.Add(mList)
            Controls.Add(ok)
            AcceptButton = ok
            VideoDevice = New VideoCaptureDevice()
        End Sub
    End Class

End Namespace
