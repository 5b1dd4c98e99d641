' Shows the licence state of this machine and sends a request for a new licence. senha builds a
' key from the volume serial of drive C and stores it in x3. libera then looks up that key in a
' remote XML licence list and fills the status fields, so senha must run first. The form load does
' both, starts the embedded browser and enables the request tab unless the status is Teste or
' Paga. Button4 fills the request page in that browser by script and submits it.
Imports System.Xml
Imports NeoDynamic.SDK.ImageDraw.BarcodeQRCode
Imports System.Data.OleDb
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Xml.Linq

Public Class Licença
    ''' <summary>
    ''' Late-bound COM objects: the file system object and the drive it returns.
    ''' </summary>
    Dim n1
    Dim n2
    Dim x1 As Long
    Dim x2 As Double
    ''' <summary>
    ''' Machine key set by senha and matched by libera against the Licenca attribute.
    ''' </summary>
    Dim x3 As String
    Dim x4 As String
    Public chromeBrowser As ChromiumWebBrowser


    ''' <summary>
    ''' Replaces whatever is in Panel1 with a new browser docked to fill it; Button4 needs this
    ''' browser to exist.
    ''' </summary>
    Public Sub InitializeChromium()
        Dim x As String = "http://licencas.example/pedido.aspx"
        Panel1.Controls.Clear()
        chromeBrowser = New ChromiumWebBrowser(x)
        chromeBrowser.DownloadHandler = New DownloadHandler()
        Panel1.Controls.Add(chromeBrowser)
        chromeBrowser.Dock = DockStyle.Fill

    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click


        senha()
        libera()

        MsgBox("Se aparecer os seus dados então o programa está liberado e pronto para uso.", MsgBoxStyle.Information, "SubliSimples")


    End Sub

    ''' <summary>
    ''' The key is the drive serial times x2, formatted with the current culture, with commas, dots
    ''' and minus signs removed and SSP appended, so a product shown as 1234.5 gives 12345SSP.
    ''' </summary>
    Private Sub senha()
        n1 = CreateObject("Scripting.FileSystemObject")
        n2 = n1.GetDrive(n1.GetDriveName(n1.GetAbsolutePathName("C:\")))
        x1 = n2.SerialNumber
        x2 = 5.254
        TextBox_serial.Text = (x1 * x2) & "SSP"
        TextBox_serial.Text = TextBox_serial.Text.Replace(",", "")
        TextBox_serial.Text = TextBox_serial.Text.Replace(".", "")
        TextBox_serial.Text = TextBox_serial.Text.Replace("-", "")
        x3 = TextBox_serial.Text
    End Sub

    Private Sub libera()

        Dim x As String = "http://licencas.example/licenca.xml"
        ' Any load or parse error is not caught here and goes to the caller.
        Dim xmlDoc As XDocument = XDocument.Load(x)

        ' Target element with a given attribute
        Dim newXlm = From emp In xmlDoc.Descendants("licenca") Where emp.@Licenca = x3 Select emp
        ' On an empty match, @ on the sequence yields Nothing, so xser differs from x3 and the
        ' else branch runs; with several matches the first one's attributes are used.
        Dim xser = (From emp In newXlm).@Licenca
        Dim xnome = (From emp In newXlm).@Nome
        Dim xemail = (From emp In newXlm).@Email
        Dim xfone = (From emp In newXlm).@Celular
        Dim xped = (From emp In newXlm).@Data_Atual
        Dim xlice = (From emp In newXlm).@Status


        If xser = x3 Then

            Module1.var_licenca = xlice

            TextBox_nome.Text = xnome
            TextBox_email.Text = xemail
            TextBox_whats.Text = xfone
            TextBox_status.Text = xlice
            TextBox_data.Text = xped

        Else

            ' sem marks an unlicensed machine for the rest of the program and clears every shown
            ' field.
            Module1.var_licenca = "sem"
            TextBox_nome.Text = ""
            TextBox_email.Text = ""
            TextBox_whats.Text = ""
            TextBox_status.Text = ""
            TextBox_data.Text = ""


        End If

    End Sub

    Private Function JsTexto(valor As String) As String
        ' Backslashes are doubled before quotes are escaped, so O'Neil becomes O\'Neil without its
        ' new backslash being doubled.
        Return valor.Replace("\", "\\").Replace("'", "\'")
    End Function

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If TextBox2_nome.Text = "" Then

            MsgBox("Digite o Nome para salvar os dados", MsgBoxStyle.Information, "SubliSimples")

            Exit Sub
        End If

        If TextBox3email.Text = "" Then


            MsgBox("Digite o Email para salvar os dados", MsgBoxStyle.Information, "SubliSimples")

            Exit Sub

        End If

        If TextBox1whats.Text = "" Then

            MsgBox("Digite o Whats para salvar os dados", MsgBoxStyle.Information, "SubliSimples")

            Exit Sub

        End If
        Try


            ' Each value is put between quotes with a space on each side of it.
            chromeBrowser.ExecuteScriptAsync("document.getElementById('ctl00_MainContent_TextBox_nome').value=  ' " & JsTexto(TextBox2_nome.Text) & " ';")
            chromeBrowser.ExecuteScriptAsync("document.getElementById('ctl00_MainContent_TextBox_email').value=  ' " & JsTexto(TextBox3email.Text) & " ';")
            chromeBrowser.ExecuteScriptAsync("document.getElementById('ctl00_MainContent_TextBox_telefone_fixo').value=  ' " & JsTexto(TextBox1whats.Text) & " ';")
            chromeBrowser.ExecuteScriptAsync("document.getElementById('ctl00_MainContent_TextBox_licenca').value=  ' " & JsTexto(TextBox_serial.Text) & " ';")
            chromeBrowser.ExecuteScriptAsync("document.getElementById('ctl00_MainContent_ImageButton_salvar').click()")
            ' This message follows once the scripts are queued; it does not wait for the page to
            ' save.
            MsgBox("Seus dados foram salvos com sucesso, entre em contato pelo whats app (00) 5555-0100 informe o seu nome para liberar a licença", MsgBoxStyle.Information, "SubliSimples")
        Catch
            MsgBox("Não foi possível savar os dados, aguarde alguns minutos e tente novamente.", MsgBoxStyle.Information, "SubliSimples")

        End Try

    End Sub

    Private Sub Licença_Load(sender As Object, e As EventArgs) Handles Me.Load

        InitializeChromium()
        senha()
        libera()

        If TextBox_status.Text = "Teste" Or TextBox_status.Text = "Paga" Then

            TabPage1.Enabled = False
        Else
            TabPage1.Enabled = True
        End If

    End Sub
End Class
