' Shows a closing screen that dismisses itself on any key press or on a click on most of its
' controls. Otherwise Timer1 counts ticks in intI. Once the count passes the timer's own Interval
' value, it shows frmSS_Gracias modally and closes after that dialog returns.
Option Strict On
Option Explicit On 

Partial Public Class frmSS_Fin

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Created once along with this form and reused by the tick handler.
    ''' </summary>
    Dim frmGracias As New frmSS_Gracias
    ''' <summary>
    ''' Number of Timer1 ticks since the form loaded.
    ''' </summary>
    Dim intI As Integer = 0

    Private Sub frmSS_Fin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        intI += 1
        ' The tick count is compared with Interval in milliseconds. For example, with Interval 100
        ' the dialog appears on tick 101, about 10.1 seconds after load.
        If intI > Timer1.Interval Then
            ' Ticks keep arriving while the modal dialog runs its message loop. Disabling the
            ' timer first stops a later tick from calling ShowDialog again.
            Timer1.Enabled = False
            frmGracias.ShowDialog()
            Me.Close()
        End If
    End Sub

    Private Sub frmSS_Fin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Closing here skips the frmSS_Gracias dialog entirely.
        Me.Close()
    End Sub

    Private Sub GroupBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Click
        Me.Close()
    End Sub

    Private Sub GroupBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GroupBox1.KeyPress
        Me.Close()
    End Sub

    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        Me.Close()
    End Sub

    Private Sub GroupBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Click
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub

    Private Sub PicJalsanix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicJalsanix.Click
        Me.Close()
    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click
        Me.Close()
    End Sub
End Class
