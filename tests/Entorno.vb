Imports System.Reflection

''' <summary>
''' The machine as the program sees it: drive "C:" is /C (the current folder), Program Files is
''' /C/Program Files. Each test starts from an empty /C and lays out the files it needs.
''' </summary>
Public Module Entorno
    Public Const Unidad As String = "/C"
    Public ReadOnly ProgramFiles As String = Unidad & "/Program Files"

    Private lngInicioLog As Long

    Public Sub Limpiar()
        Dim fiLog As New FileInfo(Path.Combine(Path.GetDirectoryName(Descargas), "descargas.log"))
        lngInicioLog = If(fiLog.Exists, fiLog.Length, 0)
        ' A dialog that an earlier test left open (Mono's DataGrid can throw out of ShowDialog).
        For Each frmAbierta As Form In Application.OpenForms.Cast(Of Form).ToList()
            frmAbierta.Dispose()
        Next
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

    ''' <summary>A fixture standing for another program of the suite (tests/Modulo, version 1.0.0.0).</summary>
    Public Function Programa(ByVal strRuta As String) As String
        Dim strArch As String = Escribir(strRuta, "")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modulo.exe"), strArch, True)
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

    ''' <summary>The paths the download server was asked for since Limpiar (its log, scripts/entorno.sh).</summary>
    Public Function Pedidos() As String
        Dim strLog As String = Path.Combine(Path.GetDirectoryName(Descargas), "descargas.log")
        Using stmLog As New FileStream(strLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            stmLog.Seek(lngInicioLog, SeekOrigin.Begin)
            Return New StreamReader(stmLog).ReadToEnd()
        End Using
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

    Public Function Consultar(ByVal strBase As String, ByVal strSentencia As String) As String
        Using cnnBase As New SqlClient.SqlConnection("Data Source=localhost,1433;User ID=sa;Password=x;Initial Catalog=" & strBase)
            cnnBase.Open()
            Return Convert.ToString(New SqlClient.SqlCommand(strSentencia, cnnBase).ExecuteScalar())
        End Using
    End Function

    Public Const CnnBDAut As String = "Data Source=localhost,1433;User ID=sa;Password=;Initial Catalog=BDAut"
    ' BDAut down: the stand-in refuses the login to a database it does not hold.
    Public Const CnnCaida As String = "Data Source=localhost,1433;User ID=sa;Password=;Initial Catalog=BDCaida"

    ''' <summary>
    ''' The main window as its Load leaves it past the licence gate (which, with no licence key, Load
    ''' itself never passes): licence 000001 on PC 123456, the connections and download server of this
    ''' machine, the authorisations, and the tables of modules, paths and buttons.
    ''' </summary>
    Public Function MenuTrasLicencia(Optional ByVal strCnnBDAut As String = CnnBDAut, Optional ByVal strAutorizaciones As String = Nothing) As frmSS_MenuPrincipal
        Dim frmMenu As New frmSS_MenuPrincipal
        mPathUrl = "http://localhost"
        mstrCnnBDAut = strCnnBDAut
        modstrCnnBDSEG = "Data Source=localhost,1433;User ID=sa;Password=;Initial Catalog=BDSeg"
        modSvrSql = "localhost,1433"
        modClaveLicencia = "000001" : mLicAutPc = "123456" : modLicPc = "123456"
        modNombreEmpresa = "EMPRESA DE PRUEBA"
        modActSft = "0"
        modAccBD = "010010"
        Asignar(frmMenu, "strPF", ProgramFiles)
        Asignar(frmMenu, "strCnnBDAut", strCnnBDAut)
        Asignar(frmMenu, "strClaveLicencia", modClaveLicencia)
        Asignar(frmMenu, "strAutorizaciones", If(strAutorizaciones, StrDup(50, "1")))
        For Each strPaso As String In {"Crea_controles", "Cargar_Sistemas", "Cargar_PathSistemas", "Activar_sistemas", "Carga_controles", "Leer_mMult"}
            Llamar(frmMenu, strPaso)
        Next
        Return frmMenu
    End Function

    ''' <summary>Raises a control's own Click, as a user's click does.</summary>
    Public Sub Pulsar(ByVal ctlControl As Object)
        ctlControl.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(ctlControl, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>The command lines the fixture programs were started with, waiting for the first.</summary>
    Public Function Ejecutados(Optional ByVal intEsperar As Integer = 5000) As String
        Dim strArch As String = Unidad & "/ejecutados.txt"
        Dim datHasta As Date = Now.AddMilliseconds(intEsperar)
        While Not File.Exists(strArch) AndAlso Now < datHasta
            Threading.Thread.Sleep(50)
        End While
        Threading.Thread.Sleep(100)
        Return If(File.Exists(strArch), File.ReadAllText(strArch), "")
    End Function

    Public Sub Utilerias()
        Programa("Program Files\Utilerias JALSANIX\Utilerias de Base de Datos SQL\SieIbd.exe")
        Programa("Program Files\Utilerias JALSANIX\Autorizar Licencia\SieKey.exe")
        Directory.CreateDirectory(Unidad & "/JalsanixDocs")
        Directory.CreateDirectory(Unidad & "/JalsanixLics")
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
