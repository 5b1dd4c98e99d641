<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class camera2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(camera2))
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.iniciar = New DevComponents.DotNetBar.ButtonItem()
        Me.parar = New DevComponents.DotNetBar.ButtonItem()
        Me.btSalvar = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_capture = New DevComponents.DotNetBar.ButtonItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.BackgroundMouseOverStyle.Class = ""
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.Class = ""
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.iniciar, Me.parar, Me.btSalvar, Me.Button_capture})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(690, 81)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar1.TabIndex = 40
        Me.RibbonBar1.Text = "Propiedades da Camera"
        Me.RibbonBar1.TitleStyle.Class = ""
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.Class = ""
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'iniciar
        '
        Me.iniciar.Image = CType(resources.GetObject("iniciar.Image"), System.Drawing.Image)
        Me.iniciar.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.iniciar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.iniciar.Name = "iniciar"
        Me.iniciar.SubItemsExpandWidth = 14
        Me.iniciar.Text = "Iniciar"
        '
        'parar
        '
        Me.parar.Image = CType(resources.GetObject("parar.Image"), System.Drawing.Image)
        Me.parar.ImageListSizeSelection = DevComponents.DotNetBar.eButtonImageListSelection.NotSet
        Me.parar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.parar.Name = "parar"
        Me.parar.SubItemsExpandWidth = 14
        Me.parar.Text = "Parar"
        '
        'btSalvar
        '
        Me.btSalvar.Image = CType(resources.GetObject("btSalvar.Image"), System.Drawing.Image)
        Me.btSalvar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.SubItemsExpandWidth = 14
        Me.btSalvar.Text = "Salvar"
        '
        'Button_capture
        '
        Me.Button_capture.Image = CType(resources.GetObject("Button_capture.Image"), System.Drawing.Image)
        Me.Button_capture.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button_capture.Name = "Button_capture"
        Me.Button_capture.SubItemsExpandWidth = 14
        Me.Button_capture.Text = "Fotografar"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 89)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(640, 480)
        Me.PictureBox1.TabIndex = 41
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(4, 89)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(640, 480)
        Me.PictureBox2.TabIndex = 42
        Me.PictureBox2.TabStop = False
        '
        'camera2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.SubliSimples24.My.Resources.Resources.fundo
        Me.ClientSize = New System.Drawing.Size(653, 576)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "camera2"
        Me.Text = "Tirar foto da WebCam"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents iniciar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents parar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btSalvar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_capture As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
