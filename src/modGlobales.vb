' Holds process-wide state as public module fields, and declares string-only structures that group
' record fields. The only logic is the field initialisers, which run once when the module is first
' used, so the default paths, sizes and credentials are fixed then until other code reassigns
' them.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography

''' <summary>
''' Module members are shared for the whole process and reachable without qualification anywhere in
''' MineLio, so every screen reads and writes the same values.
''' </summary>
Module modGlobales
    ''' <summary>
    ''' Has thirteen string fields, all Nothing in a new instance; as a Structure it is copied on
    ''' assignment, so changing a copy leaves the source unchanged.
    ''' </summary>
    Public Structure RegistroLicencia
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
        Dim Clave As String
        Dim Autorizaciones As String
        Dim StatusPrueba As String
        Dim FechaPrueba As String
        Dim NumeroAut As String
        Dim NumeroSta As String
        Dim NumRemAut As String
        Dim LicPc As String
        Dim Cnx As String
        Dim ValidBin As string
    End Structure

    ''' <summary>
    ''' Wraps one string; like the other one-field structures below, it holds Nothing until set.
    ''' </summary>
    Public Structure RegistroVip
        Dim Registro As String
    End Structure

    ''' <summary>
    ''' Repeats the first three field names of RegistroLicencia, so values can be moved across field
    ''' by field.
    ''' </summary>
    Public Structure LicenciaTemporal
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
    End Structure

    Public Structure RegistroParametro
        Dim Registro As String
    End Structure

    Public Structure RegistroServidor
        Dim RegistroSql As String
    End Structure

    Public Structure RegistroVersion
        Dim RegVer As String
    End Structure

    Public Structure RegistroTem
        Dim RegTem As String
    End Structure

    Public Structure RegistroLicPc
        Dim RegLicPc As String
    End Structure

    ''' <summary>
    ''' In a comma list with one As clause every name takes that type, so all eight here are String
    ''' and start as Nothing; the same holds for the lists further down.
    ''' </summary>
    Public modSvrSql, modNomSvrSql, modPswSql, modAccBD, modAccBD2, modCnx, mLicPc, modstrBDSEG As String
    Public modstrCnnBDSEG As String
    ''' <summary>
    ''' Both flags start False until some other code sets them.
    ''' </summary>
    Public mExisteLic As Boolean, mBolErrorSS As Boolean
    Public modNomSvr As String
    Public modVersionSoftware As String
    Public mLicAutPc As String
    Public modNombreEmpresa As String
    Public modClaveLicencia As String, modCodigo As String, mMac As String
    Public modLicPc As String
    Public mSvr As String
    Public mUsu As String = "Admin"
    Public mPsw As String = "Admin"
    Public modMaxSistemas As Integer = 50
    Public mTrf As Boolean
    Public mPswUsr, mPswDoc, mPswSft, mPswUti, mPathUrl, mPswSql, mPswBd, mPswSrv, mPswLic As String
    Public modPathSvrSieSqlHtp, modPathCarpPcHtp, modPathCarpSvrSieHtp As String
    Public modArchHtp, modTitHtp As String, mstrUrl As String, mstrPathSvrSqlSft As String
    ''' <summary>
    ''' Mid(CurDir, 1, 2) keeps the drive, e.g. "C:\App\Bin" gives "C:\JalsanixDocs\Imag". It is read
    ''' once, when the module initialises, and assumes a drive-letter current folder.
    ''' </summary>
    Public modPathImag As String = Mid(CurDir, 1, 2) & "\JalsanixDocs\Imag", modPathPdf As String = Mid(CurDir, 1, 2) & "\JalsanixDocs\Pdf"
    Public modPathPps As String = Mid(CurDir, 1, 2) & "\JalsanixDocs\Pps", modPathLics As String = Mid(CurDir, 1, 2) & "\JalsanixLics"
    Public modLogoJalsanix As String, modLogoGrande As String, modLogoChico As String, modLogoSolo As String, modJalsanixNet As String
    Public modError As Boolean
    Public intLongReg As Integer = 1024
    Public modStrSort As String, modActSft As String, modFtp As String, modAutorizaciones As String, modAutorizacionesDemo As String
    Public modCnr, mMsgLic, mFecVal, mCod, mCve As String
    Public mErrorLeerSvr As Boolean
    ''' <summary>
    ''' Built during module initialisation, so it exists at first use; being one shared instance, a
    ''' filter or sort set by one screen is still applied when the next screen reads it.
    ''' </summary>
    Public modDataView As DataView = New DataView
    Public mBolValUtiKeyDoc As Boolean, mSta As String, mVsvr, mVpc, mFsvr, mFpc, mDias As String
    Public mstrCnnBDAut, mNomSis As String
    ''' <summary>
    ''' Width and height default to 1024 by 768.
    ''' </summary>
    Public mWidth As Integer = 1024
    Public mHeight As Integer = 768
    Public mCveLicSie, mCveLicPc As String
    Public mMult As String, mTit As String, mRsp As Integer, mSis As Integer, mTip As Integer, mTip2 As Integer
    Public mMes As Integer
    Public modRep As Integer
    ''' <summary>
    ''' Unlike the strings, mdatFec is a value type and starts at Date.MinValue rather than Nothing.
    ''' </summary>
    Public mdatFec As Date, mResolucion As String, mRes As Integer
    ''' <summary>
    ''' These hold references to grid controls and stay Nothing until assigned.
    ''' </summary>
    Public mGrd As DataGrid
    Public mGrdView As DataGridView
    Public modManualSis, modPathMan As String

End Module
