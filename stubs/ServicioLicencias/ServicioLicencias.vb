' Stand-in for the licence service ("Servicio Jalsanix") that claseLeerLicMacAdr asks on port 9100.
' Like a service that holds no licence for this machine, it always refuses: it answers the number
' it received and lists no licence, so the program reports "Licencia no autorizada".
'   mono ServicioLicencias.exe
Imports System.Net
Imports System.Net.Sockets

Module ServicioLicencias
    Sub Main()
        Dim lsnServicio As New TcpListener(IPAddress.Loopback, 9100)
        lsnServicio.Start()
        Console.WriteLine("licence service stand-in on 127.0.0.1:9100 (refuses every licence)")
        Do
            Using cliCliente As TcpClient = lsnServicio.AcceptTcpClient()
                Try
                    Dim stmRed As NetworkStream = cliCliente.GetStream()
                    Dim bytNumero(63) As Byte
                    Dim intLeidos As Integer = stmRed.Read(bytNumero, 0, bytNumero.Length)
                    Dim bytRespuesta As Byte() = Encoding.ASCII.GetBytes(Encoding.ASCII.GetString(bytNumero, 0, intLeidos).Trim() & ";")
                    stmRed.Write(bytRespuesta, 0, bytRespuesta.Length)
                Catch ex As Exception
                    Console.WriteLine("request failed: " & ex.Message)
                End Try
            End Using
        Loop
    End Sub
End Module
