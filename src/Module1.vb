''' <summary>
''' Values shared between the windows.
''' </summary>
Module Module1
    ''' <summary>
    ''' Licence state written by Licença.libera: "Paga", "Teste", or "sem" when refused.
    ''' </summary>
    Public var_licenca As String = "sem"
    ''' <summary>
    ''' Path of the last licensed browser download.
    ''' </summary>
    Public caminhox As String = ""
    ''' <summary>
    ''' Filter text that the model finder's addresses must contain.
    ''' </summary>
    Public filtro_ace As String = ""
    ''' <summary>
    ''' File name and full path of the last export.
    ''' </summary>
    Public compar As String = ""
    Public save As String = ""
    ''' <summary>
    ''' The page canvas of the main window, set when it loads.
    ''' </summary>
    Public rootPicture As MyPictureBox
End Module
