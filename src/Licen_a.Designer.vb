<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Licença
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Licença))
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBox_status = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_whats = New System.Windows.Forms.TextBox()
        Me.TextBox_data = New System.Windows.Forms.TextBox()
        Me.TextBox_nome = New System.Windows.Forms.TextBox()
        Me.TextBox_email = New System.Windows.Forms.TextBox()
        Me.TextBox_serial = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox1whats = New System.Windows.Forms.TextBox()
        Me.TextBox2_nome = New System.Windows.Forms.TextBox()
        Me.TextBox3email = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox_status)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.TextBox_whats)
        Me.TabPage3.Controls.Add(Me.TextBox_data)
        Me.TabPage3.Controls.Add(Me.TextBox_nome)
        Me.TabPage3.Controls.Add(Me.TextBox_email)
        Me.TabPage3.Controls.Add(Me.TextBox_serial)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(371, 209)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Meus Dados"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBox_status
        '
        Me.TextBox_status.Enabled = False
        Me.TextBox_status.Location = New System.Drawing.Point(107, 99)
        Me.TextBox_status.Name = "TextBox_status"
        Me.TextBox_status.Size = New System.Drawing.Size(249, 20)
        Me.TextBox_status.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Status"
        '
        'TextBox_whats
        '
        Me.TextBox_whats.Enabled = False
        Me.TextBox_whats.Location = New System.Drawing.Point(107, 70)
        Me.TextBox_whats.Name = "TextBox_whats"
        Me.TextBox_whats.Size = New System.Drawing.Size(249, 20)
        Me.TextBox_whats.TabIndex = 20
        '
        'TextBox_data
        '
        Me.TextBox_data.Enabled = False
        Me.TextBox_data.Location = New System.Drawing.Point(107, 128)
        Me.TextBox_data.Name = "TextBox_data"
        Me.TextBox_data.Size = New System.Drawing.Size(249, 20)
        Me.TextBox_data.TabIndex = 47
        '
        'TextBox_nome
        '
        Me.TextBox_nome.Enabled = False
        Me.TextBox_nome.Location = New System.Drawing.Point(107, 12)
        Me.TextBox_nome.Name = "TextBox_nome"
        Me.TextBox_nome.Size = New System.Drawing.Size(249, 20)
        Me.TextBox_nome.TabIndex = 18
        '
        'TextBox_email
        '
        Me.TextBox_email.Enabled = False
        Me.TextBox_email.Location = New System.Drawing.Point(107, 41)
        Me.TextBox_email.Name = "TextBox_email"
        Me.TextBox_email.Size = New System.Drawing.Size(249, 20)
        Me.TextBox_email.TabIndex = 19
        '
        'TextBox_serial
        '
        Me.TextBox_serial.Enabled = False
        Me.TextBox_serial.Location = New System.Drawing.Point(90, 215)
        Me.TextBox_serial.Name = "TextBox_serial"
        Me.TextBox_serial.Size = New System.Drawing.Size(128, 20)
        Me.TextBox_serial.TabIndex = 21
        Me.TextBox_serial.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(236, 174)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 29)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Liberar Programa"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 15)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Nome:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 215)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Serial:"
        Me.Label8.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 15)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Data:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(10, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Email:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 15)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "WhatsApp:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.TextBox1whats)
        Me.TabPage1.Controls.Add(Me.TextBox2_nome)
        Me.TabPage1.Controls.Add(Me.TextBox3email)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(371, 209)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Solicitar Licenças"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(267, 159)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(79, 29)
        Me.Button4.TabIndex = 50
        Me.Button4.Text = "Salvar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TextBox1whats
        '
        Me.TextBox1whats.Location = New System.Drawing.Point(114, 84)
        Me.TextBox1whats.Name = "TextBox1whats"
        Me.TextBox1whats.Size = New System.Drawing.Size(232, 20)
        Me.TextBox1whats.TabIndex = 26
        '
        'TextBox2_nome
        '
        Me.TextBox2_nome.Location = New System.Drawing.Point(114, 19)
        Me.TextBox2_nome.Name = "TextBox2_nome"
        Me.TextBox2_nome.Size = New System.Drawing.Size(232, 20)
        Me.TextBox2_nome.TabIndex = 24
        '
        'TextBox3email
        '
        Me.TextBox3email.Location = New System.Drawing.Point(114, 51)
        Me.TextBox3email.Name = "TextBox3email"
        Me.TextBox3email.Size = New System.Drawing.Size(232, 20)
        Me.TextBox3email.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Nome Completo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Email:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "WhatsApp:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(379, 235)
        Me.TabControl1.TabIndex = 50
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(434, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 346)
        Me.Panel1.TabIndex = 51
        '
        'Licença
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.fundo
        Me.ClientSize = New System.Drawing.Size(403, 260)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Licença"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licença"
        Me.TopMost = True
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_whats As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_data As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_nome As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_email As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_serial As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TextBox1whats As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2_nome As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3email As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox_status As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
