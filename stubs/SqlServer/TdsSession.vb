' Stand-in for SQL Server: one client connection. Reads TDS messages (PRELOGIN, LOGIN7,
' SQL batch, RPC sp_executesql, attention) and answers them, running the SQL through SqlRunner.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly dataFolder As String
    Private packetSize As Integer = 4096
    Private packetId As Byte = 1
    Private runner As SqlRunner

    Public Sub New(client As TcpClient, dataFolder As String)
        Me.client = client
        Me.stream = client.GetStream()
        Me.dataFolder = dataFolder
    End Sub

    Public Sub Run()
        Dim remote As String = client.Client.RemoteEndPoint.ToString()
        Try
            Do
                Dim messageType As Byte
                Dim payload As Byte() = ReadMessage(messageType)
                If payload Is Nothing Then Exit Do

                Select Case messageType
                    Case PacketPreLogin
                        SendMessage(PreLoginReply())
                    Case PacketLogin7
                        SendMessage(Login(payload))
                    Case PacketSqlBatch
                        SendMessage(SqlBatch(payload))
                    Case PacketRpc
                        SendMessage(Rpc(payload))
                    Case PacketAttention
                        ' Requests are answered completely before the next one is read, so an
                        ' attention only needs its acknowledgement.
                        Dim w As New TokenWriter()
                        w.WriteDone(TokenDone, DoneAttention, 0, 0)
                        SendMessage(w.ToArray())
                    Case Else
                        Console.WriteLine($"{remote}: unsupported TDS message type {messageType}, closing")
                        Exit Do
                End Select
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException
            ' The client went away.
        Catch ex As Exception
            Console.WriteLine($"{remote}: {ex}")
        Finally
            If runner IsNot Nothing Then runner.Dispose()
            client.Close()
        End Try
    End Sub

#Region "Packets"
    ''' <summary>
    ''' Reads packets up to the one with the end-of-message bit and returns their joined data.
    ''' Returns Nothing when the client closed the connection. The reset-connection bits of the
    ''' status byte (sent by the pool when it reuses a connection) are ignored.
    ''' </summary>
    Private Function ReadMessage(ByRef messageType As Byte) As Byte()
        Dim message As New MemoryStream()
        Do
            Dim header(7) As Byte
            If Not ReadExactly(header, 8) Then Return Nothing
            messageType = header(0)
            Dim status As Byte = header(1)
            Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
            If length < 8 Then Throw New InvalidDataException("Bad TDS packet length")
            Dim body(length - 9) As Byte
            If Not ReadExactly(body, length - 8) Then Return Nothing
            message.Write(body, 0, body.Length)
            If (status And StatusEndOfMessage) <> 0 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(buffer As Byte(), count As Integer) As Boolean
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n = 0 Then Return False
            done += n
        End While
        Return True
    End Function

    ''' <summary>Sends a reply (type 4) split into packets no larger than the packet size.</summary>
    Private Sub SendMessage(payload As Byte())
        Dim chunk As Integer = packetSize - 8
        Dim offset As Integer = 0
        Do
            Dim size As Integer = Math.Min(chunk, payload.Length - offset)
            Dim last As Boolean = offset + size >= payload.Length
            Dim packet(size + 7) As Byte
            packet(0) = PacketReply
            packet(1) = If(last, StatusEndOfMessage, CByte(0))
            packet(2) = CByte((size + 8) >> 8)
            packet(3) = CByte((size + 8) And &HFF)
            packet(6) = packetId
            packetId = CByte((packetId + 1) Mod 256)
            Array.Copy(payload, offset, packet, 8, size)
            stream.Write(packet, 0, packet.Length)
            offset += size
            If last Then Exit Do
        Loop
    End Sub
#End Region

#Region "PRELOGIN and LOGIN7"
    ''' <summary>
    ''' PRELOGIN reply (2.2.6.5): VERSION, ENCRYPTION = ENCRYPT_NOT_SUP (no TLS at all),
    ''' INSTOPT = 0 (instance matches), MARS = 0.
    ''' </summary>
    Private Function PreLoginReply() As Byte()
        Dim options As New List(Of (Token As Byte, Data As Byte()))
        options.Add((0, New Byte() {16, 0, 0, 1, 0, 0}))   ' VERSION 16.0.0.1, sub-build 0
        options.Add((1, New Byte() {2}))                    ' ENCRYPTION: ENCRYPT_NOT_SUP
        options.Add((2, New Byte() {0}))                    ' INSTOPT
        options.Add((4, New Byte() {0}))                    ' MARS off

        Dim w As New TokenWriter()
        Dim offset As Integer = options.Count * 5 + 1
        For Each opt In options
            w.WriteByte(opt.Token)
            w.WriteByte(CByte(offset >> 8)) : w.WriteByte(CByte(offset And &HFF))
            w.WriteByte(CByte(opt.Data.Length >> 8)) : w.WriteByte(CByte(opt.Data.Length And &HFF))
            offset += opt.Data.Length
        Next
        w.WriteByte(&HFF)
        For Each opt In options
            w.WriteBytes(opt.Data)
        Next
        Return w.ToArray()
    End Function

    ''' <summary>
    ''' LOGIN7 (2.2.6.4): any user and password is accepted; the database name picks the
    ''' SQLite file. Replies ENVCHANGE database, collation, LOGINACK, ENVCHANGE packet size, DONE.
    ''' </summary>
    Private Function Login(payload As Byte()) As Byte()
        Dim r As New PayloadReader(payload)
        r.Position = 4
        Dim tdsVersion As UInteger = r.ReadUInt32()
        Dim requestedPacketSize As Integer = r.ReadInt32()

        r.Position = 40
        Dim userOffset As Integer = r.ReadUInt16(), userLength As Integer = r.ReadUInt16()
        r.Position = 68
        Dim databaseOffset As Integer = r.ReadUInt16(), databaseLength As Integer = r.ReadUInt16()

        Dim database As String = New PayloadReader(payload, databaseOffset).ReadUnicode(databaseLength)
        Dim user As String = New PayloadReader(payload, userOffset).ReadUnicode(userLength)
        If database = "" Then database = "master"
        For Each c As Char In Path.GetInvalidFileNameChars()
            database = database.Replace(c, "_"c)
        Next

        runner = New SqlRunner(Path.Combine(dataFolder, database & ".sqlite"))
        If requestedPacketSize >= 512 AndAlso requestedPacketSize <= 32767 Then packetSize = requestedPacketSize
        Console.WriteLine($"{client.Client.RemoteEndPoint}: login user '{user}', database '{database}', TDS 0x{tdsVersion:X8}, packet size {packetSize}")

        Dim w As New TokenWriter()
        w.WriteEnvChange(1, database, "master")
        w.WriteCollationEnvChange()
        w.WriteLoginAck(tdsVersion)
        w.WriteEnvChange(4, packetSize.ToString(), "4096")
        w.WriteDone(TokenDone, DoneFinal, 0, 0)
        Return w.ToArray()
    End Function
#End Region

#Region "SQL batch and RPC"
    ''' <summary>SQL batch (2.2.6.7): ALL_HEADERS, then the UCS-2 text of the batch.</summary>
    Private Function SqlBatch(payload As Byte()) As Byte()
        Dim r As New PayloadReader(payload)
        r.SkipAllHeaders()
        Dim text As String = Encoding.Unicode.GetString(payload, r.Position, r.Remaining)
        Dim w As New TokenWriter()
        runner.Execute(text, New Dictionary(Of String, Object)(), w, TokenDone, lastIsFinal:=True)
        Return w.ToArray()
    End Function

    ''' <summary>
    ''' RPC (2.2.6.6) for sp_executesql only: the first parameter is the statement, the second
    ''' the parameter declarations (ignored), the rest are the named values.
    ''' </summary>
    Private Function Rpc(payload As Byte()) As Byte()
        Dim r As New PayloadReader(payload)
        r.SkipAllHeaders()
        Dim nameLength As UShort = r.ReadUInt16()
        Dim procName As String
        If nameLength = &HFFFF Then
            Dim procId As UShort = r.ReadUInt16()
            procName = If(procId = 10, "sp_executesql", "#" & procId.ToString())
        Else
            procName = r.ReadUnicode(nameLength)
        End If
        r.ReadUInt16() ' option flags

        Dim w As New TokenWriter()
        Dim shortName As String = procName.Substring(procName.LastIndexOf("."c) + 1)
        If Not String.Equals(shortName, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            w.WriteError(2812, $"Could not find stored procedure '{procName}'.")
            w.WriteDone(TokenDoneProc, DoneError, 0, 0)
            Return w.ToArray()
        End If

        Dim values As New List(Of (Name As String, Value As Object))
        While r.Remaining > 0
            Dim name As String = r.ReadBVarChar()
            ' The status flags, including the by-reference (output) bit, are dropped, so no
            ' RETURNVALUE token is ever sent back for an output parameter, unlike SQL Server,
            ' which returns the value of each output parameter after the procedure ends.
            r.ReadByte() ' status flags (by-reference etc.)
            values.Add((name, ReadParameterValue(r)))
        End While

        Dim statement As String = If(values.Count > 0, TryCast(values(0).Value, String), Nothing)
        If statement Is Nothing Then
            w.WriteError(201, "Procedure 'sp_executesql' expects parameter '@statement'.")
            w.WriteDone(TokenDoneProc, DoneError, 0, 0)
            Return w.ToArray()
        End If

        Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        ' The declarations in the second parameter are not checked against the values, so each
        ' value keeps the type it was sent with, whereas SQL Server converts it to the declared
        ' type and rejects values that do not match.
        For i As Integer = 2 To values.Count - 1
            parameters(values(i).Name) = values(i).Value
        Next

        Dim ok As Boolean = runner.Execute(statement, parameters, w, TokenDoneInProc, lastIsFinal:=False)
        If ok Then w.WriteByte(TokenReturnStatus) : w.WriteInt32(0)
        w.WriteDone(TokenDoneProc, If(ok, DoneFinal, DoneError), 0, 0)
        Return w.ToArray()
    End Function

    ''' <summary>
    ''' Reads TYPE_INFO and the value of one RPC parameter (2.2.5.5, 2.2.6.6). Returns DBNull
    ''' for NULL, else Integer, Single, Double, DateTime, Boolean or String.
    ''' </summary>
    Private Shared Function ReadParameterValue(r As PayloadReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case TypeInt4
                Return r.ReadInt32()
            Case TypeDateTime
                Return ReadDateTime(r)
            Case TypeIntN, TypeFltN, TypeDateTimN, TypeBitN
                r.ReadByte() ' maximum length
                Dim length As Byte = r.ReadByte()
                If length = 0 Then Return DBNull.Value
                Select Case type
                    Case TypeIntN
                        Select Case length
                            Case 1 : Return CInt(r.ReadByte())
                            Case 2 : Return CInt(BitConverter.ToInt16(r.ReadBytes(2), 0))
                            Case 4 : Return r.ReadInt32()
                            Case Else : Return BitConverter.ToInt64(r.ReadBytes(8), 0)
                        End Select
                    Case TypeFltN
                        If length = 4 Then Return BitConverter.ToSingle(r.ReadBytes(4), 0)
                        Return BitConverter.ToDouble(r.ReadBytes(8), 0)
                    Case TypeDateTimN
                        If length <> 8 Then Throw New NotSupportedException("smalldatetime parameters are not supported")
                        Return ReadDateTime(r)
                    Case Else
                        Return r.ReadByte() <> 0
                End Select
            Case TypeNVarChar
                Dim maxLength As UShort = r.ReadUInt16()
                r.ReadBytes(5) ' collation
                If maxLength = &HFFFF Then Return ReadPlpString(r)
                Dim length As UShort = r.ReadUInt16()
                If length = &HFFFF Then Return DBNull.Value
                Return Encoding.Unicode.GetString(r.ReadBytes(length))
            Case TypeNText
                r.ReadInt32() ' maximum length
                r.ReadBytes(5) ' collation
                Dim length As Integer = r.ReadInt32()
                If length = -1 Then Return DBNull.Value
                Return Encoding.Unicode.GetString(r.ReadBytes(length))
            Case Else
                ' An unknown parameter type throws, and the catch in Run ends the session without
                ' any reply, where SQL Server would accept the type or answer with an ERROR token.
                Throw New NotSupportedException($"RPC parameter type 0x{type:X2} is not supported")
        End Select
    End Function

    Private Shared Function ReadDateTime(r As PayloadReader) As DateTime
        Dim days As Integer = r.ReadInt32()
        Dim ticks300 As UInteger = r.ReadUInt32()
        Return DecodeDateTime(days, ticks300)
    End Function

    ''' <summary>PLP value (2.2.5.2.3): total length, then chunks each with a 4-byte length, ending with 0.</summary>
    Private Shared Function ReadPlpString(r As PayloadReader) As Object
        Dim total As ULong = r.ReadUInt64()
        If total = &HFFFFFFFFFFFFFFFFUL Then Return DBNull.Value
        Dim bytes As New MemoryStream()
        Do
            Dim chunk As UInteger = r.ReadUInt32()
            If chunk = 0 Then Exit Do
            bytes.Write(r.ReadBytes(CInt(chunk)), 0, CInt(chunk))
        Loop
        Return Encoding.Unicode.GetString(bytes.ToArray())
    End Function
#End Region
End Class
