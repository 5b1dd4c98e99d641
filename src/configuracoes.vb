''' <summary>
''' Product sizes in cm, kept in My.Settings as pt-BR text ("30,7"), and the JPEG export
''' background colour (Panel3).
''' </summary>
Public Class configuracoes

    ''' <summary>
    ''' The setting that each NumericUpDownN keeps, by N.
    ''' </summary>
    Private ReadOnly nomes As String() = {"canecaA", "canecaB", "almofadaA", "almofadaB", "camisetaA", "camisetaB", "gabaritoA", "gabaritoB"}

    Public Sub New()
        InitializeComponent()
        For i As Integer = 0 To 7
            CType(Controls("NumericUpDown" & i), NumericUpDown).Value = CDec(My.Settings(nomes(i)))
        Next
    End Sub

    Private Sub NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown0.ValueChanged, NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged, NumericUpDown3.ValueChanged, NumericUpDown4.ValueChanged, NumericUpDown5.ValueChanged, NumericUpDown6.ValueChanged, NumericUpDown7.ValueChanged
        Dim n As NumericUpDown = sender
        My.Settings(nomes(CInt(n.Name.Substring("NumericUpDown".Length)))) = n.Value.ToString()
    End Sub

    ''' <summary>
    ''' The size that the matching right-click preset of ManagerImage reads.
    ''' </summary>
    Public Function getValue(key As String) As Decimal
        Select Case key
            Case "canecas_w" : Return NumericUpDown1.Value
            Case "canecas_h" : Return NumericUpDown0.Value
            Case "almofadas_w" : Return NumericUpDown2.Value
            Case "almofadas_h" : Return NumericUpDown3.Value
            Case "camisetas_w" : Return NumericUpDown4.Value
            Case "camisetas_h" : Return NumericUpDown5.Value
        End Select
        Return 0
    End Function

    Private Sub Panel3_Click(sender As Object, e As EventArgs) Handles Panel3.Click
        Using d As New ColorDialog With {.Color = Panel3.BackColor}
            If d.ShowDialog() = DialogResult.OK Then Panel3.BackColor = d.Color
        End Using
    End Sub

    ''' <summary>
    ''' Closing only hides the window, so its values stay for the presets and the export.
    ''' </summary>
    Private Sub configuracoes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
