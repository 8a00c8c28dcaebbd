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
