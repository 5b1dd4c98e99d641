Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one UI thread in the pt-BR culture, as the program runs, and answers the
''' modal windows that the program opens: a message box is closed and its text kept in Mensagens,
''' the file dialog given in Dialogo gets Arquivo and OK, any other modal window gets OK.
''' </summary>
Module Ui
    Public Mensagens As New List(Of String)
    Public Dialogo As FileDialog
    Public Arquivo As String
    ''' <summary>
    ''' Exceptions raised in the UI thread's message loop (a paint, a mouse event); a test fails on them.
    ''' </summary>
    Public Falhas As New List(Of Exception)
    Private alvo As Control

    Public Sub Run(a As Action)
        SyncLock Mensagens
            If alvo Is Nothing Then
                Dim pronto As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        AddHandler Application.ThreadException, Sub(s, e) Falhas.Add(e.Exception)
                                        alvo = New Control()
                                        alvo.CreateControl()
                                        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                                        AddHandler timer.Tick, AddressOf Responder
                                        timer.Start()
                                        pronto.Set()
                                        Application.Run()
                                    End Sub)
                t.SetApartmentState(ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                pronto.WaitOne()
            End If
        End SyncLock
        Dim erro As Exception = Nothing
        alvo.Invoke(New MethodInvoker(Sub()
                                          Try
                                              Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                                              a()
                                          Catch ex As Exception
                                              erro = ex
                                          End Try
                                      End Sub))
        If erro Is Nothing AndAlso Falhas.Count > 0 Then erro = Falhas(0)
        Falhas.Clear()
        If erro IsNot Nothing Then ExceptionDispatchInfo.Capture(erro).Throw()
    End Sub

    Private Sub Responder(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim campo As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Mensagens.Add(If(campo Is Nothing, f.Text, campo.GetValue(f)))
            ElseIf Dialogo IsNot Nothing Then
                Dim campos As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                CType(GetType(FileDialog).GetField("fileNameComboBox", campos).GetValue(Dialogo), ComboBox).Text = Arquivo
                Dim ok As Button = GetType(FileDialog).GetField("openSaveButton", campos).GetValue(Dialogo)
                Dialogo = Nothing
                ok.PerformClick()
                Continue For
            End If
            f.DialogResult = DialogResult.OK
        Next
    End Sub

    ''' <summary>
    ''' Lets the UI thread work for a while (frames from the camera's thread, paints).
    ''' </summary>
    Public Sub Esperar(ms As Integer)
        Dim fim As Date = Now.AddMilliseconds(ms)
        While Now < fim
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' The program's main window (its default instance), shown, emptied, at zoom level 3.
    ''' </summary>
    Public Function Principal() As SubliSimples
        Dim f As SubliSimples = SubliSimples24.My.MyProject.Forms.SubliSimples
        f.Show()
        f.Button_cursor.RaiseClick()
        Dim antigas As List(Of MyPictureBox) = f.imageManager.getLayers().ToList()
        f.imageManager.resetAll()
        antigas.ForEach(Sub(c) c.Dispose())
        f.zoomTrack.Value = 3
        Return f
    End Function

    ''' <summary>
    ''' A w x h layer of one colour, made by ManagerImage.create as the program makes one.
    ''' </summary>
    Public Function Camada(f As SubliSimples, cor As Color, w As Integer, h As Integer) As MyPictureBox
        Dim b As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(cor)
        End Using
        Return f.imageManager.create(b, True, False, False, False)
    End Function

    ''' <summary>
    ''' Raises a mouse or key event on a control as Windows Forms does (OnMouseDown, OnKeyDown...).
    ''' </summary>
    Public Sub Evento(c As Control, metodo As String, args As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {args})
    End Sub

    Public Sub Mouse(c As Control, metodo As String, x As Integer, y As Integer, Optional botao As MouseButtons = MouseButtons.Left)
        Evento(c, metodo, New MouseEventArgs(botao, 1, x, y, 0))
    End Sub
End Module

Module Menus
    ''' <summary>
    ''' Clicks the item with this text on the open context menu that the program built for itself.
    ''' </summary>
    Public Sub Clicar(texto As String)
        Dim lista = CType(GetType(ToolStripManager).GetField("toolstrips", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), List(Of WeakReference))
        Dim item As ToolStripItem = Nothing
        For Each w As WeakReference In lista.ToList()
            Dim m As ContextMenuStrip = TryCast(w.Target, ContextMenuStrip)
            If m IsNot Nothing AndAlso m.Visible Then item = If(m.Items.Cast(Of ToolStripItem).FirstOrDefault(Function(i) i.Text = texto), item)
        Next
        Assert.NotNull(item)
        item.Owner.Hide()
        item.PerformClick()
    End Sub
End Module
