''' <summary>
''' Start check: the SQL utilities, the licence key tool and JalsanixDocs must be installed.
''' mBolValUtiKeyDoc is True when one is missing, after the user was told which.
''' </summary>
Public Class claseValidaUtiKeyDoc
    Public Sub ValidarUtiKeyDoc()
        Dim strPF As String = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        mBolValUtiKeyDoc = True
        If Not IO.File.Exists(strPF & "\Utilerias JALSANIX\Utilerias de Base de Datos SQL\SieIbd.exe") Then
            MessageBox.Show("No tiene instalado Utilerias de Base de Datos SQL.", "Utilerias no instaladas...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Not IO.File.Exists(strPF & "\Utilerias JALSANIX\Autorizar Licencia\SieKey.exe") Then
            MessageBox.Show("No tiene instalada la utileria Autoriza Licencia.", "Autoriza Licencia no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Not IO.Directory.Exists(Mid(CurDir(), 1, 2) & "\JalsanixDocs") Then
            MessageBox.Show("No tiene instalado JalsanixDocs.", "JalsanixDocs no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            mBolValUtiKeyDoc = False
        End If
    End Sub
End Class
