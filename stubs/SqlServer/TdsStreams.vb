' Stand-in for SQL Server: byte-level helpers to read TDS request payloads and to build
' TDS token streams (DONE, ERROR, ENVCHANGE, ...) as described in MS-TDS.
Imports System.IO
Imports System.Text

''' <summary>TDS constants used by this stand-in (MS-TDS section numbers in comments).</summary>
Public Module Tds
    ' Packet types (2.2.3.1.1)
    Public Const PacketSqlBatch As Byte = &H1
    Public Const PacketRpc As Byte = &H3
    Public Const PacketReply As Byte = &H4
    Public Const PacketAttention As Byte = &H6
    Public Const PacketLogin7 As Byte = &H10
    Public Const PacketPreLogin As Byte = &H12

    ' Packet status bits (2.2.3.1.2)
    Public Const StatusEndOfMessage As Byte = &H1

    ' Tokens (2.2.7)
    Public Const TokenReturnStatus As Byte = &H79
    Public Const TokenColMetadata As Byte = &H81
    Public Const TokenError As Byte = &HAA
    Public Const TokenLoginAck As Byte = &HAD
    Public Const TokenRow As Byte = &HD1
    Public Const TokenEnvChange As Byte = &HE3
    Public Const TokenDone As Byte = &HFD
    Public Const TokenDoneProc As Byte = &HFE
    Public Const TokenDoneInProc As Byte = &HFF

    ' DONE status bits (2.2.7.6)
    Public Const DoneFinal As UShort = &H0
    Public Const DoneMore As UShort = &H1
    Public Const DoneError As UShort = &H2
    Public Const DoneCount As UShort = &H10
    Public Const DoneAttention As UShort = &H20

    ' Data types (2.2.5.4)
    Public Const TypeBit As Byte = &H32
    Public Const TypeInt4 As Byte = &H38
    Public Const TypeFlt4 As Byte = &H3B
    Public Const TypeDateTime As Byte = &H3D
    Public Const TypeNText As Byte = &H63
    Public Const TypeBitN As Byte = &H68
    Public Const TypeFltN As Byte = &H6D
    Public Const TypeDateTimN As Byte = &H6F
    Public Const TypeIntN As Byte = &H26
    Public Const TypeNVarChar As Byte = &HE7

    ''' <summary>SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, flags 0xD0, sort id 52 (2.2.5.1.2).</summary>
    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly BaseDate As New DateTime(1900, 1, 1)

    ''' <summary>TDS DATETIME: days since 1900-01-01 and 1/300 seconds since midnight.</summary>
    Public Function DecodeDateTime(days As Integer, ticks300 As UInteger) As DateTime
        Return BaseDate.AddDays(days).AddTicks(CLng(Math.Round(ticks300 * (TimeSpan.TicksPerSecond / 300.0))))
    End Function

    Public Sub EncodeDateTime(value As DateTime, ByRef days As Integer, ByRef ticks300 As UInteger)
        days = (value.Date - BaseDate).Days
        Dim t As Long = CLng(Math.Round(value.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
        If t >= 300L * 86400 Then
            days += 1
            t = 0
        End If
        ticks300 = CUInt(t)
    End Sub
End Module

''' <summary>Reads little-endian values from a request payload.</summary>
Public Class PayloadReader
    Private ReadOnly data As Byte()
    Public Position As Integer

    Public Sub New(data As Byte(), Optional start As Integer = 0)
        Me.data = data
        Position = start
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return data.Length - Position
        End Get
    End Property

    Public Function ReadBytes(count As Integer) As Byte()
        If count < 0 OrElse count > Remaining Then Throw New InvalidDataException("TDS payload is shorter than expected")
        Dim result(count - 1) As Byte
        Array.Copy(data, Position, result, 0, count)
        Position += count
        Return result
    End Function

    Public Function ReadByte() As Byte
        Return ReadBytes(1)(0)
    End Function

    Public Function ReadUInt16() As UShort
        Return BitConverter.ToUInt16(ReadBytes(2), 0)
    End Function

    Public Function ReadInt32() As Integer
        Return BitConverter.ToInt32(ReadBytes(4), 0)
    End Function

    Public Function ReadUInt32() As UInteger
        Return BitConverter.ToUInt32(ReadBytes(4), 0)
    End Function

    Public Function ReadUInt64() As ULong
        Return BitConverter.ToUInt64(ReadBytes(8), 0)
    End Function

    Public Function ReadUnicode(chars As Integer) As String
        Return Encoding.Unicode.GetString(ReadBytes(chars * 2))
    End Function

    ''' <summary>B_VARCHAR: a byte with the length in characters, then UCS-2 text.</summary>
    Public Function ReadBVarChar() As String
        Return ReadUnicode(ReadByte())
    End Function

    ''' <summary>Skips ALL_HEADERS (2.2.5.3) at the start of a SQL batch or RPC request.</summary>
    Public Sub SkipAllHeaders()
        If Remaining < 4 Then Return
        Dim total As UInteger = BitConverter.ToUInt32(data, Position)
        ' Without ALL_HEADERS the first bytes are text, which reads as a much larger number.
        If total >= 4 AndAlso total <= CUInt(Remaining) Then Position += CInt(total)
    End Sub
End Class

''' <summary>Builds a TDS token stream in memory.</summary>
Public Class TokenWriter
    Private ReadOnly buffer As New MemoryStream()

    Public Function ToArray() As Byte()
        Return buffer.ToArray()
    End Function

    Public Sub WriteBytes(bytes As Byte())
        buffer.Write(bytes, 0, bytes.Length)
    End Sub

    Public Sub WriteByte(value As Byte)
        buffer.WriteByte(value)
    End Sub

    Public Sub WriteUInt16(value As UShort)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Public Sub WriteInt32(value As Integer)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Public Sub WriteUInt32(value As UInteger)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Public Sub WriteInt64(value As Long)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Public Sub WriteBVarChar(text As String)
        WriteByte(CByte(text.Length))
        WriteBytes(Encoding.Unicode.GetBytes(text))
    End Sub

    Public Sub WriteUsVarChar(text As String)
        WriteUInt16(CUShort(text.Length))
        WriteBytes(Encoding.Unicode.GetBytes(text))
    End Sub

    ''' <summary>DONE, DONEPROC or DONEINPROC (2.2.7.6-8); the row count is 8 bytes since TDS 7.2.</summary>
    Public Sub WriteDone(token As Byte, status As UShort, curCmd As UShort, rowCount As Long)
        WriteByte(token)
        WriteUInt16(status)
        WriteUInt16(curCmd)
        WriteInt64(rowCount)
    End Sub

    ''' <summary>ERROR (2.2.7.10) with severity (class) 16.</summary>
    Public Sub WriteError(number As Integer, message As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim body As New TokenWriter()
        body.WriteInt32(number)
        body.WriteByte(1)                 ' state
        body.WriteByte(16)                ' class: user error, the client throws SqlException
        body.WriteUsVarChar(message)
        body.WriteBVarChar("")            ' server name
        body.WriteBVarChar("")            ' procedure name
        body.WriteInt32(1)                ' line number
        WriteWithLength(TokenError, body.ToArray())
    End Sub

    ''' <summary>ENVCHANGE (2.2.7.9) whose new and old values are B_VARCHAR text.</summary>
    Public Sub WriteEnvChange(type As Byte, newValue As String, oldValue As String)
        Dim body As New TokenWriter()
        body.WriteByte(type)
        body.WriteBVarChar(newValue)
        body.WriteBVarChar(oldValue)
        WriteWithLength(TokenEnvChange, body.ToArray())
    End Sub

    ''' <summary>ENVCHANGE type 7: the SQL collation, as B_VARBYTE new value and an empty old value.</summary>
    Public Sub WriteCollationEnvChange()
        Dim body As New TokenWriter()
        body.WriteByte(7)
        body.WriteByte(CByte(Collation.Length))
        body.WriteBytes(Collation)
        body.WriteByte(0)
        WriteWithLength(TokenEnvChange, body.ToArray())
    End Sub

    ''' <summary>LOGINACK (2.2.7.14); tdsVersion is written high byte first, as the spec asks.</summary>
    Public Sub WriteLoginAck(tdsVersion As UInteger)
        Dim body As New TokenWriter()
        body.WriteByte(1)                 ' interface: SQL_TSQL
        body.WriteByte(CByte(tdsVersion >> 24))
        body.WriteByte(CByte((tdsVersion >> 16) And &HFF))
        body.WriteByte(CByte((tdsVersion >> 8) And &HFF))
        body.WriteByte(CByte(tdsVersion And &HFF))
        body.WriteBVarChar("SQL Server stand-in (SQLite)")
        body.WriteBytes(New Byte() {16, 0, 0, 1})  ' program version 16.0.0.1
        WriteWithLength(TokenLoginAck, body.ToArray())
    End Sub

    Private Sub WriteWithLength(token As Byte, body As Byte())
        WriteByte(token)
        WriteUInt16(CUShort(body.Length))
        WriteBytes(body)
    End Sub
End Class
