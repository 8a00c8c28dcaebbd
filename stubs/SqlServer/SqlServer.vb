' Stand-in for Microsoft SQL Server, for MineLio's BDSeg and BDAut on this machine. It listens on
' 127.0.0.1:1433 and speaks the part of TDS 7.4 that System.Data.SqlClient uses under Mono:
' pre-login (no encryption), login, SQL batches, RPC sp_executesql with its parameters, attention,
' and errors. Each database named at login is a SQLite file in the data folder, created from the
' schema <name>.sql of the schema folder; every statement is executed by SQLite, and its rows
' (as NVARCHAR) or its count are sent back.
'   mono SqlServerStandIn.exe <schema folder> <data folder>
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' Serves each TCP client on its own background thread: Atender reads whole TDS messages with
''' LeerMensaje, answers pre-login, and Login opens the SQLite file of the database the client
''' names. Each SQL batch or sp_executesql RPC is then run by Ejecutar on that connection. Replies
''' are built as token streams in memory and cut into packets by Enviar. objCandado serialises the
''' step that creates a file from its schema, so two sessions do not both build the same database.
''' </summary>
Module SqlServer
    Private strEsquemas As String
    Private strDatos As String
    Private ReadOnly bytColacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly objCandado As New Object

    Sub Main(ByVal args As String())
        strEsquemas = args(0)
        strDatos = args(1)
        Directory.CreateDirectory(strDatos)
        Dim lsnServidor As New TcpListener(IPAddress.Loopback, 1433)
        lsnServidor.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1:1433, data in " & strDatos)
        Do
            Dim cliCliente As TcpClient = lsnServidor.AcceptTcpClient()
            Dim thrSesion As New Thread(Sub() Atender(cliCliente))
            thrSesion.IsBackground = True
            thrSesion.Start()
        Loop
    End Sub

    ''' <summary>One client connection: pre-login, login, then requests until it closes.</summary>
    Private Sub Atender(ByVal cliCliente As TcpClient)
        Dim stmRed As NetworkStream = cliCliente.GetStream()
        Dim cnnBase As SqliteConnection = Nothing
        Try
            Do
                Dim intTipo As Integer
                Dim bytMensaje As Byte() = LeerMensaje(stmRed, intTipo)
                If bytMensaje Is Nothing Then Exit Do
                Select Case intTipo
                    Case &H12
                        EnviarPrelogin(stmRed)
                    Case &H10
                        cnnBase = Login(stmRed, bytMensaje)
                        If cnnBase Is Nothing Then Exit Do
                    Case &H1
                        Dim intInicio As Integer = BitConverter.ToInt32(bytMensaje, 0)
                        Dim strSql As String = Encoding.Unicode.GetString(bytMensaje, intInicio, bytMensaje.Length - intInicio)
                        Ejecutar(stmRed, cnnBase, strSql, New List(Of KeyValuePair(Of String, Object)), False)
                    Case &H3
                        Dim strSql As String = Nothing
                        Dim colParametros As List(Of KeyValuePair(Of String, Object)) = LeerRpc(bytMensaje, strSql)
                        Ejecutar(stmRed, cnnBase, strSql, colParametros, True)
                    Case &H6
                        Dim tokDone As New MemoryStream
                        EscribirDone(tokDone, &HFD, &H20, 0)
                        Enviar(stmRed, tokDone.ToArray())
                End Select
            Loop
        Catch ex As Exception
            Console.WriteLine("session ended: " & ex.Message)
        Finally
            If cnnBase IsNot Nothing Then cnnBase.Dispose()
            cliCliente.Close()
        End Try
    End Sub

    ''' <summary>Reads the packets of one message (up to the end-of-message status bit).</summary>
    Private Function LeerMensaje(ByVal stmRed As Stream, ByRef intTipo As Integer) As Byte()
        Dim msgDatos As New MemoryStream
        Do
            Dim bytCabecera As Byte() = LeerExacto(stmRed, 8)
            If bytCabecera Is Nothing Then Return Nothing
            intTipo = bytCabecera(0)
            Dim intLargo As Integer = bytCabecera(2) * 256 + bytCabecera(3)
            Dim bytCuerpo As Byte() = LeerExacto(stmRed, intLargo - 8)
            If bytCuerpo Is Nothing Then Return Nothing
            msgDatos.Write(bytCuerpo, 0, bytCuerpo.Length)
            If (bytCabecera(1) And 1) = 1 Then Return msgDatos.ToArray()
        Loop
    End Function

    Private Function LeerExacto(ByVal stmRed As Stream, ByVal intCuantos As Integer) As Byte()
        Dim bytDatos(intCuantos - 1) As Byte
        Dim intLeidos As Integer = 0
        While intLeidos < intCuantos
            Dim intN As Integer = stmRed.Read(bytDatos, intLeidos, intCuantos - intLeidos)
            If intN <= 0 Then Return Nothing
            intLeidos += intN
        End While
        Return bytDatos
    End Function

    ''' <summary>Sends a reply (packet type 4) in packets of at most 4096 bytes.</summary>
    Private Sub Enviar(ByVal stmRed As Stream, ByVal bytDatos As Byte())
        Dim intPos As Integer = 0
        Dim intPaquete As Integer = 1
        Do
            Dim intTrozo As Integer = Math.Min(4088, bytDatos.Length - intPos)
            Dim bolUltimo As Boolean = intPos + intTrozo >= bytDatos.Length
            Dim bytPaquete(intTrozo + 7) As Byte
            bytPaquete(0) = 4
            bytPaquete(1) = If(bolUltimo, CByte(1), CByte(0))
            bytPaquete(2) = CByte((intTrozo + 8) \ 256)
            bytPaquete(3) = CByte((intTrozo + 8) Mod 256)
            bytPaquete(6) = CByte(intPaquete Mod 256)
            Array.Copy(bytDatos, intPos, bytPaquete, 8, intTrozo)
            stmRed.Write(bytPaquete, 0, bytPaquete.Length)
            intPos += intTrozo
            intPaquete += 1
            If bolUltimo Then Exit Do
        Loop
    End Sub

    Private Sub EnviarPrelogin(ByVal stmRed As Stream)
        ' Options: version, encryption (2 = not supported), instance, thread id, MARS; then data.
        Dim bytOpciones As Byte() = {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
                                     15, 0, 7, &HD0, 0, 0, 2, 0, 0, 0, 0, 0, 0}
        Enviar(stmRed, bytOpciones)
    End Sub

    ''' <summary>LOGIN7: opens the database it names (BDAut, BDSeg), creating it from its schema.</summary>
    Private Function Login(ByVal stmRed As Stream, ByVal bytLogin As Byte()) As SqliteConnection
        ' Only the database name is taken from LOGIN7. The user name and password are never read,
        ' so any credentials log in, unlike SQL Server, which refuses a wrong login with error
        ' 18456.
        Dim intDesde As Integer = BitConverter.ToUInt16(bytLogin, 68)
        Dim intLargo As Integer = BitConverter.ToUInt16(bytLogin, 70)
        Dim strBase As String = Encoding.Unicode.GetString(bytLogin, intDesde, intLargo * 2)
        Dim strEsquema As String = Path.Combine(strEsquemas, strBase & ".sql")
        Dim tokRespuesta As New MemoryStream
        If strBase = "" OrElse Not File.Exists(strEsquema) Then
            EscribirError(tokRespuesta, 18456, "Cannot open database """ & strBase & """ requested by the login. The login failed.")
            EscribirDone(tokRespuesta, &HFD, 2, 0)
            Enviar(stmRed, tokRespuesta.ToArray())
            Return Nothing
        End If
        Dim strArchivo As String = Path.Combine(strDatos, strBase & ".db")
        Dim cnnBase As SqliteConnection
        SyncLock objCandado
            Dim bolNueva As Boolean = Not File.Exists(strArchivo)
            cnnBase = New SqliteConnection("Data Source=" & strArchivo)
            cnnBase.Open()
            If bolNueva Then
                Using cmdEsquema As New SqliteCommand(File.ReadAllText(strEsquema), cnnBase)
                    cmdEsquema.ExecuteNonQuery()
                End Using
            End If
        End SyncLock
        Dim envBase As New MemoryStream
        envBase.WriteByte(1) : EscribirBVarchar(envBase, strBase) : EscribirBVarchar(envBase, "master")
        EscribirToken(tokRespuesta, &HE3, envBase.ToArray())
        Dim envColacion As New MemoryStream
        envColacion.WriteByte(7) : envColacion.WriteByte(5) : envColacion.Write(bytColacion, 0, 5) : envColacion.WriteByte(0)
        EscribirToken(tokRespuesta, &HE3, envColacion.ToArray())
        Dim ackLogin As New MemoryStream
        ackLogin.WriteByte(1)
        ackLogin.Write({&H74, 0, 0, 4}, 0, 4)
        EscribirBVarchar(ackLogin, "Microsoft SQL Server")
        ackLogin.Write({15, 0, 7, &HD0}, 0, 4)
        EscribirToken(tokRespuesta, &HAD, ackLogin.ToArray())
        Dim envPaquete As New MemoryStream
        envPaquete.WriteByte(4) : EscribirBVarchar(envPaquete, "4096") : EscribirBVarchar(envPaquete, "4096")
        EscribirToken(tokRespuesta, &HE3, envPaquete.ToArray())
        EscribirDone(tokRespuesta, &HFD, 0, 0)
        Enviar(stmRed, tokRespuesta.ToArray())
        Return cnnBase
    End Function

    ''' <summary>RPC request: sp_executesql's statement and the values of its parameters.</summary>
    Private Function LeerRpc(ByVal bytRpc As Byte(), ByRef strSql As String) As List(Of KeyValuePair(Of String, Object))
        Dim rdrRpc As New BinaryReader(New MemoryStream(bytRpc))
        rdrRpc.ReadBytes(rdrRpc.ReadInt32() - 4)
        Dim intNombre As Integer = rdrRpc.ReadUInt16()
        If intNombre = &HFFFF Then rdrRpc.ReadUInt16() Else rdrRpc.ReadBytes(intNombre * 2)
        rdrRpc.ReadUInt16()
        Dim colParametros As New List(Of KeyValuePair(Of String, Object))
        Dim intIndice As Integer = 0
        While rdrRpc.BaseStream.Position < rdrRpc.BaseStream.Length
            Dim strNombre As String = Encoding.Unicode.GetString(rdrRpc.ReadBytes(rdrRpc.ReadByte() * 2))
            rdrRpc.ReadByte()
            Dim objValor As Object = LeerValor(rdrRpc)
            If intIndice = 0 Then
                strSql = CStr(objValor)
            ElseIf intIndice > 1 Then
                colParametros.Add(New KeyValuePair(Of String, Object)(strNombre, objValor))
            End If
            intIndice += 1
        End While
        Return colParametros
    End Function

    ''' <summary>A parameter's TYPE_INFO and value: the character and integer types SqlClient sends.</summary>
    Private Function LeerValor(ByVal rdrRpc As BinaryReader) As Object
        Dim intTipo As Integer = rdrRpc.ReadByte()
        Select Case intTipo
            Case &HE7, &HEF, &HA7, &HAF
                Dim intMaximo As Integer = rdrRpc.ReadUInt16()
                rdrRpc.ReadBytes(5)
                Dim encTexto As Encoding = If(intTipo = &HE7 OrElse intTipo = &HEF, Encoding.Unicode, Encoding.GetEncoding(1252))
                If intMaximo = &HFFFF Then
                    If rdrRpc.ReadUInt64() = UInt64.MaxValue Then Return DBNull.Value
                    Dim msgTexto As New MemoryStream
                    Do
                        Dim intTrozo As Integer = rdrRpc.ReadInt32()
                        If intTrozo = 0 Then Exit Do
                        msgTexto.Write(rdrRpc.ReadBytes(intTrozo), 0, intTrozo)
                    Loop
                    Return encTexto.GetString(msgTexto.ToArray())
                End If
                Dim intLargo As Integer = rdrRpc.ReadUInt16()
                If intLargo = &HFFFF Then Return DBNull.Value
                Return encTexto.GetString(rdrRpc.ReadBytes(intLargo))
            Case &H26
                rdrRpc.ReadByte()
                Select Case rdrRpc.ReadByte()
                    Case 0 : Return DBNull.Value
                    Case 1 : Return CLng(rdrRpc.ReadByte())
                    Case 2 : Return CLng(rdrRpc.ReadInt16())
                    Case 4 : Return CLng(rdrRpc.ReadInt32())
                    Case Else : Return rdrRpc.ReadInt64()
                End Select
            Case Else
                ' Any other parameter type, such as a date or a bit, throws here, and the catch in
                ' Atender then closes the connection, whereas SQL Server accepts those types.
                Throw New NotSupportedException("parameter type " & intTipo)
        End Select
    End Function

    ''' <summary>Runs one statement in SQLite and sends its rows, or its count, or its error.</summary>
    Private Sub Ejecutar(ByVal stmRed As Stream, ByVal cnnBase As SqliteConnection, ByVal strSql As String, ByVal colParametros As List(Of KeyValuePair(Of String, Object)), ByVal bolRpc As Boolean)
        Dim tokRespuesta As New MemoryStream
        Dim intFin As Integer = If(bolRpc, &HFF, &HFD)
        Dim lngCuenta As Long = 0
        Try
            Using cmdSql As New SqliteCommand(strSql, cnnBase)
                For Each prmValor As KeyValuePair(Of String, Object) In colParametros
                    cmdSql.Parameters.AddWithValue(prmValor.Key, prmValor.Value)
                Next
                Using rdrFilas As SqliteDataReader = cmdSql.ExecuteReader()
                    If rdrFilas.FieldCount > 0 Then
                        Dim colMeta As New MemoryStream
                        colMeta.WriteByte(&H81)
                        colMeta.Write(BitConverter.GetBytes(CUShort(rdrFilas.FieldCount)), 0, 2)
                        For intCol As Integer = 0 To rdrFilas.FieldCount - 1
                            ' Every column is described as NVARCHAR and every non-null value is
                            ' sent as its invariant-culture text, unlike SQL Server, which sends
                            ' each column's own type, so a client that reads a number or a date
                            ' gets a string.
                            colMeta.Write({0, 0, 0, 0, 1, 0, &HE7, &H40, &H1F}, 0, 9)
                            colMeta.Write(bytColacion, 0, 5)
                            EscribirBVarchar(colMeta, rdrFilas.GetName(intCol))
                        Next
                        Dim lngFilas As Long = 0
                        While rdrFilas.Read()
                            colMeta.WriteByte(&HD1)
                            For intCol As Integer = 0 To rdrFilas.FieldCount - 1
                                If rdrFilas.IsDBNull(intCol) Then
                                    colMeta.Write({&HFF, &HFF}, 0, 2)
                                Else
                                    Dim bytValor As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(rdrFilas.GetValue(intCol), Globalization.CultureInfo.InvariantCulture))
                                    colMeta.Write(BitConverter.GetBytes(CUShort(bytValor.Length)), 0, 2)
                                    colMeta.Write(bytValor, 0, bytValor.Length)
                                End If
                            Next
                            lngFilas += 1
                        End While
                        tokRespuesta.Write(colMeta.ToArray(), 0, CInt(colMeta.Length))
                        EscribirDone(tokRespuesta, intFin, &H10, lngFilas)
                    Else
                        lngCuenta = CLng(New SqliteCommand("SELECT changes()", cnnBase).ExecuteScalar())
                        EscribirDone(tokRespuesta, intFin, &H10, lngCuenta, &HC3)
                    End If
                End Using
            End Using
        Catch ex As Exception
            tokRespuesta = New MemoryStream
            ' Every failure is reported as error 50000 with SQLite's message, unlike SQL Server,
            ' which sends the number and text of its own error.
            EscribirError(tokRespuesta, 50000, ex.Message)
            EscribirDone(tokRespuesta, intFin, 2, 0)
        End Try
        If bolRpc Then
            tokRespuesta.WriteByte(&H79) : tokRespuesta.Write(BitConverter.GetBytes(0), 0, 4)
            EscribirDone(tokRespuesta, &HFE, 0, 0)
        End If
        Enviar(stmRed, tokRespuesta.ToArray())
    End Sub

    Private Sub EscribirToken(ByVal stmToken As Stream, ByVal intToken As Integer, ByVal bytDatos As Byte())
        stmToken.WriteByte(CByte(intToken))
        stmToken.Write(BitConverter.GetBytes(CUShort(bytDatos.Length)), 0, 2)
        stmToken.Write(bytDatos, 0, bytDatos.Length)
    End Sub

    Private Sub EscribirBVarchar(ByVal stmToken As Stream, ByVal strTexto As String)
        stmToken.WriteByte(CByte(strTexto.Length))
        stmToken.Write(Encoding.Unicode.GetBytes(strTexto), 0, strTexto.Length * 2)
    End Sub

    ''' <summary>DONE, DONEPROC or DONEINPROC; a count of a SELECT (command &HC1) is not taken as rows affected.</summary>
    Private Sub EscribirDone(ByVal stmToken As Stream, ByVal intToken As Integer, ByVal intEstado As Integer, ByVal lngFilas As Long, Optional ByVal intComando As Integer = &HC1)
        stmToken.WriteByte(CByte(intToken))
        stmToken.Write(BitConverter.GetBytes(CUShort(intEstado)), 0, 2)
        stmToken.Write(BitConverter.GetBytes(CUShort(intComando)), 0, 2)
        stmToken.Write(BitConverter.GetBytes(lngFilas), 0, 8)
    End Sub

    Private Sub EscribirError(ByVal stmToken As Stream, ByVal intNumero As Integer, ByVal strMensaje As String)
        Dim errDatos As New MemoryStream
        errDatos.Write(BitConverter.GetBytes(intNumero), 0, 4)
        errDatos.WriteByte(1) : errDatos.WriteByte(16)
        errDatos.Write(BitConverter.GetBytes(CUShort(strMensaje.Length)), 0, 2)
        errDatos.Write(Encoding.Unicode.GetBytes(strMensaje), 0, strMensaje.Length * 2)
        EscribirBVarchar(errDatos, "localhost")
        EscribirBVarchar(errDatos, "")
        errDatos.Write(BitConverter.GetBytes(1), 0, 4)
        EscribirToken(stmToken, &HAA, errDatos.ToArray())
    End Sub
End Module
