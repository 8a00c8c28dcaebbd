' Test fixture standing for the suite's other programs (modules, SieVer.exe, ...): copied under
' their names, it records the path it was started as and its arguments in /C/ejecutados.txt. Its
' file version is 1.0.0.0.
Module Modulo
    Sub Main(ByVal args As String())
        IO.File.AppendAllText("/C/ejecutados.txt", Reflection.Assembly.GetEntryAssembly().Location & " " & String.Join(" ", args) & vbLf)
    End Sub
End Module
