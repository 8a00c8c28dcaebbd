Option Strict Off
Option Explicit On
Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Public Class claseLeerLicMacAdr
    ReadOnly ranNum As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create() ' generador de numeros aleatorios
    Private intNumEnv As Integer
    Private intNumRec As Integer
    Private intLic As Integer
    Private intK As Integer
    Private strServ As String
    Private path As String
    Private strSta As String
    Private strLic As String
    Private strTabla(31) As String
    Private strPuerto As String = "9100"
    ''' <summary>
    ''' Clears the previous result, then queries the local host when modCnx is 0 or 2, or
    ''' modNomSvrSql when it is 1. Any other value leaves both results empty.
    ''' </summary>
    Public Sub Leer_LicenciaMac()
        mLicPc = ""
        mMsgLic = ""
        Tablas()
        Select Case modCnx
            Case CStr(0), CStr(2)
                strServ = Dns.GetHostName()
                callservice()
            Case CStr(1)
                strServ = modNomSvrSql
                callservice()
        End Select
    End Sub
    Public Sub callservice()
        Dim host As IPHostEntry
        Dim client As TcpClient
        Dim streamDatosServer As NetworkStream
        Dim bytesSend As Byte()
        Dim strBufferRec As String
        Dim bytesRec As Byte()
        Try
            client = New TcpClient
            host = Dns.GetHostEntry(strServ)

            Dim strIPAddress As String = ""
            Dim ip As System.Net.IPAddress
            ' Only the first IPv4 address is used. If there is none, Connect throws, and the
            ' caller sees the not-available message.
            For Each ip In host.AddressList
                If ip.AddressFamily = AddressFamily.InterNetwork Then
                    Dim strHostAddress As String = ip.ToString()
                    strIPAddress = strHostAddress
                    Exit For
                End If
            Next
            client.Connect(strIPAddress, strPuerto)
            streamDatosServer = client.GetStream()
            If streamDatosServer.CanWrite And streamDatosServer.CanRead Then
                Dim bytesRnd(3) As Byte
                ranNum.GetBytes(bytesRnd)
                ' Four random bytes, reduced modulo 999999999 to the range 0 to 999999998, always
                ' fit in an Integer. The service is expected to echo this number back.
                intNumEnv = CInt(BitConverter.ToUInt32(bytesRnd, 0) Mod 999999999UI)
                bytesSend = Encoding.ASCII.GetBytes(CStr(intNumEnv))
                streamDatosServer.Write(bytesSend, 0, bytesSend.Length)
                ' VB array bounds are inclusive, so the buffer holds ReceiveBufferSize + 1 bytes.
                ' One Read fills it and the whole buffer is decoded as ASCII.
                bytesRec = New Byte(client.ReceiveBufferSize) {}
                streamDatosServer.Read(bytesRec, 0, CInt(client.ReceiveBufferSize))
                strBufferRec = Encoding.ASCII.GetString(bytesRec)
                strSta = strBufferRec
                strmac()
            Else
                If streamDatosServer.CanRead = False Then
                    mMsgLic = "No puede grabar en el stream"
                ElseIf streamDatosServer.CanWrite = False Then
                    mMsgLic = "No puede leer del stream"
                End If
            End If
            client.Close()
        Catch excepcion As Exception
            mMsgLic = "Servicio Jalsanix no disponible"
        End Try
    End Sub
    ''' <summary>
    ''' The reply is split on semicolons. If a field 0 that isn't numeric makes CInt throw,
    ''' callservice's Catch reports the service as not available.
    ''' </summary>
    Public Sub strmac()
        Dim strData As String = strSta
        Dim strNumRec() As String
        Dim strOneData As String
        strNumRec = strData.Split(";"c)
        intNumRec = CInt(strNumRec(0))
        If strNumRec(0) = intNumEnv Then
            intLic = 0
            ' Only 24-character fields are checked, and their last six characters (19 to 24) must
            ' equal mLicAutPc. The first match sets mLicPc.
            For Each strOneData In strNumRec
                strLic = strOneData
                If Len(strLic) = 24 Then
                    strLic = Mid$(strOneData, 19, 6)
                    If strLic = mLicAutPc Then
                        mLicPc = strLic
                        mMsgLic = ""
                        Exit Sub
                    End If
                End If
            Next
            mMsgLic = "Licencia no autorizada"
        Else
            ' A reply whose first field is 123456789 instead of the echo gets its own message. Any
            ' other mismatch asks for the service to be installed.
            If intNumRec = "123456789" Then
                mMsgLic = "Lectura de licencia no autorizada"
            Else
                mMsgLic = "Instalar Servicio Jalsanix"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a sequence starting at 87 with a step of 57, stored as text: entry 1 is 144 and entry
    ''' 31 is 87 + 31 × 57 = 1854.
    ''' </summary>
    Public Sub Tablas()
        strTabla(0) = 87
        For intK As Integer = 1 To 31
            strTabla(intK) = strTabla(intK - 1) + 57
        Next intK
    End Sub
End Class
