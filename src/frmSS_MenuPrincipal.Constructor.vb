Imports System.Data.SqlClient

''' <summary>
''' The main window's constructor, its helpers and the declarations that InitializeComponent
''' (frmSS_MenuPrincipal.Designer.vb) and the other parts use.
''' </summary>
Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs InitializeComponent first so the designer controls exist. It then creates the helper
    ''' objects, fixed paths and array sizes that the other methods of this form read, so any
    ''' handler can assume they are already set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' The one SqlConnection and the adapters made here are shared by every query method, which
        ' sets ConnectionString again before each Open because each call closes and disposes this
        ' same object in its Finally block.
        claLeerSSkey = New claseLeerSSkey
        FuncCls = New EncDecMD5
        cnnBDAut = New SqlConnection
        cnnBDSeg = New SqlConnection
        dapLic = New SqlDataAdapter
        dapSeg = New SqlDataAdapter
        claActVerSft = New claseActVerSft
        claLic = New claseLicenciamiento
        claGraCnxLicSvr = New claseGrabarCnxLicSvr
        ActualizaSsDat = New claseInstalarSS
        claValUtiKeyDoc = New claseValidaUtiKeyDoc
        claInstServSie = New claseInstServJalsanix
        claValAut = New claseValidarAutorizaciones
        claInstalarSieVer = New claseInstalarSieVer
        claInsUtiKey = New claseInstalarUtiKey
        ZipForge1 = New ComponentAce.Compression.ZipForge.ZipForge

        ' Mid(CurDir(), 1, 2) keeps the first two characters of the current directory, the drive
        ' letter and colon, so with a current directory of C:\Apps\Menu this becomes a folder at
        ' the root of drive C:; the licence paths below follow the same rule.
        strPathDocs = Mid(CurDir(), 1, 2) & "\JalsanixDocs"
        strDirUti = "\Utilerias Cumbre\Utilerias de Base de Datos SQL\"
        strDirSie = "\Programas Vertice"
        strCarpFtp = "\Utilerias Nimbo\Utilerias de Base de Datos SQL\"
        ' These forward-slash values are server-side path parts, unlike the backslash local
        ' folders above.
        strPathPreSftVta = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Ventas/"
        strPathPreSftOpe = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Operacion/"
        strPathPreSftAdm = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Administracion/"
        strPathPreSftInt = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Internos/"
        strPathPreVta = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Ventas/"
        strPathLicSie = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"
        strPathLicVip = Mid(CurDir(), 1, 2) & "\WinLic\LicVip.key"
        ' strSftMsi is both the file name requested from the server and the local name under
        ' strPathDocs that Traer_Sft writes and Instalar_Msi runs.
        strVsft = "vSft.dat"
        strSftMsi = "Instalar.msi"
        ' Upper bound of the loop in Activar_sistemas, which indexes ctrlSis by system number, so
        ' it has to stay within the 0 to 49 bounds given to ctrlSis below.
        intMaxSistemas = modMaxSistemas
        intSegundos = 10

        ' ReDim sets the upper bound, so strInfo has 101 slots, the per-system string arrays 100
        ' (indexes 0 to 99) and ctrlSis and ctrlInf 50. System numbers index these arrays
        ' directly, and Activar_sistemas starts at 1.
        ReDim strInfo(100)
        ReDim strPathSis(99)
        ReDim strPathSis2(99)
        ReDim strSis(99)
        ReDim strSft(99)
        ReDim strPathSs(99)
        ReDim strPathSsFtp(99)
        ReDim strSftNet(99)
        ReDim ctrlSis(49)
        ReDim ctrlInf(49)
    End Sub

    ''' <summary>
    ''' Releases the designer container only when disposing is True, that is when called from
    ''' Dispose rather than from the finalizer, and always passes on to the base form.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogoF As System.Windows.Forms.PictureBox
    Friend WithEvents btnUltAct As System.Windows.Forms.Button
    Friend WithEvents btnVer As System.Windows.Forms.Button
    Friend WithEvents lblAct As System.Windows.Forms.Label
    Friend WithEvents nupMes As System.Windows.Forms.NumericUpDown
    Friend WithEvents AltasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PresentacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesosDeControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProyectoJalsanixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionesAutorizadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstalarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualesPresentacionesYFolletosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarSoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private strPathSsFtp() As String
    Private strPathPreVta As String
    Private strArch As String
    Private strClave As String = ""
    Private strPrm As String
    Private cmdSeg As SqlCommand
    Private dapSeg As SqlDataAdapter
    Private darSeg As SqlDataReader
    Private bolExisteRegistro As Boolean
    Private intIr As Integer = 1
    Private intJr As Integer
    Private intSegundos As Integer
    Private strRota As String
End Class
