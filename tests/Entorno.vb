Imports System.Reflection

''' <summary>
''' The machine as the program sees it: drive "C:" is /C (the current folder), Program Files is
''' /C/Program Files. Each test starts from an empty /C and lays out the files it needs.
''' </summary>
Public Module Entorno
    Public Const Unidad As String = "/C"
    Public ReadOnly ProgramFiles As String = Unidad & "/Program Files"

    Public Sub Limpiar()
        Directory.SetCurrentDirectory(Unidad)
        Environment.SetEnvironmentVariable("processor_architecture", Nothing)
        Environment.SetEnvironmentVariable("programfiles", ProgramFiles)
        For Each strDir As String In Directory.GetDirectories(Unidad)
            Directory.Delete(strDir, True)
        Next
        For Each strArch As String In Directory.GetFiles(Unidad)
            File.Delete(strArch)
        Next
    End Sub

    ''' <summary>Writes a file under /C, creating its folder; backslashes in the name are folders.</summary>
    Public Function Escribir(ByVal strRuta As String, ByVal strTexto As String) As String
        Dim strArch As String = Path.Combine(Unidad, strRuta.Replace("\", "/").TrimStart("/"c))
        Directory.CreateDirectory(Path.GetDirectoryName(strArch))
        File.WriteAllText(strArch, strTexto)
        Return strArch
    End Function

    ''' <summary>A one-line file encrypted as the program writes its key and data files.</summary>
    Public Function EscribirCifrado(ByVal strRuta As String, ByVal strLinea As String) As String
        Return Escribir(strRuta, New EncDecMD5().EncryptPassword(strLinea) & vbCrLf)
    End Function

    ''' <summary>An executable fixture standing for another program of the suite.</summary>
    Public Function Programa(ByVal strRuta As String) As String
        Dim strArch As String = Escribir(strRuta, "#!/bin/sh" & vbLf & "echo ""$0 $@"" >> """ & Unidad & "/ejecutados.txt""" & vbLf)
        Process.Start("chmod", "+x """ & strArch & """").WaitForExit()
        Return strArch
    End Function

    ''' <summary>The folder the download server stand-in serves (scripts/entorno.sh).</summary>
    Public ReadOnly Descargas As String = If(Environment.GetEnvironmentVariable("MINELIO_DESCARGAS"), "/tmp/minelio/descargas")

    Public Function Publicar(ByVal strRuta As String, ByVal strTexto As String) As String
        Dim strArch As String = Path.Combine(Descargas, strRuta.TrimStart("/"c))
        Directory.CreateDirectory(Path.GetDirectoryName(strArch))
        File.WriteAllText(strArch, strTexto)
        Return strArch
    End Function

    ''' <summary>Runs a statement on a database of the SQL Server stand-in, as a test's own insert.</summary>
    Public Function Sql(ByVal strBase As String, ByVal strSentencia As String) As Integer
        Using cnnBase As New SqlClient.SqlConnection("Data Source=localhost,1433;User ID=sa;Password=x;Initial Catalog=" & strBase)
            cnnBase.Open()
            Return New SqlClient.SqlCommand(strSentencia, cnnBase).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Everything the start checks before the licence: utilities, key tool and documents, the
    ''' settings pointing at this machine, ss.dat on the download server (user and a validity date
    ''' in the past), the connection file and the PC licence file.
    ''' </summary>
    Public Sub Instalacion(Optional ByVal strServidor As String = "localhost,1433")
        ' Network access (010110): the licence service is asked on the server of the connection.
        Utilerias()
        Escribir("JalsanixDocs\SqlServer.txt", "localhost")
        Escribir("CumbreDocs\SqlServer.txt", "localhost")
        Directory.CreateDirectory(ProgramFiles & "/Utilerias Cumbre/Utilerias de Base de Datos SQL")
        Publicar("ss.dat", New EncDecMD5().EncryptPassword("USUARIO   CLAVE_DOC CLAVE_SFT CLAVE_UTI CLAVE_SQL BD        SRV       LIC       2020-01-01") & vbCrLf)
        EscribirCifrado("WinLic\LicSvr.key", strServidor.PadRight(50) & "password" & "010110")
        EscribirCifrado("WinLic\LicPc.key", "123456")
    End Sub

    Public Sub Utilerias()
        Programa("Program Files\Utilerias JALSANIX\Utilerias de Base de Datos SQL\SieIbd.exe")
        Programa("Program Files\Utilerias JALSANIX\Autorizar Licencia\SieKey.exe")
        Directory.CreateDirectory(Unidad & "/JalsanixDocs")
    End Sub

    Public Function Campo(ByVal objObjeto As Object, ByVal strNombre As String) As Object
        Return objObjeto.GetType().GetField(strNombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(objObjeto)
    End Function

    Public Sub Asignar(ByVal objObjeto As Object, ByVal strNombre As String, ByVal objValor As Object)
        objObjeto.GetType().GetField(strNombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(objObjeto, objValor)
    End Sub

    Public Sub Llamar(ByVal objObjeto As Object, ByVal strNombre As String)
        objObjeto.GetType().GetMethod(strNombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(objObjeto, Nothing)
    End Sub
End Module
