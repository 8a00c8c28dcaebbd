''' <summary>
''' The update that frmSS_InstalarVersion shows: module, server and PC versions with their dates,
''' and the days between them.
''' </summary>
Public Class frmSis_Info
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSis_Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInfo.Text = "Sistema  " & mNomSis & Chr(13) & Chr(13) &
                       mFsvr & "  " & mVsvr & "  Versión en el servidor Jalsanix" & Chr(13) &
                       mFpc & "  " & mVpc & "  Versión en su Pc" & Chr(13) &
                       mDias & " dias de diferencia."
    End Sub
End Class
