' Stand-in for SQL Server: runs T-SQL batches on one SQLite database file and writes the
' results as TDS tokens (COLMETADATA, ROW, DONE, ERROR). Column types and nullability come
' from the SQLite schema; nothing is canned.
Imports System.Data
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Class SqlRunner
    Implements IDisposable

    ''' <summary>Format of DATETIME values kept as text in SQLite.</summary>
    Public Const DateTimeFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    ' CurCmd values of DONE tokens for the statements that report a row count.
    Private Const CmdSelect As UShort = &HC1
    Private Const CmdInsert As UShort = &HC3
    Private Const CmdDelete As UShort = &HC4
    Private Const CmdUpdate As UShort = &HC5

    ''' <summary>The SQL Server types this stand-in returns, with how they go on the wire.</summary>
    Private Enum ColumnKind
        Int         ' INTN 4 (INT4 when NOT NULL)
        Real        ' FLTN 4 (FLT4 when NOT NULL)
        Float       ' FLTN 8 (only for untyped expression results)
        DateTime    ' DATETIMN 8 (DATETIME when NOT NULL)
        Bit         ' BITN 1 (BIT when NOT NULL)
        NVarChar    ' NVARCHAR(n) with a collation
    End Enum

    Private Class ResultColumn
        Public Name As String
        Public Kind As ColumnKind
        Public Length As Integer    ' characters, for NVARCHAR
        Public Nullable As Boolean
    End Class

    Private ReadOnly connection As SqliteConnection

    Public Sub New(databaseFile As String)
        connection = New SqliteConnection("Data Source=" & databaseFile)
        connection.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        connection.Dispose()
    End Sub

    ''' <summary>
    ''' Runs every statement of a batch. Each statement ends with a DONE (or DONEINPROC) token
    ''' carrying DONE_MORE, except the last one when lastIsFinal is set. The first failing
    ''' statement writes ERROR and a DONE with DONE_ERROR and stops the batch; returns False then.
    ''' </summary>
    Public Function Execute(batch As String, parameters As Dictionary(Of String, Object), w As TokenWriter, doneToken As Byte, lastIsFinal As Boolean) As Boolean
        Dim statements As List(Of String) = PrepareStatements(batch)
        If statements.Count = 0 Then
            w.WriteDone(doneToken, If(lastIsFinal, DoneFinal, DoneMore), 0, 0)
            Return True
        End If

        For i As Integer = 0 To statements.Count - 1
            Dim more As UShort = If(i < statements.Count - 1 OrElse Not lastIsFinal, DoneMore, DoneFinal)
            ' Each statement is written to its own buffer, so a failure half way through a
            ' result set leaves no partial tokens behind.
            Dim statementTokens As New TokenWriter()
            Try
                RunStatement(statements(i), parameters, statementTokens, doneToken, more)
            Catch ex As Exception
                Console.WriteLine($"Statement failed: {statements(i)}{Environment.NewLine}  {ex.Message}")
                w.WriteError(50000, ex.Message)
                w.WriteDone(doneToken, DoneError Or If(lastIsFinal, DoneFinal, DoneMore), 0, 0)
                Return False
            End Try
            w.WriteBytes(statementTokens.ToArray())
        Next
        Return True
    End Function

#Region "T-SQL to SQLite"
    ''' <summary>
    ''' Splits the batch on ';' outside quotes and brackets, drops SET statements, and removes
    ''' what SQLite lacks: the [dbo]. prefix and the word CLUSTERED.
    ''' </summary>
    Private Shared Function PrepareStatements(batch As String) As List(Of String)
        Dim result As New List(Of String)
        For Each part As String In SplitBatch(batch)
            ' SqlClient appends " SET NO_BROWSETABLE OFF;" to KeyInfo commands without a ';'
            ' before it, so a SET option at the end of a statement is cut off as well.
            Dim statement As String = Regex.Replace(part, "\sSET\s+\w+(\s*,\s*\w+)*\s+(ON|OFF)\s*$", "", RegexOptions.IgnoreCase).Trim()
            If statement = "" Then Continue For
            If Regex.IsMatch(statement, "^SET\s", RegexOptions.IgnoreCase) Then Continue For
            statement = Regex.Replace(statement, "\[dbo\]\.|\bdbo\.", "", RegexOptions.IgnoreCase)
            statement = Regex.Replace(statement, "\bCLUSTERED\b", "", RegexOptions.IgnoreCase)
            result.Add(statement)
        Next
        Return result
    End Function

    Private Shared Function SplitBatch(batch As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim current As New StringBuilder()
        Dim closing As Char = ControlChars.NullChar   ' what ends the quote or bracket we are in
        For Each c As Char In batch
            If closing <> ControlChars.NullChar Then
                ' A doubled quote (or ]]) simply closes and reopens, which gives the same result.
                If c = closing Then closing = ControlChars.NullChar
            ElseIf c = "'"c OrElse c = """"c Then
                closing = c
            ElseIf c = "["c Then
                closing = "]"c
            ElseIf c = ";"c Then
                parts.Add(current.ToString())
                current.Clear()
                Continue For
            End If
            current.Append(c)
        Next
        parts.Add(current.ToString())
        Return parts
    End Function
#End Region

#Region "Running one statement"
    Private Sub RunStatement(statement As String, parameters As Dictionary(Of String, Object), w As TokenWriter, doneToken As Byte, more As UShort)
        Using command As SqliteCommand = connection.CreateCommand()
            command.CommandText = statement
            For Each p In parameters
                ' Only the parameters that the statement names are bound.
                If Regex.IsMatch(statement, Regex.Escape(p.Key) & "(?![\w@$#])", RegexOptions.IgnoreCase) Then
                    command.Parameters.AddWithValue(p.Key, ToSqliteValue(p.Value))
                End If
            Next

            Using reader As SqliteDataReader = command.ExecuteReader()
                If reader.FieldCount > 0 Then
                    Dim rowCount As Integer = WriteResultSet(reader, w)
                    w.WriteDone(doneToken, more Or DoneCount, CmdSelect, rowCount)
                    Return
                End If
                Dim affected As Integer = reader.RecordsAffected
                Dim curCmd As UShort = StatementCommand(statement)
                If curCmd = 0 Then
                    w.WriteDone(doneToken, more, 0, 0)
                Else
                    w.WriteDone(doneToken, more Or DoneCount, curCmd, Math.Max(affected, 0))
                End If
            End Using
        End Using
    End Sub

    Private Shared Function StatementCommand(statement As String) As UShort
        Dim firstWord As String = Regex.Match(statement, "^\w+").Value.ToUpperInvariant()
        Select Case firstWord
            Case "INSERT" : Return CmdInsert
            Case "UPDATE" : Return CmdUpdate
            Case "DELETE" : Return CmdDelete
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Parameter values as SQLite stores them: DATETIME as ISO text, BIT as 0/1, REAL as double.</summary>
    Private Shared Function ToSqliteValue(value As Object) As Object
        If TypeOf value Is DateTime Then Return CDate(value).ToString(DateTimeFormat, CultureInfo.InvariantCulture)
        If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
        If TypeOf value Is Single Then Return CDbl(CSng(value))
        Return value
    End Function
#End Region

#Region "Result sets"
    ''' <summary>
    ''' Writes COLMETADATA from the SQLite schema, then one ROW per record; returns the row count.
    ''' </summary>
    Private Function WriteResultSet(reader As SqliteDataReader, w As TokenWriter) As Integer
        Dim columns As List(Of ResultColumn) = DescribeColumns(reader)

        ' The rows are read first: expression columns without a declared type take their
        ' type from the first value that is not NULL.
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim values(reader.FieldCount - 1) As Object
            reader.GetValues(values)
            rows.Add(values)
        End While
        For i As Integer = 0 To columns.Count - 1
            If columns(i) Is Nothing Then columns(i) = ColumnFromValues(reader.GetName(i), rows, i)
            ' A NOT NULL column has no way to send NULL, so one holding a NULL anyway
            ' (possible in SQLite for old rows) is described as nullable.
            Dim index As Integer = i
            If rows.Exists(Function(values) TypeOf values(index) Is DBNull) Then columns(i).Nullable = True
        Next

        WriteColMetadata(columns, w)
        For Each values As Object() In rows
            w.WriteByte(TokenRow)
            For i As Integer = 0 To columns.Count - 1
                WriteValue(columns(i), values(i), w)
            Next
        Next
        Return rows.Count
    End Function

    ''' <summary>
    ''' Declared type and NOT NULL of each result column: GetSchemaTable names the base table
    ''' and column, and PRAGMA table_info gives their declaration (GetSchemaTable's own
    ''' DataTypeName drops the "(50)" of NVARCHAR(50)). A column that is not a plain table
    ''' column (an expression) is left Nothing here.
    ''' </summary>
    Private Function DescribeColumns(reader As SqliteDataReader) As List(Of ResultColumn)
        Dim columns As New List(Of ResultColumn)
        Dim schema As DataTable = reader.GetSchemaTable()
        For Each row As DataRow In schema.Rows
            Dim name As String = CStr(row("ColumnName"))
            Dim column As ResultColumn = Nothing
            If Not row.IsNull("BaseTableName") AndAlso Not row.IsNull("BaseColumnName") Then
                Using info As SqliteCommand = connection.CreateCommand()
                    info.CommandText = "SELECT type, ""notnull"" FROM pragma_table_info($table) WHERE name = $column COLLATE NOCASE"
                    info.Parameters.AddWithValue("$table", CStr(row("BaseTableName")))
                    info.Parameters.AddWithValue("$column", CStr(row("BaseColumnName")))
                    Using declaration As SqliteDataReader = info.ExecuteReader()
                        If declaration.Read() Then
                            column = ColumnFromDeclaredType(name, declaration.GetString(0))
                            If column IsNot Nothing Then column.Nullable = declaration.GetInt64(1) = 0
                        End If
                    End Using
                End Using
            End If
            columns.Add(column)
        Next
        Return columns
    End Function

    ''' <summary>INT, REAL, DATETIME, BIT and NVARCHAR(n) as declared in CREATE/ALTER TABLE.</summary>
    Private Shared Function ColumnFromDeclaredType(name As String, declared As String) As ResultColumn
        Dim upper As String = declared.Trim().ToUpperInvariant()
        Dim baseName As String = Regex.Match(upper, "^\w+").Value
        Dim column As New ResultColumn With {.Name = name}
        Select Case baseName
            Case "INT", "INTEGER" : column.Kind = ColumnKind.Int
            Case "REAL" : column.Kind = ColumnKind.Real
            Case "DATETIME" : column.Kind = ColumnKind.DateTime
            Case "BIT" : column.Kind = ColumnKind.Bit
            Case "NVARCHAR"
                column.Kind = ColumnKind.NVarChar
                Dim size As Match = Regex.Match(upper, "\(\s*(\d+)\s*\)")
                column.Length = If(size.Success, Math.Min(Integer.Parse(size.Groups(1).Value), 4000), 1)
            Case Else
                Return Nothing
        End Select
        Return column
    End Function

    Private Shared Function ColumnFromValues(name As String, rows As List(Of Object()), index As Integer) As ResultColumn
        Dim column As New ResultColumn With {.Name = name, .Nullable = True, .Kind = ColumnKind.NVarChar, .Length = 4000}
        For Each values As Object() In rows
            Dim value As Object = values(index)
            If TypeOf value Is DBNull Then Continue For
            If TypeOf value Is Long Then column.Kind = ColumnKind.Int
            If TypeOf value Is Double Then column.Kind = ColumnKind.Float
            Exit For
        Next
        Return column
    End Function

    ''' <summary>COLMETADATA (2.2.7.4): UserType, Flags, TYPE_INFO and name of each column.</summary>
    Private Shared Sub WriteColMetadata(columns As List(Of ResultColumn), w As TokenWriter)
        w.WriteByte(TokenColMetadata)
        w.WriteUInt16(CUShort(columns.Count))
        For Each column As ResultColumn In columns
            w.WriteUInt32(0) ' user type
            ' fNullable = 0x01, usUpdateable = read/write (0x04)
            w.WriteUInt16(CUShort(If(column.Nullable, &H1, &H0) Or &H4))
            ' SqlClient reads the values of a NOT NULL column as the fixed-length type (INT4,
            ' FLT4, DATETIME, BIT) whatever COLMETADATA says, so those are sent for NOT NULL.
            Dim fixedLength As Boolean = Not column.Nullable
            Select Case column.Kind
                Case ColumnKind.Int
                    If fixedLength Then w.WriteByte(TypeInt4) Else w.WriteByte(TypeIntN) : w.WriteByte(4)
                Case ColumnKind.Real
                    If fixedLength Then w.WriteByte(TypeFlt4) Else w.WriteByte(TypeFltN) : w.WriteByte(4)
                Case ColumnKind.Float
                    w.WriteByte(TypeFltN) : w.WriteByte(8)
                Case ColumnKind.DateTime
                    If fixedLength Then w.WriteByte(TypeDateTime) Else w.WriteByte(TypeDateTimN) : w.WriteByte(8)
                Case ColumnKind.Bit
                    If fixedLength Then w.WriteByte(TypeBit) Else w.WriteByte(TypeBitN) : w.WriteByte(1)
                Case ColumnKind.NVarChar
                    w.WriteByte(TypeNVarChar)
                    w.WriteUInt16(CUShort(column.Length * 2))
                    w.WriteBytes(Collation)
            End Select
            w.WriteBVarChar(column.Name)
        Next
    End Sub

    ''' <summary>
    ''' One column value of a ROW token. Nullable columns carry a length first, where 0 (0xFFFF
    ''' for NVARCHAR) means NULL; fixed-length (NOT NULL) columns have the bare value.
    ''' </summary>
    Private Shared Sub WriteValue(column As ResultColumn, value As Object, w As TokenWriter)
        If TypeOf value Is DBNull Then
            If column.Kind = ColumnKind.NVarChar Then w.WriteUInt16(&HFFFF) Else w.WriteByte(0)
            Return
        End If
        Dim lengthPrefix As Boolean = column.Nullable
        Select Case column.Kind
            Case ColumnKind.Int
                If lengthPrefix Then w.WriteByte(4)
                w.WriteInt32(Convert.ToInt32(value, CultureInfo.InvariantCulture))
            Case ColumnKind.Real
                If lengthPrefix Then w.WriteByte(4)
                w.WriteBytes(BitConverter.GetBytes(Convert.ToSingle(value, CultureInfo.InvariantCulture)))
            Case ColumnKind.Float
                w.WriteByte(8) : w.WriteBytes(BitConverter.GetBytes(Convert.ToDouble(value, CultureInfo.InvariantCulture)))
            Case ColumnKind.DateTime
                Dim days As Integer, ticks300 As UInteger
                EncodeDateTime(ParseStoredDateTime(value), days, ticks300)
                If lengthPrefix Then w.WriteByte(8)
                w.WriteInt32(days) : w.WriteUInt32(ticks300)
            Case ColumnKind.Bit
                If lengthPrefix Then w.WriteByte(1)
                w.WriteByte(If(Convert.ToInt64(value, CultureInfo.InvariantCulture) <> 0, CByte(1), CByte(0)))
            Case ColumnKind.NVarChar
                Dim bytes As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture))
                w.WriteUInt16(CUShort(bytes.Length)) : w.WriteBytes(bytes)
        End Select
    End Sub

    Private Shared Function ParseStoredDateTime(value As Object) As DateTime
        Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture)
        Dim result As DateTime
        If DateTime.TryParseExact(text, DateTimeFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, result) Then Return result
        Return DateTime.Parse(text, CultureInfo.InvariantCulture)
    End Function
#End Region
End Class
