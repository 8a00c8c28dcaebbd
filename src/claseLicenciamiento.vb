''' <summary>
''' Reads the connection file WinLic\LicSvr.key (the layout claseGrabarCnxLicSvr writes: server in
''' columns 1-50, password 51-58, access mode 59-64) and the PC licence WinLic\LicPc.key.
''' </summary>
Public Class claseLicenciamiento
    Dim strPathLicSvr As String = Mid(CurDir(), 1, 2) & "\WinLic\LicSvr.key"
    Dim strPathLicPc As String = Mid(CurDir(), 1, 2) & "\WinLic\LicPc.key"
    Dim FuncCls As New EncDecMD5
    Dim claLeerLicMacAdr As New claseLeerLicMacAdr
    Dim objStreamReader As IO.StreamReader
    Dim strLinea As String

    ''' <summary>
    ''' A missing or unreadable file leaves modSvrSql empty. modNomSvrSql is the machine part of
    ''' the server name, e.g. "SRV01\SQLEXPRESS,1433" gives "SRV01".
    ''' </summary>
    Public Sub Leer_servidor()
        modSvrSql = ""
        modPswSql = ""
        modAccBD = ""
        modNomSvrSql = ""
        Try
            objStreamReader = New IO.StreamReader(strPathLicSvr)
            strLinea = FuncCls.DecryptPassword(objStreamReader.ReadLine)
            objStreamReader.Close()
            modSvrSql = Mid(strLinea, 1, 50).Trim
            modPswSql = Mid(strLinea, 51, 8).Trim
            modAccBD = Mid(strLinea, 59, 6).Trim
            modNomSvrSql = Split(Split(modSvrSql, "\")(0), ",")(0)
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
        End Try
    End Sub

    Public Sub Leer_LicenciaPc()
        mLicAutPc = ""
        Try
            objStreamReader = New IO.StreamReader(strPathLicPc)
            mLicAutPc = Mid(FuncCls.DecryptPassword(objStreamReader.ReadLine), 1, 6).Trim
            objStreamReader.Close()
        Catch ex As Exception
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
        End Try
        claLeerLicMacAdr.Leer_LicenciaMac()
    End Sub
End Class
