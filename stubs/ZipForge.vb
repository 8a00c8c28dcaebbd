' Stand-in for ComponentAce's ZipForge archiver (a commercial component, not served here): the
' members the program calls, extracting with System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace Global.ComponentAce.Compression.ZipForge
    Public Class ZipForge
        Private zipArchivo As ZipArchive
        Public Property FileName As String
        Public Property BaseDir As String

        Public Sub OpenArchive(ByVal modo As FileMode)
            zipArchivo = New ZipArchive(New FileStream(FileName, modo), ZipArchiveMode.Read)
        End Sub

        ''' <summary>Extracts the entries whose name fits the mask (* and ?) into BaseDir, overwriting.</summary>
        Public Sub ExtractFiles(ByVal FileMask As String)
            For Each entEntrada As ZipArchiveEntry In zipArchivo.Entries
                If entEntrada.Name <> "" AndAlso entEntrada.Name Like FileMask Then
                    Dim strDestino As String = Path.Combine(BaseDir, entEntrada.FullName)
                    Directory.CreateDirectory(Path.GetDirectoryName(strDestino))
                    entEntrada.ExtractToFile(strDestino, True)
                End If
            Next
        End Sub

        Public Sub CloseArchive()
            If zipArchivo IsNot Nothing Then zipArchivo.Dispose()
            zipArchivo = Nothing
        End Sub
    End Class
End Namespace
