' Writes one of MineLio's encrypted settings files (ss.dat, WinLic\LicSvr.key, WinLic\LicPc.key)
' with the program's own EncDecMD5, for scripts/iniciar:  mono Ajustes.exe <file> <line>
Module Ajustes
    Sub Main(ByVal args As String())
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(args(0)))
        System.IO.File.WriteAllText(args(0), New MineLio.EncDecMD5().EncryptPassword(args(1)) & vbCrLf)
    End Sub
End Module
