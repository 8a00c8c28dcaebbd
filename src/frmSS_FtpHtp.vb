' Lets the user pick one of two modes with radio buttons and saves the choice. The choice goes
' into the shared value modFtp and into Ftp.dat under the program-files folder. Load builds the
' folder path and sets the radios from modFtp. Toolbar button 2 saves and then closes the form.
Option Strict On
Option Explicit On 

Partial Public Class frmSS_FtpHtp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Dim Respuesta As Object
    Dim strPF As String
    Dim strPathWget As String
    Dim strRegTem As New RegistroTem
    Dim strFtp As String
    Dim strTem As String

    Dim strArchFtp As String = "Ftp.dat"
    Dim strCarpFtp As String = "\Utilerias Nimbo\Utilerias de Base de Datos SQL\"
    Dim strPathFtp As String

    Private Sub frmSS_Manuales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the variable reads AMD64, the x86 program-files folder is used instead.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        ' strCarpFtp starts and ends with a backslash, so the join is well formed and the path
        ' ends with a separator.
        strPathFtp = strPF & strCarpFtp

        ' Any value other than "1" selects rad2.
        If modFtp = "1" Then
            rad1.Checked = True
        Else
            rad2.Checked = True
        End If

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim intButIdx As Integer = Me.ToolBar1.Buttons.IndexOf(e.Button)

        ' Only the button at index 2 does anything; clicks on other buttons are ignored.
        Select Case intButIdx
            Case 2
                Call Grabar_Protocolo()
                Me.Close()
        End Select
    End Sub

    Private Sub Grabar_Protocolo()
        ' strArchFtp is a bare file name, so Kill and FileOpen resolve it against this current
        ' directory.
        ChDir(strPathFtp)
        Try
            ' Deleting first leaves only the new record in the file. Any error is ignored, for
            ' example when the file does not exist yet.
            Kill(strArchFtp)
        Catch ex As Exception
        End Try

        If rad1.Checked Then
            modFtp = "1"
        Else
            modFtp = "0"
        End If

        strRegTem.RegTem = modFtp
        Try
            ' On failure modFtp is already changed in memory but not saved, and the error is shown.
            FileOpen(1, strArchFtp, OpenMode.Random, , , 128)
            FilePut(1, strRegTem)
            FileClose(1)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        ' The beep sounds even after an error message.
        Beep()

    End Sub
End Class
