<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class busca_google
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.imgVideo = New System.Windows.Forms.PictureBox()
        Me.imgCapture = New System.Windows.Forms.PictureBox()
        CType(Me.imgVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCapture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(12, 146)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(513, 419)
        Me.WebBrowser1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(292, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'imgVideo
        '
        Me.imgVideo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.imgVideo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgVideo.Location = New System.Drawing.Point(545, 12)
        Me.imgVideo.Name = "imgVideo"
        Me.imgVideo.Size = New System.Drawing.Size(418, 288)
        Me.imgVideo.TabIndex = 54
        Me.imgVideo.TabStop = False
        '
        'imgCapture
        '
        Me.imgCapture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgCapture.Location = New System.Drawing.Point(545, 272)
        Me.imgCapture.Name = "imgCapture"
        Me.imgCapture.Size = New System.Drawing.Size(418, 293)
        Me.imgCapture.TabIndex = 55
        Me.imgCapture.TabStop = False
        '
        'busca_google
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1022, 596)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.imgCapture)
        Me.Controls.Add(Me.imgVideo)
        Me.Controls.Add(Me.Button1)
        Me.Name = "busca_google"
        Me.Text = "busca_google"
        CType(Me.imgVideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCapture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents Button1 As Button
    Private WithEvents imgVideo As PictureBox
    Private WithEvents imgCapture As PictureBox
End Class
