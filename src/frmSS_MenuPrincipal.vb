' Declares the controls of a main menu form as fields so that code elsewhere in the class can
' reach them by name. Most areas appear as a pair of buttons, one named btnXXX and a matching one
' named btnInfXXX, although some have no btnInf partner. The bottom status bar owns five panels
' that code can write into. Every field is WithEvents, so any method declared with a Handles
' clause on one of them is attached to whatever control object is assigned to that field.
Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these buttons directly. Reassigning a
    ''' WithEvents field detaches Handles-bound methods from the old control and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents btnInfNOM As System.Windows.Forms.Button
    Friend WithEvents btnInfCBA As System.Windows.Forms.Button
    Friend WithEvents btnACT As System.Windows.Forms.Button
    ''' <summary>
    ''' Not every plain button has a btnInf partner: btnACT, btnCXP, btnCXC and btnCNT have none.
    ''' </summary>
    Friend WithEvents btnNOM As System.Windows.Forms.Button
    Friend WithEvents btnCBA As System.Windows.Forms.Button
    Friend WithEvents btnCXP As System.Windows.Forms.Button
    Friend WithEvents btnCXC As System.Windows.Forms.Button
    Friend WithEvents btnCNT As System.Windows.Forms.Button
    Friend WithEvents btnInfPRU As System.Windows.Forms.Button
    Friend WithEvents btnInfCOM As System.Windows.Forms.Button
    Friend WithEvents btnInfORD As System.Windows.Forms.Button
    Friend WithEvents btnInfALM As System.Windows.Forms.Button
    Friend WithEvents btnInfPDP As System.Windows.Forms.Button
    Friend WithEvents btnInfPRE As System.Windows.Forms.Button
    Friend WithEvents btnInfSEG As System.Windows.Forms.Button
    Friend WithEvents btnSEG As System.Windows.Forms.Button
    Friend WithEvents btnPRE As System.Windows.Forms.Button
    Friend WithEvents btnPDP As System.Windows.Forms.Button
    Friend WithEvents btnALM As System.Windows.Forms.Button
    Friend WithEvents btnORD As System.Windows.Forms.Button
    Friend WithEvents btnCOM As System.Windows.Forms.Button
    Friend WithEvents btnPRU As System.Windows.Forms.Button
    Friend WithEvents btnInfANV As System.Windows.Forms.Button
    Friend WithEvents btnInfVIP As System.Windows.Forms.Button
    Friend WithEvents btnInfFAC As System.Windows.Forms.Button
    Friend WithEvents btnInfRFC As System.Windows.Forms.Button
    Friend WithEvents btnInfCSD As System.Windows.Forms.Button
    Friend WithEvents btnCSD As System.Windows.Forms.Button
    Friend WithEvents btnRFC As System.Windows.Forms.Button
    Friend WithEvents btnFAC As System.Windows.Forms.Button
    Friend WithEvents btnVIP As System.Windows.Forms.Button
    Friend WithEvents btnANV As System.Windows.Forms.Button
    Friend WithEvents btnInfAFI As System.Windows.Forms.Button
    Friend WithEvents btnAFI As System.Windows.Forms.Button
    Friend WithEvents btnCNR As System.Windows.Forms.Button
    Friend WithEvents btnInfCNR As System.Windows.Forms.Button
    ''' <summary>
    ''' The panels declared below belong to this bar, and each is addressed by its own field.
    ''' </summary>
    Friend WithEvents sbaPrincipal As System.Windows.Forms.StatusBar
    Friend WithEvents Licencia As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Nombre As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Servidor As System.Windows.Forms.StatusBarPanel
    Friend WithEvents LicPc As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' An ImageList stores images that other controls can refer to by index or key.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnInfCer As System.Windows.Forms.Button
    Friend WithEvents btnCER As System.Windows.Forms.Button
    ''' <summary>
    ''' Conexion is declared apart from the other panels, so its field order does not show where it
    ''' sits on the bar.
    ''' </summary>
    Friend WithEvents Conexion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnANR As System.Windows.Forms.Button
    Friend WithEvents btnIAR As System.Windows.Forms.Button
    Friend WithEvents btnPOS As System.Windows.Forms.Button
    Friend WithEvents btnBra As System.Windows.Forms.Button
    Friend WithEvents btnEYS As System.Windows.Forms.Button
    Friend WithEvents btnInfEYS As System.Windows.Forms.Button
    ''' <summary>
    ''' This partner's name does not follow the btnInf plus same suffix pattern used for the other
    ''' pairs.
    ''' </summary>
    Friend WithEvents btnInfFBra As System.Windows.Forms.Button
    Friend WithEvents btnInfIAR As System.Windows.Forms.Button
    Friend WithEvents btnInfPOS As System.Windows.Forms.Button
    Friend WithEvents btnAUD As System.Windows.Forms.Button
    Friend WithEvents btnInfAud As System.Windows.Forms.Button
    Friend WithEvents btnInfANR As System.Windows.Forms.Button
    Friend WithEvents btnInfAvt As System.Windows.Forms.Button
    Friend WithEvents btnAvt As System.Windows.Forms.Button
    Friend WithEvents btnInfCHP As System.Windows.Forms.Button
    Friend WithEvents btnCHP As System.Windows.Forms.Button
    ''' <summary>
    ''' btnPOL has no btnInf counterpart among these fields.
    ''' </summary>
    Friend WithEvents btnPOL As System.Windows.Forms.Button
    Friend WithEvents btnDot As System.Windows.Forms.Button
    Friend WithEvents btnInfDot As System.Windows.Forms.Button
#End Region

End Class
