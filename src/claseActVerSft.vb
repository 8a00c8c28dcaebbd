''' <summary>
''' Converts a set of license and version files from fixed-length random-access records into single
''' encrypted text lines, rewriting each file in place. Actualizar_VersionSft is the only public
''' entry point: it resolves the program-files folder, then calls a reader for each file or group of
''' files. Each reader parses its record into class fields and hands off to a matching Grabar_
''' writer that rebuilds the line from those same fields. Readers and writers share data only
''' through these fields, so each writer depends on its reader having just run. Every reader uses
''' file number 1 and closes it before its writer reopens the same path for overwriting.
''' </summary>
Public Class claseActVerSft
    Dim strMac As String
    Dim intI As Integer
    Dim intJ As Integer
    Dim intK As Integer
    Dim strRegistro As String
    ''' <summary>
    ''' Buffer for the single fixed-length record of vvSft.dat; Len(RegVVsft) supplies the record
    ''' length passed to FileOpen.
    ''' </summary>
    Dim RegVVsft As VVsft

    Public Structure VVsft
        ''' <summary>
        ''' The 602-character fixed width lets FileGet read the whole record into one string, which
        ''' is later written back unchanged apart from encryption.
        ''' </summary>
        <VBFixedString(602), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=602)> Public strLineaVvsft As String
    End Structure

    Dim strRegVer As RegistroVersion
    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps only the drive letter and colon, so a current directory of
    ''' "C:\App\Bin" gives "C:\WinLic\LicPc.key".
    ''' </summary>
    Dim strPathLicPc As String = Mid(CurDir(), 1, 2) & "\WinLic\LicPc.key"
    Dim strPathLicSvr As String = Mid(CurDir(), 1, 2) & "\WinLic\LicSvr.key"
    Dim strPathSvrLoc As String = Mid(CurDir(), 1, 2) & "\WinLic\SvrLoc"
    Dim strPathLicSie As String = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"
    Dim strPathLicJalsanixLics As String = Mid(CurDir(), 1, 2) & "\CumbreLics"
    Dim strPathJalsanixDocs As String = Mid(CurDir(), 1, 2) & "\CumbreDocs"
    ''' <summary>
    ''' Holds the same path as strPathSvrLoc; only this field is used by Actualizar_SvrLoc and
    ''' Grabar_SvrLoc.
    ''' </summary>
    Dim strSvrLoc As String = Mid(CurDir(), 1, 2) & "\WinLic\SvrLoc"

    ''' <summary>
    ''' Defaults that Actualizar_LicSvr overwrites from the file; if that read fails, Grabar_LicSvr
    ''' is not called and these values are never written.
    ''' </summary>
    Dim strNomSvr As String = "(local)"
    Dim strPswSvr As String = "<password>"
    Dim strVerSvr As String = "010010"
    Dim strAccBD As String
    Dim dblLic As Double
    Dim bolErrorLicPc As Boolean
    Dim RegLicPc As RegistroLicPc
    Dim RegSvr As RegistroServidor
    ''' <summary>
    ''' Shared by Actualizar_LicSie and Actualizar_LicSS; each FileGet overwrites it and every field
    ''' copied from it.
    ''' </summary>
    Dim strRegistroLicencia As RegistroLicencia = Nothing

    Dim strCveLic As String
    Dim strNomFis As String
    Dim strCod As String
    Dim strCve As String
    Dim strAutorizaciones As String
    Dim strStatusPrueba As String
    Dim strFechaPrueba As String
    Dim strNumAut As String
    Dim strNumSta As String
    Dim strRemAut As String
    Dim strLicAutPc As String
    Dim strValid As String

    Dim strLicenciaSS As String
    Dim strLicencia As String
    Dim strKey As String
    Dim strLic As String
    Dim strVerSft As String
    Dim strLinea As String
    Dim strCnx As String

    Dim strPF As String
    Dim strPathVVsft As String
    Dim strVector As String
    Dim strRegLic As String
    Dim strNomSvrLoc As String

    Dim FuncCls As New EncDecMD5
    ''' <summary>
    ''' Late-bound result of EncryptPassword; only its ToString is used, as the text line each
    ''' writer emits.
    ''' </summary>
    Dim objEncriptado

    Dim objStreamWriter As System.IO.StreamWriter
    Dim RegPrm As Parametro
    ''' <summary>
    ''' Record layout of SvrLoc: 3 characters of license followed by 60 of server name, so
    ''' Len(RegPrm) is 63.
    ''' </summary>
    Structure Parametro
        <VBFixedString(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=3)> Public Licencia As String
        <VBFixedString(60), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=60)> Public Servidor As String
    End Structure
    Public Sub Actualizar_VersionSft()
        ' When the variable reports AMD64, the x86 program-files folder is used; otherwise the
        ' plain one is.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        ' Each step swallows its own errors, so a missing or unreadable file skips only that step
        ' and the rest still run.
        Actualizar_LicPc()
        Actualizar_LicSvr()
        Actualizar_LicSie()
        Actualizar_SvrLoc()
        Actualizar_JalsanixLics()
        Actualizar_Vvsft()
        ' Actualizar_Vsft reads its path from strVerSft, so this field must be set before each of
        ' the two calls.
        strVerSft = strPathJalsanixDocs & "\vSft.dat"
        Actualizar_Vsft()
        strVerSft = strPF & "\Grupo Cumbre\Administrador Cumbre\vSft.dat"
        Actualizar_Vsft()
    End Sub

    Private Sub Actualizar_LicPc()
        Try
            ' Reads the first 128-byte record; a missing file makes FileOpen or FileGet throw and
            ' nothing is rewritten.
            FileOpen(1, strPathLicPc, OpenMode.Random, , , 128)
            FileGet(1, RegLicPc)
            strRegistro = RegLicPc.RegLicPc
            ' Only the first six characters of the record, trimmed, are carried into the rewritten
            ' file.
            strMac = Mid(strRegistro, 1, 6).Trim
            FileClose(1)
            bolErrorLicPc = False
            Grabar_LicPc()
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub
    Private Sub Grabar_LicPc()
        Try
            ' Append is False, so the random-access file is replaced by one encrypted text line.
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicPc, False)
            strLinea = ""
            strLinea = strMac

            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub

    Private Sub Actualizar_LicSvr()
        Try
            FileOpen(1, strPathLicSvr, OpenMode.Random, , , 128)
            FileGet(1, RegSvr)
            ' Record layout: server name in characters 1-50, then 8, 6 and 6 characters for the
            ' next three fields, each trimmed here.
            strRegistro = RegSvr.RegistroSql
            strNomSvr = Mid(strRegistro, 1, 50).Trim
            strPswSvr = Mid(strRegistro, 51, 8).Trim
            strVerSvr = Mid(strRegistro, 59, 6).Trim
            strAccBD = Mid(strRegistro, 65, 6).Trim
            FileClose(1)
            Grabar_LicSvr()
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    Private Sub Grabar_LicSvr()
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicSvr, False)
            ' Restores the fixed widths removed by Trim, for example a 4-character name gets 46
            ' spaces; a value longer than its width makes StrDup throw.
            strNomSvr &= StrDup(50 - Len(strNomSvr), " ")
            strPswSvr &= StrDup(8 - Len(strPswSvr), " ")
            strLinea = ""
            strLinea &= strNomSvr
            strLinea &= strPswSvr
            strLinea &= strVerSvr
            strLinea &= strAccBD
            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub

    Private Sub Actualizar_SvrLoc()
        intK = 1
        ' Record length is Len(RegPrm), 63, matching the Parametro layout.
        FileOpen(1, strSvrLoc, OpenMode.Random, , , Len(RegPrm))
        ' Record 1 is the only one read; any further records are dropped when Grabar_SvrLoc
        ' overwrites the file.
        FileGet(1, RegPrm, intK)
        ' If the field is Nothing, Trim throws and the value falls back to empty.
        Try
            strRegLic = RegPrm.Licencia.Trim
        Catch ex As Exception
            strRegLic = ""
        End Try
        ' Left-pads with zeros to three characters, so "7" becomes "007" and an empty value
        ' becomes "000".
        strRegLic = StrDup(3 - Len(strRegLic.Trim), "0") & strRegLic.Trim
        Try
            strNomSvrLoc = RegPrm.Servidor.Trim
        Catch ex As Exception
            strNomSvrLoc = ""
        End Try
        FileClose(1)
        Grabar_SvrLoc()
    End Sub

    Private Sub Grabar_SvrLoc()
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strSvrLoc, False)
            ' A no-op once strRegLic is already three characters, which the zero-padding above
            ' guarantees for values up to three long.
            strRegLic &= StrDup(3 - Len(strRegLic), " ")
            strNomSvrLoc &= StrDup(60 - Len(strNomSvrLoc), " ")
            strLinea = ""
            strLinea &= strRegLic
            strLinea &= strNomSvrLoc
            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub

    Private Sub Actualizar_LicSie()
        Try
            ' The record length comes from intLongReg and the record is read into the
            ' RegistroLicencia structure.
            FileOpen(1, strPathLicSie, OpenMode.Random, , , intLongReg)
            FileGet(1, strRegistroLicencia)
            strCveLic = strRegistroLicencia.Licencia
            strNomFis = strRegistroLicencia.NombreFiscal
            strCod = strRegistroLicencia.Codigo
            strCve = strRegistroLicencia.Clave
            strAutorizaciones = strRegistroLicencia.Autorizaciones
            ' Trims and right-pads with "0" to 50 characters, so "11" gains 48 zeros; a value over
            ' 50 makes StrDup throw, the Catch closes the file and it is left unrewritten.
            strAutorizaciones = strAutorizaciones.Trim & _
            StrDup(50 - Len(strAutorizaciones.Trim), "0")

            strStatusPrueba = strRegistroLicencia.StatusPrueba
            strStatusPrueba = strStatusPrueba.Trim & _
            StrDup(50 - Len(strStatusPrueba.Trim), "0")
            strFechaPrueba = strRegistroLicencia.FechaPrueba

            strNumAut = strRegistroLicencia.NumeroAut.Trim
            ' Left-pads to two digits, so "5" becomes "05".
            strNumAut = StrDup(2 - Len(strNumAut), "0") & strNumAut
            strNumSta = strRegistroLicencia.NumeroSta
            ' NumeroSta is not trimmed first, so any spaces count toward the two-character width.
            strNumSta = StrDup(2 - Len(strNumSta), "0") & strNumSta
            strRemAut = strRegistroLicencia.NumRemAut
            strRemAut = StrDup(3 - Len(strRemAut), "0") & strRemAut
            strLicAutPc = strRegistroLicencia.LicPc
            strValid = strRegistroLicencia.ValidBin
            strCnx = strRegistroLicencia.Cnx
            FileClose(1)
            Grabar_WinLic()
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    Private Sub Grabar_WinLic()
        Try
            Dim objEncriptado2
            Dim objStreamWriter As System.IO.StreamWriter
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicSie, False)

            ' Pads the fiscal name to its 80-character width before concatenation.
            strNomFis &= StrDup(80 - Len(strNomFis), " ")

            Dim strLinea As String = ""
            ' Fields are appended in the same order they were read from the record.
            strLinea &= strCveLic
            strLinea &= strNomFis
            strLinea &= strCod
            strLinea &= strCve
            strLinea &= strAutorizaciones
            strLinea &= strStatusPrueba
            strLinea &= strFechaPrueba
            strLinea &= strNumAut
            strLinea &= strNumSta
            strLinea &= strRemAut
            strLinea &= strLicAutPc
            strLinea &= strValid
            strLinea &= strCnx
            objEncriptado2 = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado2.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub

    Private Sub Actualizar_JalsanixLics()
        ' Runs first so files with the wrong name length are removed before the update loop below.
        Borrar_Keys_SinEstructura()
        Try
            strLicencia = strPathLicJalsanixLics & "\SS*.key"
            strLic = Dir(strLicencia, FileAttribute.Normal)

            ' Twelve characters fits names such as "SS000123.key"; only those are rewritten by
            ' Actualizar_LicSS.
            If Len(strLic) = 12 Then
                'clave valida
                strLicenciaSS = strPathLicJalsanixLics & "\" & strLic
                Actualizar_LicSS()
                Do
                    ' Dir without arguments continues the enumeration started above;
                    ' Actualizar_LicSS does not call Dir, so the sequence is not reset.
                    strLic = Dir()
                    If strLic = "" Then
                        Exit Do
                    End If
                    If Len(strLic) = 12 Then
                        strLicenciaSS = strPathLicJalsanixLics & "\" & strLic
                        Actualizar_LicSS()
                    Else
                        Try
                            Kill(strPathLicJalsanixLics & "\" & strLic)
                        Catch ex As Exception
                        End Try
                    End If
                Loop
            Else
                ' Also reached when no file matches: Dir returns an empty string, its length is 0,
                ' and the Kill on the bare folder path fails inside its own Try.
                Try
                    Kill(strPathLicJalsanixLics & "\" & strLic)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Walks every SS*.key in the license folder and deletes each one whose name is not exactly 12
    ''' characters, such as "SS12.key"; each delete failure is ignored individually.
    ''' </summary>
    Private Sub Borrar_Keys_SinEstructura()
        Try
            strLicencia = strPathLicJalsanixLics & "\SS*.key"
            strLic = Dir(strLicencia, FileAttribute.Normal)

            If Len(strLic) <> 12 Then
                Try
                    Kill(strPathLicJalsanixLics & "\" & strLic)
                Catch ex As Exception
                End Try
            End If
            Try
                Do
                    strLic = Dir()
                    If strLic = "" Then
                        Exit Do
                    End If
                    If Len(strLic) <> 12 Then
                        Try
                            Kill(strPathLicJalsanixLics & "\" & strLic)
                        Catch ex As Exception
                        End Try
                    End If
                Loop
            Catch ex As Exception
                Exit Sub
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing and padding as Actualizar_LicSie, applied to whichever file strLicenciaSS
    ''' currently names.
    ''' </summary>
    Private Sub Actualizar_LicSS()
        Try
            FileOpen(1, strLicenciaSS, OpenMode.Random, , , intLongReg)
            FileGet(1, strRegistroLicencia)
            strCveLic = strRegistroLicencia.Licencia
            strNomFis = strRegistroLicencia.NombreFiscal
            strCod = strRegistroLicencia.Codigo
            strCve = strRegistroLicencia.Clave
            strAutorizaciones = strRegistroLicencia.Autorizaciones
            strAutorizaciones = strAutorizaciones.Trim & _
            StrDup(50 - Len(strAutorizaciones.Trim), "0")

            strStatusPrueba = strRegistroLicencia.StatusPrueba
            strStatusPrueba = strStatusPrueba.Trim & _
            StrDup(50 - Len(strStatusPrueba.Trim), "0")
            strFechaPrueba = strRegistroLicencia.FechaPrueba

            strNumAut = strRegistroLicencia.NumeroAut.Trim
            strNumAut = StrDup(2 - Len(strNumAut), "0") & strNumAut
            strNumSta = strRegistroLicencia.NumeroSta
            strNumSta = StrDup(2 - Len(strNumSta), "0") & strNumSta
            strRemAut = strRegistroLicencia.NumRemAut
            strRemAut = StrDup(3 - Len(strRemAut), "0") & strRemAut
            strLicAutPc = strRegistroLicencia.LicPc
            strValid = strRegistroLicencia.ValidBin
            strCnx = strRegistroLicencia.Cnx
            FileClose(1)
            Grabar_LicSS()
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    Private Sub Grabar_LicSS()
        Try
            ' Overwrites the file named by strLicenciaSS, which Actualizar_JalsanixLics sets
            ' before each call.
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strLicenciaSS, False)

            strNomFis &= StrDup(80 - Len(strNomFis), " ")

            strLinea = ""

            strLinea &= strCveLic
            strLinea &= strNomFis
            strLinea &= strCod
            strLinea &= strCve
            strLinea &= strAutorizaciones
            strLinea &= strStatusPrueba
            strLinea &= strFechaPrueba
            strLinea &= strNumAut
            strLinea &= strNumSta
            strLinea &= strRemAut
            strLinea &= strLicAutPc
            strLinea &= strValid
            strLinea &= strCnx
            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub

    Private Sub Actualizar_Vvsft()
        ' Located under the program-files folder chosen in Actualizar_VersionSft, so strPF must be
        ' set before this runs.
        strPathVVsft = strPF & "\Grupo Cumbre\Administrador Cumbre\vvSft.dat"
        Try
            FileOpen(1, strPathVVsft, OpenMode.Random, , , Len(RegVVsft))
            FileGet(1, RegVVsft)
            strVector = RegVVsft.strLineaVvsft
            FileClose(1)
            ' The record's 602 characters are kept untrimmed in strVector for Grabar_Vvsft.
            bolErrorLicPc = False
            Grabar_Vvsft()
        Catch ex As Exception
            FileClose(1)
        End Try

    End Sub

    Private Sub Grabar_Vvsft()
        ' Recomputes the same path as Actualizar_Vvsft so the rewrite targets the file just read.
        strPathVVsft = strPF & "\Grupo Cumbre\Administrador Cumbre\vvSft.dat"
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathVVsft, False)

            strLinea = ""
            strLinea = strVector

            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub

    Private Sub Actualizar_Vsft()
        Try
            ' Opens whichever file strVerSft names; the caller sets it before each of the two
            ' calls.
            FileOpen(1, strVerSft, OpenMode.Random, , , 128)
            FileGet(1, strRegVer)
            ' Only the trimmed text of the 128-byte record is kept and rewritten.
            strVector = strRegVer.RegVer.Trim
            FileClose(1)
            bolErrorLicPc = False
            Grabar_Vsft()

        Catch ex As Exception
            ' Exit Sub inside Catch still runs the Finally block before leaving.
            Exit Sub
        Finally
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites the file at strVerSft with the encrypted strVector line that Actualizar_Vsft just
    ''' read.
    ''' </summary>
    Private Sub Grabar_Vsft()
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strVerSft, False)

            strLinea = ""
            strLinea = strVector

            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            objStreamWriter.Close()
        End Try
    End Sub
End Class
