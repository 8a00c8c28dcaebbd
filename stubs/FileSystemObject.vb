' Stand-in for the Windows Scripting Runtime's FileSystemObject (COM, not on this host): only the
' member the program calls. CreateObject("Scripting.FileSystemObject") finds it by its ProgId.
Namespace Global.Scripting
    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ''' <summary>The file's version resource, or "" when it has none.</summary>
        Public Function GetFileVersion(ByVal FilePath As String) As String
            Return If(FileVersionInfo.GetVersionInfo(FilePath).FileVersion, "")
        End Function
    End Class
End Namespace
