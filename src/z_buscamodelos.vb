Imports DevComponents.DotNetBar
Imports System.Text.RegularExpressions
Imports System.Net

''' <summary>
''' Downloads a supplier page as a string, pulls link or image addresses out of it with regular
''' expressions, and returns every kept address in a two-column DataTable. Relative addresses are
''' made absolute through MapearUrl. As a side effect, image addresses that pass a per-product test
''' on numbers in the address go straight into SubliSimples.ListBox1. The size-filtered methods also
''' require the address to contain filtro_ace, which filtro_artes2 fills from the main screen's
''' filter box, so it must run first for the current filter text to apply. ExtrairLinks1 reads src
''' attributes and lists every image it finds, with no size or filter test.
''' </summary>
Public Class z_buscamodelos
    'metodo para pegar filtros escritos na caixade texto superior
    Sub filtro_artes2()
        Try
            ' Copies the string form of the filter box item on SubliSimples into the shared
            ' filtro_ace that the extraction methods compare against.
            filtro_ace = SubliSimples.TextBoxItem_filtro.ToString
        Catch ex As Exception

            ' If reading the box fails, the shared filter is reset instead of keeping an older
            ' value.
            filtro_ace = ""
        End Try


    End Sub

    ''' <summary>
    ''' Lists anchor images whose address contains "150" and none of the excluded numbers. For
    ''' example, "foto-150x150.png" passes, while "foto-300x300.png" is dropped because 300 is
    ''' excluded here.
    ''' </summary>
    Public Function ExtrairLinks(url As String) As DataTable

        ' The table is created outside the Try so the Catch can still return it, with its columns
        ' and any rows added before the failure.
        Dim dt As New DataTable
        Try
            dt.Columns.Add("LinkTexto")
            dt.Columns.Add("LinkUrl")

            ' DownloadString blocks until the whole page arrives; a network or HTTP error throws
            ' and lands in the Catch below.
            Dim wc As New WebClient
            Dim streamHTML As String = wc.DownloadString(url)

            ' Group 1 is the double-quoted href and group 2 the anchor text. Without
            ' RegexOptions.Singleline the dot does not cross line breaks, so an anchor split over
            ' several lines is not matched.
            Dim padraoHref = "<a.*?href=""(.*?)"".*?>(.*?)</a>"

            Dim matches As MatchCollection = Regex.Matches(streamHTML, padraoHref)

            For Each m As Match In matches

                Dim rw As DataRow = dt.NewRow

                Dim href As String = m.Groups(1).Value

                If href.StartsWith("#") Then Continue For 'não queremos ancoras do html
                If href.ToLower.StartsWith("javascript:") Then Continue For 'não queremos links de scripts
                If href.ToLower.StartsWith("mailto:") Then Continue For 'não queremos links de email

                If Not href.StartsWith("http://") And Not href.StartsWith("https://") Then
                    href = MapearUrl(url, href)
                End If

                rw("LinkUrl") = href
                rw("LinkTexto") = m.Groups(2).Value
                ' The extension test is a case-sensitive substring search anywhere in the address,
                ' so only these exact spellings count.
                If href.Contains(".gif") Or href.Contains(".GIF") Or href.Contains(".JPG") Or href.Contains(".jpeg") Or href.Contains(".jpg") Or href.Contains(".png") Then

                    ' Any of these numbers anywhere in the address rejects the image. The empty
                    ' Then branch does the rejecting, and the Else carries the accepted path.
                    If href.Contains("600") Or href.Contains("250") Or href.Contains("540") Or href.Contains("768") Or href.Contains("731") Or href.Contains("768") Or href.Contains("300") Or href.Contains("340") Or href.Contains("640") Or href.Contains("642") Or href.Contains("450") Or href.Contains("1024") Or href.Contains("99") Or href.Contains("214") Or href.Contains("542") Then


                    Else

                        ' Only after passing the exclusions must the address contain the wanted
                        ' size, 150 for this method.
                        If href.Contains("150") Then
                            ' The user's filter text must also appear in the address, compared
                            ' case-sensitively.
                            If href.Contains(filtro_ace) Then
                                SubliSimples.ListBox1.Items.Add(href)

                            End If


                        End If



                    End If


                End If

                ' Every link that got past the anchor, script and mail checks becomes a row,
                ' whether or not it reached the list box.
                dt.Rows.Add(rw)

            Next

            Return dt

        Catch ex As Exception
            ' The error is shown to the user instead of being rethrown, so callers always get a
            ' table back.
            MsgBox("Erro ao baixar imagens." & vbCrLf & _
               "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, _
               "File Could Not Be Opened!")
            Return dt
        End Try


    End Function

    ''' <summary>
    ''' Builds an absolute address from the page address and a relative link; enderecoBase must be
    ''' an absolute URI or the Uri constructor throws.
    ''' </summary>
    Public Function MapearUrl(enderecoBase As String, caminhoRelativo As String) As String

        Dim uri As New Uri(enderecoBase)

        ' A bare "./" is the page's own folder.
        If caminhoRelativo = "./" Then caminhoRelativo = ""
        ' Protocol-relative links ("//host/...") keep only the scheme of the base.
        If caminhoRelativo.StartsWith("//") Then Return uri.Scheme & ":" & caminhoRelativo
        ' Root-relative links keep only the scheme and host of the base and drop its whole path.
        If caminhoRelativo.StartsWith("/") Then Return uri.Scheme & Uri.SchemeDelimiter & uri.Authority & caminhoRelativo

        Dim path As String = uri.AbsolutePath
        ' Cuts anything after "?" and any trailing slashes so the last segment can be examined.
        path = path.Split("?")(0).TrimEnd("/")

        ' Unless the address ends in a slash, its last segment is the page, not a folder, and is
        ' removed, e.g. "/loja/pag.html" and "/loja/pag" become "/loja", so links resolve against
        ' the folder.
        If Not uri.AbsolutePath.EndsWith("/") Then
            path = path.Substring(0, path.LastIndexOf("/"))
        End If

        enderecoBase = uri.Scheme & Uri.SchemeDelimiter & uri.Authority & path

        Do While caminhoRelativo.StartsWith("../")
            caminhoRelativo = caminhoRelativo.Substring(3)
            If enderecoBase.LastIndexOf("/") > enderecoBase.IndexOf("//") + 2 Then
                enderecoBase = enderecoBase.Substring(0, enderecoBase.LastIndexOf("/")).TrimEnd("/")
            End If
        Loop

        Return enderecoBase & "/" & caminhoRelativo

    End Function

    ''' <summary>
    ''' Reads src attribute values instead of anchors.
    ''' </summary>
    Public Function ExtrairLinks1(url As String) As DataTable

        Dim dt As New DataTable
        Try
            dt.Columns.Add("LinkTexto")
            dt.Columns.Add("LinkUrl")

            Dim wc As New WebClient
            Dim streamHTML As String = wc.DownloadString(url)

            ' Group 1 takes a double- or single-quoted value or, when unquoted, the run of
            ' characters up to whitespace or the tag's end; IgnoreCase lets "SRC" match too.
            Dim padraoHref = "src\s*=\s*(?:""(?<1>[^""]*)""|'(?<1>[^']*)'|(?<1>[^\s>]+))"

            Dim matches As MatchCollection = Regex.Matches(streamHTML, padraoHref, RegexOptions.IgnoreCase Or RegexOptions.Compiled)

            For Each m As Match In matches

                Dim rw As DataRow = dt.NewRow

                Dim href As String = m.Groups(1).Value

                If href.StartsWith("#") Then Continue For 'não queremos ancoras do html
                If href.ToLower.StartsWith("javascript:") Then Continue For 'não queremos links de scripts
                If href.ToLower.StartsWith("mailto:") Then Continue For 'não queremos links de email

                If Not href.StartsWith("http://") And Not href.StartsWith("https://") Then
                    href = MapearUrl(url, href)
                End If

                rw("LinkUrl") = href
                rw("LinkTexto") = m.Groups(2).Value

                ' Unlike the other extractors, any image address reaching this point is added to
                ' the list box.
                If href.Contains(".gif") Or href.Contains(".GIF") Or href.Contains(".JPG") Or href.Contains(".jpeg") Or href.Contains(".jpg") Or href.Contains(".png") Then
                    SubliSimples.ListBox1.Items.Add(href)

                End If

                dt.Rows.Add(rw)

            Next

            Return dt

        Catch ex As Exception
            MsgBox("Erro ao baixar imagens." & vbCrLf & _
               "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, _
               "File Could Not Be Opened!")

            Return dt
        End Try

    End Function

    ''' <summary>
    ''' Same flow as ExtrairLinks, but the wanted size is 300 and 150 joins the excluded numbers. So
    ''' "caneca-300x300.jpg" passes, while a "150" thumbnail is dropped.
    ''' </summary>
    Public Function ExtrairLinks_canecas(url As String) As DataTable

        Dim dt As New DataTable
        Try
            dt.Columns.Add("LinkTexto")
            dt.Columns.Add("LinkUrl")

            Dim wc As New WebClient
            Dim streamHTML As String = wc.DownloadString(url)

            Dim padraoHref = "<a.*?href=""(.*?)"".*?>(.*?)</a>"

            Dim matches As MatchCollection = Regex.Matches(streamHTML, padraoHref)

            For Each m As Match In matches

                Dim rw As DataRow = dt.NewRow

                Dim href As String = m.Groups(1).Value

                If href.StartsWith("#") Then Continue For 'não queremos ancoras do html
                If href.ToLower.StartsWith("javascript:") Then Continue For 'não queremos links de scripts
                If href.ToLower.StartsWith("mailto:") Then Continue For 'não queremos links de email

                If Not href.StartsWith("http://") And Not href.StartsWith("https://") Then
                    href = MapearUrl(url, href)
                End If

                rw("LinkUrl") = href
                rw("LinkTexto") = m.Groups(2).Value
                If href.Contains(".gif") Or href.Contains(".GIF") Or href.Contains(".JPG") Or href.Contains(".jpg") Or href.Contains(".jpeg") Or href.Contains(".png") Then

                    ' 300 is absent from this exclusion set, which is what lets the 300 test below
                    ' ever succeed.
                    If href.Contains("600") Or href.Contains("250") Or href.Contains("540") Or href.Contains("768") Or href.Contains("731") Or href.Contains("768") Or href.Contains("340") Or href.Contains("640") Or href.Contains("450") Or href.Contains("1024") Or href.Contains("150") Or href.Contains("99") Or href.Contains("642") Or href.Contains("400") Or href.Contains("214") Or href.Contains("542") Then


                    Else

                        If href.Contains("300") Then
                            If href.Contains(filtro_ace) Then
                                SubliSimples.ListBox1.Items.Add(href)

                            End If


                        End If



                    End If


                End If

                dt.Rows.Add(rw)

            Next

            Return dt

        Catch ex As Exception
            MsgBox("Erro ao baixar imagens." & vbCrLf & _
               "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, _
               "File Could Not Be Opened!")
            Return dt
        End Try


    End Function

    ''' <summary>
    ''' Shirt variant: after its own exclusion list, it accepts any of several sizes instead of one.
    ''' </summary>
    Public Function ExtrairLinks_camisetas(url As String) As DataTable

        Dim dt As New DataTable
        Try
            dt.Columns.Add("LinkTexto")
            dt.Columns.Add("LinkUrl")

            Dim wc As New WebClient
            Dim streamHTML As String = wc.DownloadString(url)

            Dim padraoHref = "<a.*?href=""(.*?)"".*?>(.*?)</a>"

            Dim matches As MatchCollection = Regex.Matches(streamHTML, padraoHref)

            For Each m As Match In matches

                Dim rw As DataRow = dt.NewRow

                Dim href As String = m.Groups(1).Value

                If href.StartsWith("#") Then Continue For 'não queremos ancoras do html
                If href.ToLower.StartsWith("javascript:") Then Continue For 'não queremos links de scripts
                If href.ToLower.StartsWith("mailto:") Then Continue For 'não queremos links de email

                If Not href.StartsWith("http://") And Not href.StartsWith("https://") Then
                    href = MapearUrl(url, href)
                End If

                rw("LinkUrl") = href
                rw("LinkTexto") = m.Groups(2).Value
                If href.Contains(".gif") Or href.Contains(".GIF") Or href.Contains(".JPG") Or href.Contains(".jpeg") Or href.Contains(".jpg") Or href.Contains(".png") Then


                    ' 200, 214, 250 and 300 are left out of this list so the acceptance test below
                    ' can match them.
                    If href.Contains("540") Or href.Contains("768") Or href.Contains("731") Or href.Contains("768") Or href.Contains("340") Or href.Contains("640") Or href.Contains("640") Or href.Contains("600") Or href.Contains("450") Or href.Contains("1024") Or href.Contains("642") Or href.Contains("400") Or href.Contains("99") Or href.Contains("150") Or href.Contains("542") Then


                    Else

                        ' Any one of these numbers is enough. "camisa-250x250.png" passes, while
                        ' "camisa-150x150.png" was already rejected above.
                        If href.Contains("200") Or href.Contains("214") Or href.Contains("250") Or href.Contains("300") Then
                            If href.Contains(filtro_ace) Then
                                SubliSimples.ListBox1.Items.Add(href)

                            End If


                        End If


                    End If

                End If

                dt.Rows.Add(rw)

            Next

            Return dt

        Catch ex As Exception
            MsgBox("Erro ao baixar imagens." & vbCrLf & _
               "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, _
               "File Could Not Be Opened!")
            Return dt
        End Try

    End Function

    ''' <summary>
    ''' Cushion variant. Its exclusion set and required 300 match those of ExtrairLinks_canecas, so
    ''' both list the same addresses for a given page and filter.
    ''' </summary>
    Public Function ExtrairLinks_almofadas(url As String) As DataTable

        Dim dt As New DataTable
        Try
            dt.Columns.Add("LinkTexto")
            dt.Columns.Add("LinkUrl")

            Dim wc As New WebClient
            Dim streamHTML As String = wc.DownloadString(url)

            Dim padraoHref = "<a.*?href=""(.*?)"".*?>(.*?)</a>"

            Dim matches As MatchCollection = Regex.Matches(streamHTML, padraoHref)

            For Each m As Match In matches

                Dim rw As DataRow = dt.NewRow

                Dim href As String = m.Groups(1).Value

                If href.StartsWith("#") Then Continue For 'não queremos ancoras do html
                If href.ToLower.StartsWith("javascript:") Then Continue For 'não queremos links de scripts
                If href.ToLower.StartsWith("mailto:") Then Continue For 'não queremos links de email

                If Not href.StartsWith("http://") And Not href.StartsWith("https://") Then
                    href = MapearUrl(url, href)
                End If

                rw("LinkUrl") = href
                rw("LinkTexto") = m.Groups(2).Value
                If href.Contains(".gif") Or href.Contains(".GIF") Or href.Contains(".JPG") Or href.Contains(".jpg") Or href.Contains(".jpeg") Or href.Contains(".png") Then

                    ' The exclusions run first, so an address containing both 300 and 400, such as
                    ' "300x400", is never listed.
                    If href.Contains("600") Or href.Contains("250") Or href.Contains("540") Or href.Contains("768") Or href.Contains("731") Or href.Contains("768") Or href.Contains("340") Or href.Contains("400") Or href.Contains("642") Or href.Contains("640") Or href.Contains("450") Or href.Contains("1024") Or href.Contains("150") Or href.Contains("99") Or href.Contains("214") Or href.Contains("542") Then


                    Else

                        If href.Contains("300") Then
                            If href.Contains(filtro_ace) Then
                                SubliSimples.ListBox1.Items.Add(href)

                            End If


                        End If


                    End If


                End If

                dt.Rows.Add(rw)

            Next

            Return dt

        Catch ex As Exception
            MsgBox("Erro ao baixar imagens." & vbCrLf & _
               "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, _
               "File Could Not Be Opened!")
            Return dt
        End Try


    End Function


End Class
