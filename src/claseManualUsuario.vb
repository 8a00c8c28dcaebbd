''' <summary>
''' Brings the manual modManualSis from the download server folder modPathMan into the local Pdf
''' folder when it is not there yet. A failed download leaves no partial file.
''' </summary>
Public Class claseManualUsuario
    Public Sub Proc_ManualUsuario()
        Dim strDes As String = modPathPdf & "\" & modManualSis
        If IO.File.Exists(strDes) Then Exit Sub
        Try
            My.Computer.Network.DownloadFile(mPathUrl & modPathMan & modManualSis, strDes, mPswUsr, mPswDoc, False, 5000, True, FileIO.UICancelOption.ThrowException)
        Catch ex As Exception
            Try
                Kill(strDes)
            Catch
            End Try
        End Try
    End Sub
End Class
