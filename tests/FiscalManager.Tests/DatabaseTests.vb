Imports System.Data.SqlClient
Imports Fiscal_Manager
Imports Fiscal_Manager.DataSetMainTableAdapters

Public Class DatabaseTests

    ''' <summary>
    ''' Describes each column of the table as "name type size nullable" from the KeyInfo schema,
    ''' e.g. "ID int 4 False", so that whole schemas can be compared as string arrays.
    ''' </summary>
    Private Shared Function Schema(table As String) As String()
        Using connection As New SqlConnection(Global.Fiscal_Manager.My.MySettings.Default.DatabaseConnectionString)
            connection.Open()
            Using reader = New SqlCommand("SELECT * FROM [" & table & "]", connection).ExecuteReader(CommandBehavior.KeyInfo)
                Return reader.GetSchemaTable().Rows.Cast(Of DataRow).Select(Function(r) $"{r("ColumnName")} {r("DataTypeName")} {r("ColumnSize")} {r("AllowDBNull")}").ToArray()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub InitializeDatabaseCreatesTheTablesOfDataSetMainAndASecondStartChangesNothing()
        Dim database = NewDatabase()
        Dim transactions = Schema("Transactions")
        Dim lost = Schema("LostTransactions")
        Assert.Equal({"ID int 4 False", "Code int 4 True", "DateTime datetime 8 True", "Net real 4 True", "Tare real 4 True", "S/N nvarchar 50 True"}, transactions)
        Assert.Equal({"ID int 4 False", "Index int 4 True", "Code int 4 True", "S/N nvarchar 50 True"}, lost)

        ' A second run on a database that already exists must leave both tables exactly as the
        ' first run made them.
        database.InitializeDatabase()
        Assert.Equal(transactions, Schema("Transactions"))
        Assert.Equal(lost, Schema("LostTransactions"))
    End Sub

    <Fact>
    Public Sub TheAdaptersWriteAndReadBackTheWeighings()
        NewDatabase()
        Dim saved As New DataSetMain
        Dim adapter As New TransactionsTableAdapter
        saved.Transactions.AddTransactionsRow(7, #12/01/2026 08:30:00#, 1250.5, 120, "B2")
        saved.Transactions.AddTransactionsRow(8, #12/02/2026 09:45:00#, 980, 95.5, "A1")
        Dim third = saved.Transactions.AddTransactionsRow(9, #12/03/2026 10:00:00#, 12, 1, "A1")
        ' A row with every field but ID left null checks that nulls survive the round trip.
        saved.Transactions.Rows.Add(saved.Transactions.NewRow())
        adapter.Update(saved.Transactions)
        ' The first Update accepted all changes, so this one sends only the edit of row 0 and the
        ' deletion of the row with ID 3.
        saved.Transactions(0).Net = 1300.25F
        third.Delete()
        adapter.Update(saved.Transactions)

        Dim read As New DataSetMain
        adapter.Fill(read.Transactions)
        ' The deleted row took ID 3, so IDs 1, 2 and 4 remain. The null row joins as "4" plus five
        ' spaces. Dates are day first and decimals use commas, so the expected text depends on the
        ' culture the tests run under.
        Assert.Equal({"1 7 01/12/2026 08:30:00 1300,25 120 B2", "2 8 02/12/2026 09:45:00 980 95,5 A1", "4     "},
                     read.Transactions.Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())
        adapter.FillSerialNumbers(read.Transactions)
        ' Expects the three distinct serial numbers in ascending order, with the null one first as
        ' an empty string.
        Assert.Equal({"", "A1", "B2"}, read.Transactions.Select(Function(r) r("S/N").ToString()).ToArray())

        Dim lostAdapter As New LostTransactionsTableAdapter
        saved.LostTransactions.AddLostTransactionsRow(3, 5, "A1")
        lostAdapter.Update(saved.LostTransactions)
        saved.LostTransactions(0).Delete()
        saved.LostTransactions.AddLostTransactionsRow(4, 6, "A1")
        lostAdapter.Update(saved.LostTransactions)
        lostAdapter.Fill(read.LostTransactions)
        ' The first lost row was deleted before the second was inserted, so only the row with ID 2
        ' remains.
        Assert.Equal({"2 4 6 A1"}, read.LostTransactions.Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())
    End Sub

End Class
