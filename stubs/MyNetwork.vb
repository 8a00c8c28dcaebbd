' Stand-in for the download progress dialog of My.Computer.Network.DownloadFile: under Mono the
' dialog (showUI:=True) throws, so every download here runs without it, through the same
' DownloadFile of the Visual Basic runtime.
Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly objNetwork As New MyNetwork

        Public Shadows ReadOnly Property Network As MyNetwork
            Get
                Return objNetwork
            End Get
        End Property
    End Class

    Friend Class MyNetwork
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean, ByVal onUserCancel As FileIO.UICancelOption)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite, onUserCancel)
        End Sub
    End Class
End Namespace
