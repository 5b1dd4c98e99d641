' Stand-in for the Windows Scripting.FileSystemObject (COM, not on this system). CreateObject finds
' it by its ProgId. A drive's serial number stays the same on one machine and differs between
' machines: it is taken from /etc/machine-id, or from the machine name where that file is missing.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function GetAbsolutePathName(path As String) As String
            Return path
        End Function

        Public Function GetDriveName(path As String) As String
            Dim i As Integer = path.IndexOf(":"c)
            Return If(i > 0, path.Substring(0, i + 1), "")
        End Function

        Public Function GetDrive(driveName As String) As Drive
            Return New Drive()
        End Function
    End Class

    Public Class Drive

        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim id As String = Environment.MachineName
                If File.Exists("/etc/machine-id") Then id = File.ReadAllText("/etc/machine-id").Trim()
                Dim h As Long = 0
                For Each c As Char In id
                    h = (h * 31 + AscW(c)) Mod Integer.MaxValue
                Next
                Return CInt(h)
            End Get
        End Property
    End Class

End Namespace
