<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SubliSimples
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.btDesing = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_camera = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_capture = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_busca = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_exportar = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_config = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_licenca = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_compartilhar = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_pinterest = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar()
        Me.Button_cursor = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_resize = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_cortarQ = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_cortarC = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_desenhar = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_texto = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_frente = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_tras = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_caneca = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_camiseta = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_almofada = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar()
        Me.TextBoxItem_filtro = New DevComponents.DotNetBar.TextBoxItem()
        Me.TextBoxItem_endereco = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonItem_mod150 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_modCanecas = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_modCamisetas = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_modAlmofadas = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_modTodas = New DevComponents.DotNetBar.ButtonItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label_UpDown_x = New System.Windows.Forms.Label()
        Me.UpDown_x = New System.Windows.Forms.NumericUpDown()
        Me.Label_UpDown_y = New System.Windows.Forms.Label()
        Me.UpDown_y = New System.Windows.Forms.NumericUpDown()
        Me.Label_UpDown_tx = New System.Windows.Forms.Label()
        Me.UpDown_tx = New System.Windows.Forms.NumericUpDown()
        Me.Label_UpDown_ty = New System.Windows.Forms.Label()
        Me.UpDown_ty = New System.Windows.Forms.NumericUpDown()
        Me.Label_zoom = New System.Windows.Forms.Label()
        Me.zoomTrack = New System.Windows.Forms.TrackBar()
        Me.Label_posicao = New System.Windows.Forms.Label()
        Me.colunaDireita = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label_TrackBar2 = New System.Windows.Forms.Label()
        Me.brilhoLabel = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Label_TrackBar4 = New System.Windows.Forms.Label()
        Me.contrastLabel = New System.Windows.Forms.Label()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.Label_TrackBar3 = New System.Windows.Forms.Label()
        Me.alphaLabel = New System.Windows.Forms.Label()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.Label_girar = New System.Windows.Forms.Label()
        Me.NumericUpDown_girar = New System.Windows.Forms.NumericUpDown()
        Me.TabControl5 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label_fonte = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label_TrackBar9 = New System.Windows.Forms.Label()
        Me.TrackBar9 = New System.Windows.Forms.TrackBar()
        Me.Label_TrackBar10 = New System.Windows.Forms.Label()
        Me.TrackBar10 = New System.Windows.Forms.TrackBar()
        Me.Label_TrackBar15 = New System.Windows.Forms.Label()
        Me.TrackBar15 = New System.Windows.Forms.TrackBar()
        Me.Label_TrackBar14 = New System.Windows.Forms.Label()
        Me.TrackBar14 = New System.Windows.Forms.TrackBar()
        Me.Label_TrackBar17 = New System.Windows.Forms.Label()
        Me.TrackBar17 = New System.Windows.Forms.TrackBar()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label_contorno = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_cortar = New System.Windows.Forms.Label()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TrackBar8 = New System.Windows.Forms.TrackBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rootPicture = New SubliSimples24.MyPictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.UpDown_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_tx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_ty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zoomTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_girar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonBar1
        '
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.AutoSize = True
        Me.RibbonBar1.Text = "Arquivo"
        Me.RibbonBar1.Name = "RibbonBar1"
        '
        'btDesing
        '
        Me.btDesing.Text = "Página"
        Me.btDesing.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btDesing.Name = "btDesing"
        '
        'ButtonItem_camera
        '
        Me.ButtonItem_camera.Text = "Webcam"
        Me.ButtonItem_camera.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_camera.Name = "ButtonItem_camera"
        '
        'Button_capture
        '
        Me.Button_capture.Text = "Fotografar"
        Me.Button_capture.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button_capture.Name = "Button_capture"
        '
        'ButtonItem_busca
        '
        Me.ButtonItem_busca.Text = "Buscar Imagem"
        Me.ButtonItem_busca.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_busca.Name = "ButtonItem_busca"
        '
        'ButtonItem_exportar
        '
        Me.ButtonItem_exportar.Text = "Exportar"
        Me.ButtonItem_exportar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_exportar.Name = "ButtonItem_exportar"
        '
        'ButtonItem_config
        '
        Me.ButtonItem_config.Text = "Configurações"
        Me.ButtonItem_config.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_config.Name = "ButtonItem_config"
        '
        'ButtonItem_licenca
        '
        Me.ButtonItem_licenca.Text = "Licença"
        Me.ButtonItem_licenca.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_licenca.Name = "ButtonItem_licenca"
        '
        'ButtonItem_compartilhar
        '
        Me.ButtonItem_compartilhar.Text = "Compartilhar"
        Me.ButtonItem_compartilhar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_compartilhar.Name = "ButtonItem_compartilhar"
        '
        'ButtonItem_pinterest
        '
        Me.ButtonItem_pinterest.Text = "Pinterest"
        Me.ButtonItem_pinterest.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_pinterest.Name = "ButtonItem_pinterest"
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btDesing, Me.ButtonItem_camera, Me.Button_capture, Me.ButtonItem_busca, Me.ButtonItem_exportar, Me.ButtonItem_config, Me.ButtonItem_licenca, Me.ButtonItem_compartilhar, Me.ButtonItem_pinterest})
        '
        'RibbonBar2
        '
        Me.RibbonBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar2.AutoSize = True
        Me.RibbonBar2.Text = "Ferramentas"
        Me.RibbonBar2.Name = "RibbonBar2"
        '
        'Button_cursor
        '
        Me.Button_cursor.Text = "Selecionar"
        Me.Button_cursor.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button_cursor.Name = "Button_cursor"
        '
        'ButtonItem_resize
        '
        Me.ButtonItem_resize.Text = "Redimensionar"
        Me.ButtonItem_resize.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_resize.Name = "ButtonItem_resize"
        '
        'ButtonItem_cortarQ
        '
        Me.ButtonItem_cortarQ.Text = "Cortar Quadrado"
        Me.ButtonItem_cortarQ.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_cortarQ.Name = "ButtonItem_cortarQ"
        '
        'ButtonItem_cortarC
        '
        Me.ButtonItem_cortarC.Text = "Cortar Círculo"
        Me.ButtonItem_cortarC.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_cortarC.Name = "ButtonItem_cortarC"
        '
        'ButtonItem_desenhar
        '
        Me.ButtonItem_desenhar.Text = "Desenhar"
        Me.ButtonItem_desenhar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_desenhar.Name = "ButtonItem_desenhar"
        '
        'ButtonItem_texto
        '
        Me.ButtonItem_texto.Text = "Texto"
        Me.ButtonItem_texto.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_texto.Name = "ButtonItem_texto"
        '
        'ButtonItem_frente
        '
        Me.ButtonItem_frente.Text = "Para Frente"
        Me.ButtonItem_frente.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_frente.Name = "ButtonItem_frente"
        '
        'ButtonItem_tras
        '
        Me.ButtonItem_tras.Text = "Para Trás"
        Me.ButtonItem_tras.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_tras.Name = "ButtonItem_tras"
        '
        'ButtonItem_caneca
        '
        Me.ButtonItem_caneca.Text = "Caneca"
        Me.ButtonItem_caneca.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_caneca.Name = "ButtonItem_caneca"
        '
        'ButtonItem_camiseta
        '
        Me.ButtonItem_camiseta.Text = "Camiseta"
        Me.ButtonItem_camiseta.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_camiseta.Name = "ButtonItem_camiseta"
        '
        'ButtonItem_almofada
        '
        Me.ButtonItem_almofada.Text = "Almofada"
        Me.ButtonItem_almofada.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_almofada.Name = "ButtonItem_almofada"
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Button_cursor, Me.ButtonItem_resize, Me.ButtonItem_cortarQ, Me.ButtonItem_cortarC, Me.ButtonItem_desenhar, Me.ButtonItem_texto, Me.ButtonItem_frente, Me.ButtonItem_tras, Me.ButtonItem_caneca, Me.ButtonItem_camiseta, Me.ButtonItem_almofada})
        '
        'RibbonBar3
        '
        Me.RibbonBar3.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar3.AutoSize = True
        Me.RibbonBar3.Text = "Modelos"
        Me.RibbonBar3.Name = "RibbonBar3"
        '
        'TextBoxItem_filtro
        '
        Me.TextBoxItem_filtro.Name = "TextBoxItem_filtro"
        '
        'TextBoxItem_endereco
        '
        Me.TextBoxItem_endereco.Name = "TextBoxItem_endereco"
        '
        'ButtonItem_mod150
        '
        Me.ButtonItem_mod150.Text = "Modelos 150px"
        Me.ButtonItem_mod150.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_mod150.Name = "ButtonItem_mod150"
        '
        'ButtonItem_modCanecas
        '
        Me.ButtonItem_modCanecas.Text = "Canecas"
        Me.ButtonItem_modCanecas.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_modCanecas.Name = "ButtonItem_modCanecas"
        '
        'ButtonItem_modCamisetas
        '
        Me.ButtonItem_modCamisetas.Text = "Camisetas"
        Me.ButtonItem_modCamisetas.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_modCamisetas.Name = "ButtonItem_modCamisetas"
        '
        'ButtonItem_modAlmofadas
        '
        Me.ButtonItem_modAlmofadas.Text = "Almofadas"
        Me.ButtonItem_modAlmofadas.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_modAlmofadas.Name = "ButtonItem_modAlmofadas"
        '
        'ButtonItem_modTodas
        '
        Me.ButtonItem_modTodas.Text = "Todas as Imagens"
        Me.ButtonItem_modTodas.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem_modTodas.Name = "ButtonItem_modTodas"
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TextBoxItem_filtro, Me.TextBoxItem_endereco, Me.ButtonItem_mod150, Me.ButtonItem_modCanecas, Me.ButtonItem_modCamisetas, Me.ButtonItem_modAlmofadas, Me.ButtonItem_modTodas})
        Me.ButtonItem_compartilhar.Enabled = False
        Me.ButtonItem_pinterest.Enabled = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(900, 32)
        Me.Panel2.Name = "Panel2"
        '
        'Label_UpDown_x
        '
        Me.Label_UpDown_x.AutoSize = True
        Me.Label_UpDown_x.Location = New System.Drawing.Point(4, 8)
        Me.Label_UpDown_x.Text = "X (cm)"
        Me.Label_UpDown_x.Name = "Label_UpDown_x"
        '
        'UpDown_x
        '
        Me.UpDown_x.DecimalPlaces = 2
        Me.UpDown_x.Location = New System.Drawing.Point(56, 5)
        Me.UpDown_x.Size = New System.Drawing.Size(70, 20)
        Me.UpDown_x.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDown_x.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.UpDown_x.Name = "UpDown_x"
        '
        'Label_UpDown_y
        '
        Me.Label_UpDown_y.AutoSize = True
        Me.Label_UpDown_y.Location = New System.Drawing.Point(134, 8)
        Me.Label_UpDown_y.Text = "Y (cm)"
        Me.Label_UpDown_y.Name = "Label_UpDown_y"
        '
        'UpDown_y
        '
        Me.UpDown_y.DecimalPlaces = 2
        Me.UpDown_y.Location = New System.Drawing.Point(186, 5)
        Me.UpDown_y.Size = New System.Drawing.Size(70, 20)
        Me.UpDown_y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDown_y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.UpDown_y.Name = "UpDown_y"
        '
        'Label_UpDown_tx
        '
        Me.Label_UpDown_tx.AutoSize = True
        Me.Label_UpDown_tx.Location = New System.Drawing.Point(264, 8)
        Me.Label_UpDown_tx.Text = "Largura"
        Me.Label_UpDown_tx.Name = "Label_UpDown_tx"
        '
        'UpDown_tx
        '
        Me.UpDown_tx.DecimalPlaces = 2
        Me.UpDown_tx.Location = New System.Drawing.Point(316, 5)
        Me.UpDown_tx.Size = New System.Drawing.Size(70, 20)
        Me.UpDown_tx.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDown_tx.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.UpDown_tx.Name = "UpDown_tx"
        '
        'Label_UpDown_ty
        '
        Me.Label_UpDown_ty.AutoSize = True
        Me.Label_UpDown_ty.Location = New System.Drawing.Point(394, 8)
        Me.Label_UpDown_ty.Text = "Altura"
        Me.Label_UpDown_ty.Name = "Label_UpDown_ty"
        '
        'UpDown_ty
        '
        Me.UpDown_ty.DecimalPlaces = 2
        Me.UpDown_ty.Location = New System.Drawing.Point(446, 5)
        Me.UpDown_ty.Size = New System.Drawing.Size(70, 20)
        Me.UpDown_ty.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDown_ty.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.UpDown_ty.Name = "UpDown_ty"
        '
        'Label_zoom
        '
        Me.Label_zoom.AutoSize = True
        Me.Label_zoom.Location = New System.Drawing.Point(524, 8)
        Me.Label_zoom.Text = "Zoom"
        Me.Label_zoom.Name = "Label_zoom"
        '
        'zoomTrack
        '
        Me.zoomTrack.AutoSize = False
        Me.zoomTrack.Location = New System.Drawing.Point(564, 2)
        Me.zoomTrack.Size = New System.Drawing.Size(120, 28)
        Me.zoomTrack.Minimum = 1
        Me.zoomTrack.Maximum = 6
        Me.zoomTrack.Value = 2
        Me.zoomTrack.TickStyle = System.Windows.Forms.TickStyle.None
        Me.zoomTrack.Name = "zoomTrack"
        '
        'Label_posicao
        '
        Me.Label_posicao.AutoSize = True
        Me.Label_posicao.Location = New System.Drawing.Point(694, 8)
        Me.Label_posicao.Text = "0 - 0cm"
        Me.Label_posicao.Name = "Label_posicao"
        '
        'colunaDireita
        '
        Me.colunaDireita.Dock = System.Windows.Forms.DockStyle.Right
        Me.colunaDireita.AutoScroll = True
        Me.colunaDireita.Size = New System.Drawing.Size(270, 600)
        Me.colunaDireita.Name = "colunaDireita"
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Size = New System.Drawing.Size(240, 250)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Text = "Imagem"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        '
        'Label_TrackBar2
        '
        Me.Label_TrackBar2.AutoSize = True
        Me.Label_TrackBar2.Location = New System.Drawing.Point(6, 8)
        Me.Label_TrackBar2.Text = "Brilho"
        Me.Label_TrackBar2.Name = "Label_TrackBar2"
        '
        'brilhoLabel
        '
        Me.brilhoLabel.AutoSize = True
        Me.brilhoLabel.Location = New System.Drawing.Point(180, 8)
        Me.brilhoLabel.Text = "0"
        Me.brilhoLabel.Name = "brilhoLabel"
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.Location = New System.Drawing.Point(6, 24)
        Me.TrackBar2.Size = New System.Drawing.Size(215, 30)
        Me.TrackBar2.Minimum = -100
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Value = 0
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar2.Name = "TrackBar2"
        '
        'Label_TrackBar4
        '
        Me.Label_TrackBar4.AutoSize = True
        Me.Label_TrackBar4.Location = New System.Drawing.Point(6, 60)
        Me.Label_TrackBar4.Text = "Contraste"
        Me.Label_TrackBar4.Name = "Label_TrackBar4"
        '
        'contrastLabel
        '
        Me.contrastLabel.AutoSize = True
        Me.contrastLabel.Location = New System.Drawing.Point(180, 60)
        Me.contrastLabel.Text = "0"
        Me.contrastLabel.Name = "contrastLabel"
        '
        'TrackBar4
        '
        Me.TrackBar4.AutoSize = False
        Me.TrackBar4.Location = New System.Drawing.Point(6, 76)
        Me.TrackBar4.Size = New System.Drawing.Size(215, 30)
        Me.TrackBar4.Minimum = -100
        Me.TrackBar4.Maximum = 100
        Me.TrackBar4.Value = 0
        Me.TrackBar4.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar4.Name = "TrackBar4"
        '
        'Label_TrackBar3
        '
        Me.Label_TrackBar3.AutoSize = True
        Me.Label_TrackBar3.Location = New System.Drawing.Point(6, 112)
        Me.Label_TrackBar3.Text = "Opacidade"
        Me.Label_TrackBar3.Name = "Label_TrackBar3"
        '
        'alphaLabel
        '
        Me.alphaLabel.AutoSize = True
        Me.alphaLabel.Location = New System.Drawing.Point(180, 112)
        Me.alphaLabel.Text = "100"
        Me.alphaLabel.Name = "alphaLabel"
        '
        'TrackBar3
        '
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.Location = New System.Drawing.Point(6, 128)
        Me.TrackBar3.Size = New System.Drawing.Size(215, 30)
        Me.TrackBar3.Minimum = 0
        Me.TrackBar3.Maximum = 100
        Me.TrackBar3.Value = 100
        Me.TrackBar3.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar3.Name = "TrackBar3"
        '
        'Label_girar
        '
        Me.Label_girar.AutoSize = True
        Me.Label_girar.Location = New System.Drawing.Point(6, 167)
        Me.Label_girar.Text = "Girar (graus)"
        Me.Label_girar.Name = "Label_girar"
        '
        'NumericUpDown_girar
        '
        Me.NumericUpDown_girar.Location = New System.Drawing.Point(100, 164)
        Me.NumericUpDown_girar.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown_girar.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NumericUpDown_girar.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NumericUpDown_girar.Name = "NumericUpDown_girar"
        '
        'TabControl5
        '
        Me.TabControl5.Location = New System.Drawing.Point(5, 5)
        Me.TabControl5.Size = New System.Drawing.Size(240, 420)
        Me.TabControl5.Name = "TabControl5"
        '
        'TabPage5
        '
        Me.TabPage5.Text = "Texto"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Name = "TabPage5"
        '
        'TextBox5
        '
        Me.TextBox5.Multiline = True
        Me.TextBox5.Location = New System.Drawing.Point(6, 6)
        Me.TextBox5.Size = New System.Drawing.Size(215, 50)
        Me.TextBox5.Name = "TextBox5"
        '
        'Label_fonte
        '
        Me.Label_fonte.AutoSize = True
        Me.Label_fonte.Location = New System.Drawing.Point(6, 64)
        Me.Label_fonte.Text = "Fonte:"
        Me.Label_fonte.Name = "Label_fonte"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(50, 64)
        Me.Label24.Text = "Arial"
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Name = "Label24"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(150, 64)
        Me.Label42.Text = "Padrão"
        Me.Label42.Name = "Label42"
        '
        'Label_TrackBar9
        '
        Me.Label_TrackBar9.AutoSize = True
        Me.Label_TrackBar9.Location = New System.Drawing.Point(6, 84)
        Me.Label_TrackBar9.Text = "Tamanho"
        Me.Label_TrackBar9.Name = "Label_TrackBar9"
        '
        'TrackBar9
        '
        Me.TrackBar9.AutoSize = False
        Me.TrackBar9.Location = New System.Drawing.Point(100, 80)
        Me.TrackBar9.Size = New System.Drawing.Size(125, 26)
        Me.TrackBar9.Minimum = 1
        Me.TrackBar9.Maximum = 200
        Me.TrackBar9.Value = 15
        Me.TrackBar9.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar9.Name = "TrackBar9"
        '
        'Label_TrackBar10
        '
        Me.Label_TrackBar10.AutoSize = True
        Me.Label_TrackBar10.Location = New System.Drawing.Point(6, 114)
        Me.Label_TrackBar10.Text = "Contorno"
        Me.Label_TrackBar10.Name = "Label_TrackBar10"
        '
        'TrackBar10
        '
        Me.TrackBar10.AutoSize = False
        Me.TrackBar10.Location = New System.Drawing.Point(100, 110)
        Me.TrackBar10.Size = New System.Drawing.Size(125, 26)
        Me.TrackBar10.Minimum = 0
        Me.TrackBar10.Maximum = 20
        Me.TrackBar10.Value = 0
        Me.TrackBar10.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar10.Name = "TrackBar10"
        '
        'Label_TrackBar15
        '
        Me.Label_TrackBar15.AutoSize = True
        Me.Label_TrackBar15.Location = New System.Drawing.Point(6, 144)
        Me.Label_TrackBar15.Text = "Largura da caixa"
        Me.Label_TrackBar15.Name = "Label_TrackBar15"
        '
        'TrackBar15
        '
        Me.TrackBar15.AutoSize = False
        Me.TrackBar15.Location = New System.Drawing.Point(100, 140)
        Me.TrackBar15.Size = New System.Drawing.Size(125, 26)
        Me.TrackBar15.Minimum = 10
        Me.TrackBar15.Maximum = 2000
        Me.TrackBar15.Value = 500
        Me.TrackBar15.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar15.Name = "TrackBar15"
        '
        'Label_TrackBar14
        '
        Me.Label_TrackBar14.AutoSize = True
        Me.Label_TrackBar14.Location = New System.Drawing.Point(6, 174)
        Me.Label_TrackBar14.Text = "Altura da caixa"
        Me.Label_TrackBar14.Name = "Label_TrackBar14"
        '
        'TrackBar14
        '
        Me.TrackBar14.AutoSize = False
        Me.TrackBar14.Location = New System.Drawing.Point(100, 170)
        Me.TrackBar14.Size = New System.Drawing.Size(125, 26)
        Me.TrackBar14.Minimum = 10
        Me.TrackBar14.Maximum = 2000
        Me.TrackBar14.Value = 500
        Me.TrackBar14.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar14.Name = "TrackBar14"
        '
        'Label_TrackBar17
        '
        Me.Label_TrackBar17.AutoSize = True
        Me.Label_TrackBar17.Location = New System.Drawing.Point(6, 204)
        Me.Label_TrackBar17.Text = "Ângulo"
        Me.Label_TrackBar17.Name = "Label_TrackBar17"
        '
        'TrackBar17
        '
        Me.TrackBar17.AutoSize = False
        Me.TrackBar17.Location = New System.Drawing.Point(100, 200)
        Me.TrackBar17.Size = New System.Drawing.Size(125, 26)
        Me.TrackBar17.Minimum = -180
        Me.TrackBar17.Maximum = 180
        Me.TrackBar17.Value = 0
        Me.TrackBar17.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar17.Name = "TrackBar17"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(6, 234)
        Me.CheckBox3.Text = "Justificar"
        Me.CheckBox3.Checked = True
        Me.CheckBox3.Name = "CheckBox3"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(6, 258)
        Me.CheckBox2.Text = "Cor sólida"
        Me.CheckBox2.Checked = True
        Me.CheckBox2.Name = "CheckBox2"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(110, 258)
        Me.CheckBox1.Text = "Degradê"
        Me.CheckBox1.Name = "CheckBox1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 290)
        Me.Label30.Text = "Cor"
        Me.Label30.Name = "Label30"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(50, 286)
        Me.PictureBox4.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Name = "PictureBox4"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(100, 290)
        Me.Label31.Text = "Cor 2"
        Me.Label31.Visible = False
        Me.Label31.Name = "Label31"
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(140, 286)
        Me.Panel7.Size = New System.Drawing.Size(34, 26)
        Me.Panel7.Visible = False
        Me.Panel7.Name = "Panel7"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox2.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Name = "PictureBox2"
        '
        'Label_contorno
        '
        Me.Label_contorno.AutoSize = True
        Me.Label_contorno.Location = New System.Drawing.Point(6, 322)
        Me.Label_contorno.Text = "Cor do contorno"
        Me.Label_contorno.Name = "Label_contorno"
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(110, 318)
        Me.PictureBox7.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox7.BackColor = System.Drawing.Color.Red
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Name = "PictureBox7"
        '
        'TabControl2
        '
        Me.TabControl2.Location = New System.Drawing.Point(5, 430)
        Me.TabControl2.Size = New System.Drawing.Size(240, 70)
        Me.TabControl2.Name = "TabControl2"
        '
        'TabPage2
        '
        Me.TabPage2.Text = "Cortar"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        '
        'Label_cortar
        '
        Me.Label_cortar.Location = New System.Drawing.Point(6, 6)
        Me.Label_cortar.Size = New System.Drawing.Size(220, 30)
        Me.Label_cortar.Text = "Ajuste a moldura e clique com o botão direito para cortar."
        Me.Label_cortar.Name = "Label_cortar"
        '
        'TabControl3
        '
        Me.TabControl3.Location = New System.Drawing.Point(5, 505)
        Me.TabControl3.Size = New System.Drawing.Size(240, 70)
        Me.TabControl3.Name = "TabControl3"
        '
        'TabPage3
        '
        Me.TabPage3.Text = "Cor do lápis"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Size = New System.Drawing.Size(60, 30)
        Me.Panel3.Name = "Panel3"
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox6.Size = New System.Drawing.Size(50, 24)
        Me.PictureBox6.BackColor = System.Drawing.Color.Red
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Name = "PictureBox6"
        '
        'TabControl4
        '
        Me.TabControl4.Location = New System.Drawing.Point(5, 580)
        Me.TabControl4.Size = New System.Drawing.Size(240, 70)
        Me.TabControl4.Name = "TabControl4"
        '
        'TabPage4
        '
        Me.TabPage4.Text = "Espessura do lápis"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Name = "TabPage4"
        '
        'TrackBar8
        '
        Me.TrackBar8.AutoSize = False
        Me.TrackBar8.Location = New System.Drawing.Point(6, 6)
        Me.TrackBar8.Size = New System.Drawing.Size(215, 30)
        Me.TrackBar8.Minimum = 1
        Me.TrackBar8.Maximum = 200
        Me.TrackBar8.Value = 20
        Me.TrackBar8.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar8.Name = "TrackBar8"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Size = New System.Drawing.Size(8, 400)
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Size = New System.Drawing.Size(200, 400)
        Me.ListBox1.Name = "ListBox1"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Name = "Panel1"
        '
        'rootPicture
        '
        Me.rootPicture.Location = New System.Drawing.Point(10, 10)
        Me.rootPicture.BackColor = System.Drawing.Color.DarkGray
        Me.rootPicture.Name = "rootPicture"
        '
        'SaveFileDialog1
        '
        Me.rootPicture.isRoot = True
        Me.Panel2.Controls.Add(Me.Label_UpDown_x)
        Me.Panel2.Controls.Add(Me.UpDown_x)
        Me.Panel2.Controls.Add(Me.Label_UpDown_y)
        Me.Panel2.Controls.Add(Me.UpDown_y)
        Me.Panel2.Controls.Add(Me.Label_UpDown_tx)
        Me.Panel2.Controls.Add(Me.UpDown_tx)
        Me.Panel2.Controls.Add(Me.Label_UpDown_ty)
        Me.Panel2.Controls.Add(Me.UpDown_ty)
        Me.Panel2.Controls.Add(Me.Label_zoom)
        Me.Panel2.Controls.Add(Me.zoomTrack)
        Me.Panel2.Controls.Add(Me.Label_posicao)
        Me.colunaDireita.Controls.Add(Me.TabControl1)
        Me.colunaDireita.Controls.Add(Me.TabControl5)
        Me.colunaDireita.Controls.Add(Me.TabControl2)
        Me.colunaDireita.Controls.Add(Me.TabControl3)
        Me.colunaDireita.Controls.Add(Me.TabControl4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabPage1.Controls.Add(Me.Label_TrackBar2)
        Me.TabPage1.Controls.Add(Me.brilhoLabel)
        Me.TabPage1.Controls.Add(Me.TrackBar2)
        Me.TabPage1.Controls.Add(Me.Label_TrackBar4)
        Me.TabPage1.Controls.Add(Me.contrastLabel)
        Me.TabPage1.Controls.Add(Me.TrackBar4)
        Me.TabPage1.Controls.Add(Me.Label_TrackBar3)
        Me.TabPage1.Controls.Add(Me.alphaLabel)
        Me.TabPage1.Controls.Add(Me.TrackBar3)
        Me.TabPage1.Controls.Add(Me.Label_girar)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_girar)
        Me.TabControl5.Controls.Add(Me.TabPage5)
        Me.TabPage5.Controls.Add(Me.TextBox5)
        Me.TabPage5.Controls.Add(Me.Label_fonte)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.Label_TrackBar9)
        Me.TabPage5.Controls.Add(Me.TrackBar9)
        Me.TabPage5.Controls.Add(Me.Label_TrackBar10)
        Me.TabPage5.Controls.Add(Me.TrackBar10)
        Me.TabPage5.Controls.Add(Me.Label_TrackBar15)
        Me.TabPage5.Controls.Add(Me.TrackBar15)
        Me.TabPage5.Controls.Add(Me.Label_TrackBar14)
        Me.TabPage5.Controls.Add(Me.TrackBar14)
        Me.TabPage5.Controls.Add(Me.Label_TrackBar17)
        Me.TabPage5.Controls.Add(Me.TrackBar17)
        Me.TabPage5.Controls.Add(Me.CheckBox3)
        Me.TabPage5.Controls.Add(Me.CheckBox2)
        Me.TabPage5.Controls.Add(Me.CheckBox1)
        Me.TabPage5.Controls.Add(Me.Label30)
        Me.TabPage5.Controls.Add(Me.PictureBox4)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.Panel7)
        Me.TabPage5.Controls.Add(Me.Label_contorno)
        Me.TabPage5.Controls.Add(Me.PictureBox7)
        Me.Panel7.Controls.Add(Me.PictureBox2)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabPage2.Controls.Add(Me.Label_cortar)
        Me.TabControl3.Controls.Add(Me.TabPage3)
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.TabControl4.Controls.Add(Me.TabPage4)
        Me.TabPage4.Controls.Add(Me.TrackBar8)
        Me.Panel1.Controls.Add(Me.rootPicture)
        '
        'SubliSimples
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1260, 800)
        Me.KeyPreview = True
        Me.Name = "SubliSimples"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Text = "SubliSimples 24"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.colunaDireita)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.RibbonBar3)
        Me.Controls.Add(Me.RibbonBar2)
        Me.Controls.Add(Me.RibbonBar1)
        CType(Me.UpDown_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_tx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_ty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zoomTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_girar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents btDesing As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_camera As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_capture As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_busca As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_exportar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_config As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_licenca As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_compartilhar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_pinterest As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents Button_cursor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_resize As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_cortarQ As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_cortarC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_desenhar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_texto As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_frente As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_tras As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_caneca As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_camiseta As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_almofada As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents TextBoxItem_filtro As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxItem_endereco As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ButtonItem_mod150 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_modCanecas As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_modCamisetas As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_modAlmofadas As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_modTodas As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_UpDown_x As System.Windows.Forms.Label
    Friend WithEvents UpDown_x As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_UpDown_y As System.Windows.Forms.Label
    Friend WithEvents UpDown_y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_UpDown_tx As System.Windows.Forms.Label
    Friend WithEvents UpDown_tx As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_UpDown_ty As System.Windows.Forms.Label
    Friend WithEvents UpDown_ty As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zoom As System.Windows.Forms.Label
    Friend WithEvents zoomTrack As System.Windows.Forms.TrackBar
    Friend WithEvents Label_posicao As System.Windows.Forms.Label
    Friend WithEvents colunaDireita As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label_TrackBar2 As System.Windows.Forms.Label
    Friend WithEvents brilhoLabel As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_TrackBar4 As System.Windows.Forms.Label
    Friend WithEvents contrastLabel As System.Windows.Forms.Label
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_TrackBar3 As System.Windows.Forms.Label
    Friend WithEvents alphaLabel As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_girar As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_girar As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label_fonte As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label_TrackBar9 As System.Windows.Forms.Label
    Friend WithEvents TrackBar9 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_TrackBar10 As System.Windows.Forms.Label
    Friend WithEvents TrackBar10 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_TrackBar15 As System.Windows.Forms.Label
    Friend WithEvents TrackBar15 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_TrackBar14 As System.Windows.Forms.Label
    Friend WithEvents TrackBar14 As System.Windows.Forms.TrackBar
    Friend WithEvents Label_TrackBar17 As System.Windows.Forms.Label
    Friend WithEvents TrackBar17 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_contorno As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label_cortar As System.Windows.Forms.Label
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TrackBar8 As System.Windows.Forms.TrackBar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rootPicture As SubliSimples24.MyPictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
