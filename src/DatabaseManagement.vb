' Brings a SQL Server database in line with the typed DataSetMain model. InitializeDatabase builds
' a connection string from the settings and stores it back into them. It then runs CreateDatabase
' and VerifyDatabase, and both open their connections from that stored setting. CreateDatabase
' issues a CREATE TABLE for each model table, and VerifyDatabase compares each model column with
' the live schema, then adds or alters columns that are absent or differ. Both passes use one type
' mapping: Boolean, Int32, Single, DateTime and Decimal go to their SQL types, and anything else
' goes to NVARCHAR.
Imports System.Data.SqlClient
Public Class DatabaseManagement
    ''' <summary>
    ''' Placeholders in angle brackets are filled in by CurrentConnectionString with String.Replace
    ''' before the string is used.
    ''' </summary>
    Private Const LOCAL_STRING_CONNECTION As String = "Data Source=(LocalDB)\MSSQLLocalDB;AttachDbFilename=<DATABASE_PATH>;Integrated Security=True;Connect Timeout=30"
    Private Const REMOTE_STRING_CONNECTION_1 As String = "Data Source=<SERVER>;Initial Catalog=<DATABASE>;Integrated Security=SSPI;"
    Private Const REMOTE_STRING_CONNECTION_2 As String = "Data Source=<SERVER>;Initial Catalog=<DATABASE>;User Id=<USER>;Password=<PASSWORD>;"

    ''' <summary>
    ''' These are matched through their enum names (Boolean, Int32, Single, Decimal, String,
    ''' DateTime), which read the same as the Name of the corresponding .NET types, so
    ''' DataColumn.DataType.Name can be compared with them as text.
    ''' </summary>
    Private Const VAR_BIT As DbType = DbType.Boolean
    Private Const VAR_INT As DbType = DbType.Int32
    Private Const VAR_REAL As DbType = DbType.Single
    Private Const VAR_DECIMAL As DbType = DbType.Decimal
    Private Const VAR_NVARCHAR As DbType = DbType.String
    Private Const VAR_DATETIME As DbType = DbType.DateTime

    Public Sub New()

    End Sub

    Public Sub InitializeDatabase()
        Dim Connection_String As String = CurrentConnectionString()

        ' The connection string is written back only when it differs, so Save runs only after a
        ' change. Both later steps read this setting, which is why it is set before they run.
        If My.Settings.DatabaseConnectionString <> Connection_String Then
            My.Settings.SetUserOverride("DatabaseConnectionString", Connection_String)
            My.Settings.Save()
        End If

        ' Tables are created before verification because VerifyDatabase selects from every model
        ' table. A missing table makes its ExecuteReader throw, which ends the whole verification
        ' pass in the outer handler.
        CreateDatabase()
        VerifyDatabase()
    End Sub

    Private Function CurrentConnectionString() As String
        ' A server named in the settings is reached with the database, user and password set
        ' beside it; with no server, the database file beside the program is attached to LocalDB.
        If My.Settings.DatabaseServer <> String.Empty Then
            Return REMOTE_STRING_CONNECTION_2.Replace("<SERVER>", My.Settings.DatabaseServer).Replace("<DATABASE>", My.Settings.DatabaseName).Replace("<USER>", My.Settings.DatabaseUser).Replace("<PASSWORD>", My.Settings.DatabasePassword)
        End If
        Dim Path As String = My.Application.Info.DirectoryPath & "\IXDEZO_DB.mdf"
        ' The path is wrapped in double quotes so that a program directory containing spaces still
        ' forms one AttachDbFilename value.
        Return LOCAL_STRING_CONNECTION.Replace("<DATABASE_PATH>", """" & Path & """")
    End Function

#Region "DATABASE STRUCTURE VERIFICATION"
    ''' <summary>
    ''' Each table is read with SELECT * only to obtain its schema table. Each model column is then
    ''' compared by name, SQL type, size and nullability, and the resulting ALTER statements are run
    ''' one at a time.
    ''' </summary>
    Private Sub VerifyDatabase()
        Try
            Dim DBConnection As New SqlConnection
            Dim Command As New SqlCommand
            Dim Reader As SqlDataReader
            Dim Schema As DataTable
            DBConnection.ConnectionString = My.Settings.DatabaseConnectionString
            DBConnection.Open()

            Try
                Dim Changes As List(Of String)() = New List(Of String)() {New List(Of String)(), New List(Of String)(), New List(Of String)(), New List(Of String)(), New List(Of String)()}

                ' For each table, five parallel lists share one index per model column: 0 holds
                ' the action, 1 the column name, 2 the SQL type, 3 the length text or empty, and 4
                ' NULL or NOT NULL. The ID column is left out, so it is never added or altered
                ' here.
                Dim DBDictionary As New Dictionary(Of String, List(Of String)())

                Dim Dataset As New DataSetMain
                For Each Table As DataTable In Dataset.Tables
                    DBDictionary.Add(Table.TableName, New List(Of String)() {New List(Of String)(), New List(Of String)(), New List(Of String)(), New List(Of String)(), New List(Of String)()})
                    For Each Column As DataColumn In Table.Columns
                        If Column.ColumnName <> "ID" Then
                            ' Every column starts as ADD. The schema pass below changes it to
                            ' ALTER COLUMN when the name exists in the database, and clears it
                            ' when type, size and nullability all match.
                            DBDictionary(Table.TableName)(0).Add("ADD")
                            DBDictionary(Table.TableName)(1).Add(Column.ColumnName)

                            Select Case Column.DataType.Name
                                Case VAR_BIT.ToString()
                                    DBDictionary(Table.TableName)(2).Add("BIT")
                                    DBDictionary(Table.TableName)(3).Add("")

                                Case VAR_INT.ToString()
                                    DBDictionary(Table.TableName)(2).Add("INT")
                                    DBDictionary(Table.TableName)(3).Add("")

                                Case VAR_REAL.ToString()
                                    DBDictionary(Table.TableName)(2).Add("REAL")
                                    DBDictionary(Table.TableName)(3).Add("")

                                Case VAR_DATETIME.ToString()
                                    DBDictionary(Table.TableName)(2).Add("DATETIME")
                                    DBDictionary(Table.TableName)(3).Add("")

                                Case VAR_DECIMAL.ToString()
                                    DBDictionary(Table.TableName)(2).Add("DECIMAL")
                                    DBDictionary(Table.TableName)(3).Add("")

                                ' Every data type not listed above becomes NVARCHAR. A length is
                                ' added only when the model sets MaxLength above 0; without one
                                ' the statement below asks for NVARCHAR(MAX).
                                Case Else
                                    DBDictionary(Table.TableName)(2).Add("NVARCHAR")

                                    Dim MaxLength As Integer = Column.MaxLength
                                    If MaxLength > 0 Then
                                        DBDictionary(Table.TableName)(3).Add(MaxLength.ToString())
                                    Else
                                        DBDictionary(Table.TableName)(3).Add("")
                                    End If
                            End Select

                            If (Column.AllowDBNull) Then
                                DBDictionary(Table.TableName)(4).Add("NULL")
                            Else
                                DBDictionary(Table.TableName)(4).Add("NOT NULL")
                            End If
                        End If
                    Next
                Next

                Command.Connection = DBConnection
                For Each Item As KeyValuePair(Of String, List(Of String)()) In DBDictionary
                    Dim SelectedTable As String = Item.Key
                    Command.CommandText = "SELECT * FROM [" & SelectedTable & "]"
                    Reader = Command.ExecuteReader(CommandBehavior.KeyInfo)
                    Schema = Reader.GetSchemaTable()

                    ' Each schema row describes one live column. Database columns that are not in
                    ' the model are ignored. A match is checked stage by stage, and any mismatch
                    ' or unreadable schema field stops the chain with the action left at ALTER
                    ' COLUMN.
                    For Each Row As DataRow In Schema.Rows
                        Try
                            Dim Column As DataColumn
                            Dim Col_Value As String

                            Column = Schema.Columns("ColumnName")
                            Col_Value = Row(Column).ToString()
                            If Item.Value(1).Contains(Col_Value) Then
                                Dim index As Integer = Item.Value(1).IndexOf(Col_Value)
                                If (index >= 0 And index < Item.Value(1).Count) Then
                                    Item.Value(0)(index) = "ALTER COLUMN"

                                    Try
                                        Column = Schema.Columns("DataTypeName")
                                        Col_Value = Row(Column).ToString()
                                        ' Both sides are upper-cased, so the model's NVARCHAR
                                        ' matches the server's type name whatever case it comes
                                        ' back in.
                                        If Item.Value(2)(index).ToUpper() = Col_Value.ToUpper() Then
                                            Try
                                                Column = Schema.Columns("ColumnSize")
                                                Col_Value = Row(Column).ToString()
                                                ' An empty model length matches any ColumnSize, so
                                                ' fixed types and NVARCHAR columns with no model
                                                ' length are judged by type and nullability alone. A
                                                ' model NVARCHAR with length 50 passes only when
                                                ' ColumnSize reads 50.
                                                If Item.Value(3)(index) = String.Empty OrElse Item.Value(3)(index) = Col_Value Then
                                                    Try
                                                        Column = Schema.Columns("AllowDBNull")
                                                        Col_Value = Row(Column).ToString()
                                                        ' AllowDBNull is turned into the same NULL or NOT
                                                        ' NULL words stored in list 4, so the two can be
                                                        ' compared as text.
                                                        If Col_Value.ToUpper() = "TRUE" Then
                                                            Col_Value = "NULL"
                                                        Else
                                                            Col_Value = "NOT NULL"
                                                        End If

                                                        If Item.Value(4)(index).ToUpper() = Col_Value Then
                                                            Item.Value(0)(index) = String.Empty
                                                        End If
                                                    Catch
                                                    End Try
                                                End If
                                            Catch
                                            End Try
                                        End If
                                    Catch
                                    End Try
                                End If

                            End If
                        Catch

                        End Try

                    Next
                    ' The reader is closed before the ALTER statements run, because those
                    ' statements use the same command and connection.
                    Reader.Close()
                    For i = 0 To Item.Value(0).Count - 1
                        Try
                            If Item.Value(0)(i) = String.Empty Then
                                Continue For
                            End If


                            ' Example: a model string column Name with MaxLength 50 and
                            ' AllowDBNull false, absent from table Customer, gives ALTER TABLE
                            ' [Customer] ADD [Name] NVARCHAR (50) NOT NULL. Entries cleared above
                            ' are skipped by the Continue.
                            Command.CommandText = "ALTER TABLE [" & SelectedTable & "] " & Item.Value(0)(i) & " [" & Item.Value(1)(i) & "] " & Item.Value(2)(i) & " "
                            If Item.Value(3)(i) <> String.Empty Then
                                Command.CommandText &= "(" & Item.Value(3)(i) & ") "
                            ElseIf Item.Value(2)(i) = "NVARCHAR" Then
                                Command.CommandText &= "(MAX) "
                            End If
                            Command.CommandText &= Item.Value(4)(i)

                            ' A statement that fails here is dropped by the empty Catch, and the
                            ' loop carries on with the next column.
                            Command.ExecuteNonQuery()
                        Catch

                        End Try
                    Next
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            DBConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one CREATE TABLE per model table, with ID as a non-null INT clustered primary key
    ''' named PK_ plus the table name. A table that already exists makes the statement fail, and the
    ''' empty Catch moves on to the next table. As a result, only absent tables are created, and
    ''' columns of existing tables are left to VerifyDatabase.
    ''' </summary>
    Private Sub CreateDatabase()
        Try
            Dim DBConnection As New SqlConnection
            Dim Command As New SqlCommand
            Dim Sql_String As String
            DBConnection.ConnectionString = My.Settings.DatabaseConnectionString
            DBConnection.Open()
            Dim Dataset As New DataSetMain
            For Each Table As DataTable In Dataset.Tables
                Try
                    Sql_String = "CREATE TABLE [dbo].[" & Table.TableName & "] ([ID] INT  NOT NULL,"

                    For Each Column As DataColumn In Table.Columns
                        If Column.ColumnName <> "ID" Then
                            ' Every non-ID column gets the same type mapping as VerifyDatabase and
                            ' ends with a comma, so the constraint clause appended after the loop
                            ' follows directly.
                            Sql_String &= "[" & Column.ColumnName & "]"

                            Select Case Column.DataType.Name
                                Case DbType.Boolean.ToString()
                                    Sql_String &= " BIT"

                                Case DbType.Int32.ToString()
                                    Sql_String &= " INT"

                                Case DbType.Single.ToString()
                                    Sql_String &= " REAL"

                                Case DbType.DateTime.ToString()
                                    Sql_String &= " DATETIME"

                                Case DbType.Decimal.ToString()
                                    Sql_String &= " DECIMAL"

                                Case Else
                                    Sql_String &= " NVARCHAR"

                                    Dim MaxLength As Integer = Column.MaxLength
                                    If MaxLength > 0 Then
                                        Sql_String &= "(" & MaxLength.ToString() & ")"
                                    Else
                                        Sql_String &= "(MAX)"
                                    End If
                            End Select

                            If (Column.AllowDBNull) Then
                                Sql_String &= "  NULL,"
                            Else
                                Sql_String &= "  NOT NULL,"
                            End If
                        End If
                    Next

                    Sql_String &= "CONSTRAINT [PK_" & Table.TableName & "] PRIMARY KEY CLUSTERED ([ID] ASC))"

                    Dim CreationCommand As New SqlCommand(Sql_String, DBConnection)
                    ' The statement is run through a reader that is closed at once, and nothing is
                    ' read from it.
                    Dim Reader As SqlDataReader = CreationCommand.ExecuteReader(CommandBehavior.KeyInfo)
                    Reader.Close()
                Catch

                End Try
            Next

            DBConnection.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Collects the SQL Server instances that the enumerator finds on the network, each written as
    ''' server\instance.
    ''' </summary>
    Public Function SQLServerList() As String()
        Dim servers As New List(Of String)()
        Try
            Dim dataTable As DataTable = Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
            For Each row As DataRow In dataTable.Rows
                Dim serverName As String = row("ServerName").ToString()
                Dim instanceName As String = row("InstanceName").ToString()

                ' Rows with an empty InstanceName, which are default instances, are left out, so
                ' only named instances are listed. If enumeration throws, whatever was collected
                ' before that point is returned, possibly an empty array.
                If instanceName <> String.Empty Then
                    servers.Add(serverName & "\" & instanceName)
                End If
            Next
        Catch
        End Try
        Return servers.ToArray()
    End Function
End Class
