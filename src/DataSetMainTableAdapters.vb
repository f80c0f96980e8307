Namespace DataSetMainTableAdapters

    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true)>  _
    Partial Public Class TransactionsTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        ''' <summary>
        ''' Fill sets this text on the shared SelectCommand before every read, because
        ''' FillSerialNumbers replaces it on the same command.
        ''' </summary>
        Private Const SELECT_TRANSACTIONS As String = "SELECT [ID], [Code], [DateTime], [Net], [Tare], [S/N] FROM [Transactions] ORDER BY [ID]"

        ''' <summary>
        ''' DISTINCT gives one row per serial number, and rows that share a NULL serial number also
        ''' collapse into one row. The other columns of the target table get no values from this
        ''' query.
        ''' </summary>
        Private Const SELECT_SERIAL_NUMBERS As String = "SELECT DISTINCT [S/N] FROM [Transactions] ORDER BY [S/N]"

        ''' <summary>
        ''' When this is true, both fill methods empty the table before reading. When it is false,
        ''' the fetched rows are added to the rows already there.
        ''' </summary>
        Private _clearBeforeFill As Boolean = true

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property

        '''<summary>
        '''Built at the first use, because My.Settings.DatabaseConnectionString is set by
        '''DatabaseManagement.InitializeDatabase after the forms create their adapters.
        '''</summary>
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property

        Private Sub InitAdapter()
            ' The connection string is read here, at the first use of Adapter, and never again. A
            ' later change to the setting does not reach an adapter that has already been used.
            ' All four commands share this one connection, and SqlDataAdapter opens it and closes
            ' it around each Fill or Update when it is closed.
            Dim connection As New Global.System.Data.SqlClient.SqlConnection(Global.Fiscal_Manager.My.MySettings.Default.DatabaseConnectionString)
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter(SELECT_TRANSACTIONS, connection)
            ' The insert writes [ID] from the row itself, so the row must already carry its ID
            ' before Update is called.
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand("INSERT INTO [Transactions] ([ID], [Code], [DateTime], [Net], [Tare], [S/N]) VALUES (@ID, @Code, @DateTime, @Net, @Tare, @SN)", connection)
            ' Only the insert takes @ID. The update and the delete find their row through
            ' @Original_ID instead.
            Me._adapter.InsertCommand.Parameters.Add("@ID", Global.System.Data.SqlDbType.Int, 0, "ID")
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand("UPDATE [Transactions] SET [Code] = @Code, [DateTime] = @DateTime, [Net] = @Net, [Tare] = @Tare, [S/N] = @SN WHERE [ID] = @Original_ID", connection)
            ' Both commands get the same five value parameters, and each parameter's source column
            ' tells the adapter which DataRow column supplies its value. SqlClient binds by name,
            ' so each parameter name must match the one in the SQL text.
            For Each command As Global.System.Data.SqlClient.SqlCommand In New Global.System.Data.SqlClient.SqlCommand() {Me._adapter.InsertCommand, Me._adapter.UpdateCommand}
                command.Parameters.Add("@Code", Global.System.Data.SqlDbType.Int, 0, "Code")
                command.Parameters.Add("@DateTime", Global.System.Data.SqlDbType.DateTime, 0, "DateTime")
                command.Parameters.Add("@Net", Global.System.Data.SqlDbType.Real, 0, "Net")
                command.Parameters.Add("@Tare", Global.System.Data.SqlDbType.Real, 0, "Tare")
                ' The source column is "S/N", but the parameter is named @SN, because a '/' cannot
                ' appear in a parameter name.
                command.Parameters.Add("@SN", Global.System.Data.SqlDbType.NVarChar, 50, "S/N")
            Next
            ' The WHERE clause uses the ID as it was loaded, not the edited one. For example, a
            ' row loaded with ID 5 and then changed to 7 is still looked up with WHERE [ID] = 5.
            Me._adapter.UpdateCommand.Parameters.Add("@Original_ID", Global.System.Data.SqlDbType.Int, 0, "ID").SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand("DELETE FROM [Transactions] WHERE [ID] = @Original_ID", connection)
            ' A deleted DataRow has no Current version, so the delete must take the ID from the
            ' Original version.
            Me._adapter.DeleteCommand.Parameters.Add("@Original_ID", Global.System.Data.SqlDbType.Int, 0, "ID").SourceVersion = Global.System.Data.DataRowVersion.Original
        End Sub

        Public Overridable Function Fill(ByVal dataTable As DataSetMain.TransactionsDataTable) As Integer
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' This restores the full query in case FillSerialNumbers ran last on this adapter.
            ' Without it, Fill would return only the [S/N] column.
            Me.Adapter.SelectCommand.CommandText = SELECT_TRANSACTIONS
            Return Me.Adapter.Fill(dataTable)
        End Function

        '''<summary>
        '''Fills [S/N] alone, one row for each serial number, in order.
        '''</summary>
        Public Overridable Function FillSerialNumbers(ByVal dataTable As DataSetMain.TransactionsDataTable) As Integer
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' This leaves SELECT_SERIAL_NUMBERS on the shared command. Fill puts the full query
            ' back, but Update never reads the SelectCommand.
            Me.Adapter.SelectCommand.CommandText = SELECT_SERIAL_NUMBERS
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function Update(ByVal dataTable As DataSetMain.TransactionsDataTable) As Integer
            ' Each Added, Modified or Deleted row goes through the matching command, and the
            ' method returns the number of rows saved. If a row's update or delete affects no
            ' rows, SqlDataAdapter throws DBConcurrencyException.
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true)>  _
    Partial Public Class LostTransactionsTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _clearBeforeFill As Boolean = true

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property

        ''' <summary>
        ''' The adapter is built lazily, just as in TransactionsTableAdapter, so the connection
        ''' string is read at the first Fill or Update.
        ''' </summary>
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property

        Private Sub InitAdapter()
            Dim connection As New Global.System.Data.SqlClient.SqlConnection(Global.Fiscal_Manager.My.MySettings.Default.DatabaseConnectionString)
            ' This adapter has only one query, so its SelectCommand text never changes after it is
            ' built here.
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter("SELECT [ID], [Index], [Code], [S/N] FROM [LostTransactions] ORDER BY [ID]", connection)
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand("INSERT INTO [LostTransactions] ([ID], [Index], [Code], [S/N]) VALUES (@ID, @Index, @Code, @SN)", connection)
            Me._adapter.InsertCommand.Parameters.Add("@ID", Global.System.Data.SqlDbType.Int, 0, "ID")
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand("UPDATE [LostTransactions] SET [Index] = @Index, [Code] = @Code, [S/N] = @SN WHERE [ID] = @Original_ID", connection)
            ' As in the Transactions adapter, the insert and update share these three value
            ' parameters, with @SN standing for the "S/N" column.
            For Each command As Global.System.Data.SqlClient.SqlCommand In New Global.System.Data.SqlClient.SqlCommand() {Me._adapter.InsertCommand, Me._adapter.UpdateCommand}
                command.Parameters.Add("@Index", Global.System.Data.SqlDbType.Int, 0, "Index")
                command.Parameters.Add("@Code", Global.System.Data.SqlDbType.Int, 0, "Code")
                command.Parameters.Add("@SN", Global.System.Data.SqlDbType.NVarChar, 50, "S/N")
            Next
            Me._adapter.UpdateCommand.Parameters.Add("@Original_ID", Global.System.Data.SqlDbType.Int, 0, "ID").SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand("DELETE FROM [LostTransactions] WHERE [ID] = @Original_ID", connection)
            ' The delete matches on the Original ID, because a deleted row has no Current version.
            Me._adapter.DeleteCommand.Parameters.Add("@Original_ID", Global.System.Data.SqlDbType.Int, 0, "ID").SourceVersion = Global.System.Data.DataRowVersion.Original
        End Sub

        Public Overridable Function Fill(ByVal dataTable As DataSetMain.LostTransactionsDataTable) As Integer
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' The rows come back ordered by [ID], as the SELECT given to the adapter's constructor
            ' requires.
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function Update(ByVal dataTable As DataSetMain.LostTransactionsDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class
End Namespace
