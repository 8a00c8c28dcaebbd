Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Security.Cryptography
Public Class claseInstalarSS

    Dim strPathSS, strPF, strVsft, strFue, strDes, strVerSft, strVerSvr, strVsftSS, strPswUsr, strPswSft, strDirUti As String
    Dim strLinea As String
    Dim objStreamReader As IO.StreamReader
    Dim objDesencriptado As Object
    Dim objStreamWriter As IO.StreamWriter
    Dim objEncriptado As Object
    Dim FuncCls As New EncDecMD5
    Dim strPathUrl, strSqlServer As String

    ''' <summary>
    ''' strDirUti is appended to the Program Files path chosen in Instalar_PswSS.
    ''' </summary>
    Sub New()
        strDirUti = "\Utilerias Cumbre\Utilerias de Base de Datos SQL\"
    End Sub
    Sub Instalar_PswSS()

        '////////////////////////////////////////////////
        '/// Verificar si la tarjeta/computadora tiene clave de seguridad
        '/// si tiene entonces no podrá utilizarse
        '////////////////////////////////////////////////

        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        ' When the process reports AMD64, the "(x86)" Program Files folder is used; otherwise the
        ' plain Program Files folder is used.
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If

        '--------------
        strSqlServer = Mid(CurDir(), 1, 2) & "\CumbreDocs\SqlServer.txt"
        ' The server name comes from the first line of CumbreDocs\SqlServer.txt on the current
        ' drive. An unreadable line leaves mSvr empty, and a missing file falls back to a fixed
        ' host name.
        If File.Exists(strSqlServer) Then
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try
                strLinea = LineInput(1)
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            mSvr = "cumbreserver.example"
        End If
        strPathUrl = "http://" & mSvr
        '--------------
        strPathSS = strPF & strDirUti

        ' This changes the process working directory, so later CurDir() calls, such as the drive
        ' lookup in claseGrabarCnxLicSvr, resolve against this folder.
        ChDir(strPathSS)
        '////////////////////////////////////////
        '/// Aquí se va a respaldar si existe el archivo ss.dat
        '/// lo va a respadar antes de borrar el archivo original
        '////////////////////////////////////////
        Try
            ' The backup runs in three steps: remove any old ss.bak, copy ss.dat to ss.bak, then
            ' delete ss.dat. Each step ignores errors, so missing files do not stop the sequence.
            Kill(strPathSS & "ss.bak")
        Catch ex As Exception
        End Try

        Try
            FileCopy(strPathSS & "ss.dat", strPathSS & "ss.bak")
        Catch ex As Exception
        End Try


        Try
            Kill(strPathSS & "ss.dat")
        Catch ex As Exception
        End Try

        '*************************************************************
        '*************************************************************
        '* Baja el archivo de ss.dat
        '*************************************************************
        strPswUsr = ""
        strPswSft = ""

        strFue = strPathUrl & "/ss.dat"
        strDes = strPathSS & "ss.dat"

        Try
            ' The download uses an empty user and password, shows no progress dialog, times out
            ' after 5000 ms and overwrites the target. mBolErrorSS records whether it failed.
            My.Computer.Network.DownloadFile(strFue, strDes, strPswUsr, strPswSft, False, 5000, True, FileIO.UICancelOption.ThrowException)
            mBolErrorSS = False
        Catch ex As Exception
            mBolErrorSS = True
        End Try

        ' On failure, the previous ss.dat is restored from the backup; if there was no backup, no
        ' ss.dat remains.
        If mBolErrorSS Then
            Try
                Kill(strPathSS & "ss.dat")
            Catch ex As Exception
            End Try

            Try
                FileCopy(strPathSS & "ss.bak", strPathSS & "ss.dat")
            Catch ex As Exception
            End Try

        End If

        Try
            ' The backup is removed whether or not the download succeeded.
            Kill(strPathSS & "ss.bak")
        Catch ex As Exception
        End Try

        ' These values are cleared before reading, so a failed read leaves them empty. mPswBd,
        ' mPswSrv and mFecVal are not cleared here and keep any earlier values.
        mPswUsr = ""
        mPswDoc = ""
        mPswSft = ""
        mPswUti = ""
        mPswSql = ""
        mPswLic = ""

        strVerSft = strPathSS & "ss.dat"

        Try
            objStreamReader = New IO.StreamReader(strVerSft)
            strLinea = objStreamReader.ReadLine
            '///////////////////////////////////////
            '/// DESENCRIPTAR contenido del archivo
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' The decrypted line holds nine 10-character fields starting at positions 1, 11, 21
            ' and so on up to 81; for example, characters 21-30 become mPswSft.
            mPswUsr = Mid(strLinea, 1, 10).Trim
            mPswDoc = Mid(strLinea, 11, 10).Trim
            mPswSft = Mid(strLinea, 21, 10).Trim
            mPswUti = Mid(strLinea, 31, 10).Trim
            mPswSql = Mid(strLinea, 41, 10).Trim
            mPswBd = Mid(strLinea, 51, 10).Trim
            mPswSrv = Mid(strLinea, 61, 10).Trim
            mPswLic = Mid(strLinea, 71, 10).Trim
            mFecVal = Mid(strLinea, 81, 10).Trim
            ' Both URLs embed credentials as user:password@host. The SQL software path uses
            ' mPswSft and the document URL uses mPswDoc.
            mstrPathSvrSqlSft = "http://" & mPswUsr & ":" & mPswSft & "@" & mSvr
            mstrUrl = "http://" & mPswUsr & ":" & mPswDoc & "@" & mSvr
            '///////////////////////
            objStreamReader.Close()
        Catch ex As Exception
            ' If decryption or parsing fails, the reader is still closed, and the URLs keep their
            ' earlier values.
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
        End Try

    End Sub

End Class
