Imports System.Reflection
Imports Fiscal_Manager
Imports Fiscal_Manager.DataSetMainTableAdapters

''' <summary>FormMain as the program starts it, on the database and scale stand-ins.</summary>
Public Class FormMainTests

    ''' <summary>
    ''' Each line is one weighing in the scale's memory, read by the assertions as date, time, net
    ''' and tare.
    ''' </summary>
    Private Shared ReadOnly Memory As String() = {
        "01/12/2026 08:30 1250.5 120", "02/12/2026 09:45 980 95.5", "03/12/2026 16:40 0.5 0",
        "07/12/2026 10:15 24860 3120.5", "09/12/2026 07:55 612 58"}

    ''' <summary>Shows a new FormMain and waits until it asks for the serial number or closes.</summary>
    Private Shared Function FindScale(Optional statuses As List(Of String) = Nothing, Optional seconds As Integer = 60) As FormMain
        Dim form As New FormMain
        ' The form's own waits run the message loop, so its texts are taken as they come.
        If statuses IsNot Nothing Then AddHandler form.LblStatus.TextChanged, Sub() statuses.Add(form.LblStatus.Text)
        form.Show()
        ' The search either stops at the serial-number panel or disposes the form when it finds no
        ' usable scale, so either outcome ends the wait.
        WaitUntil(Function() form.PnlSerialNumber.Visible OrElse form.IsDisposed, seconds)
        Return form
    End Function

    ''' <summary>Types the serial number, starts the download and waits until the list opens.</summary>
    Private Shared Sub Download(form As FormMain, serial As String)
        form.CmbSerialNumber.Text = serial
        form.BtnDownload.PerformClick()
        ' A started download ends with this form disposed and the list opened in its place.
        WaitUntil(Function() form.IsDisposed, 60)
        ' Single would also fail on a list left over from an earlier step, so CloseForms clears
        ' them all before the next step.
        Assert.Single(Application.OpenForms.OfType(Of FormTransactions))
        CloseForms()
    End Sub

    Private Shared Function SavedWeighings() As String()
        Dim data As New DataSetMain
        Call New TransactionsTableAdapter().Fill(data.Transactions)
        ' The row values are formatted in the current culture, so the expected strings carry comma
        ' decimals and dd/MM/yyyy dates.
        Return data.Transactions.Select(Function(r) $"{r("Code")} {r("DateTime")} {r("Net")} {r("Tare")} {r("S/N")}").ToArray()
    End Function

    <Fact>
    Public Sub ADownloadSavesTheNewWeighingsAndTheNextFindsNothingNew()
        NewDatabase()
        ' Only the first three lines go into the memory, so the second download finds nothing new.
        Dim scale = StartScale("", Memory.Take(3).ToArray())
        Try
            ' The padded, lower-case serial must be saved as "SN1", as the rows below expect.
            Download(FindScale(), " sn 1 ")
            ' Codes run 1, 2, 3 in memory order, and each row carries the serial that was typed.
            Assert.Equal({"1 01/12/2026 08:30:00 1250,5 120 SN1", "2 02/12/2026 09:45:00 980 95,5 SN1", "3 03/12/2026 16:40:00 0,5 0 SN1"}, SavedWeighings())

            Dim statuses As New List(Of String)
            Dim again = FindScale(statuses)
            ' The second search offers only the serial that the first download saved.
            Assert.Equal({"SN1"}, again.CmbSerialNumber.Items.Cast(Of String)())
            Download(again, "SN1")
            ' The status starting "Nessuna nuova pesata" only passes through the label, so it is
            ' checked in the recorded texts.
            Assert.Contains(statuses, Function(text) text.StartsWith("Nessuna nuova pesata"))
            Assert.Equal(3, SavedWeighings().Length)
        Finally
            StopScale(scale)
        End Try
    End Sub

    <Fact>
    Public Sub WeighingsLostFromTheStreamAreAskedSinglyInTheShortForm()
        NewDatabase()
        ' The scale answers in the short form and drops weighings 2 and 4 from its stream; the
        ' comma is escaped because these options travel inside socat's EXEC address, where a bare
        ' comma separates options.
        Dim scale = StartScale("--short --lose 2\,4", Memory)
        Try
            Download(FindScale(), "SN2")
            ' The short form carries no time and no tare, so every row has midnight and tare 0,
            ' yet all five rows, 2 and 4 included, must arrive.
            Assert.Equal({"1 01/12/2026 00:00:00 1250,5 0 SN2", "2 02/12/2026 00:00:00 980 0 SN2", "3 03/12/2026 00:00:00 0,5 0 SN2",
                          "4 07/12/2026 00:00:00 24860 0 SN2", "5 09/12/2026 00:00:00 612 0 SN2"}, SavedWeighings())
            Dim lost As New DataSetMain
            Call New LostTransactionsTableAdapter().Fill(lost.LostTransactions)
            ' An empty lost table means the dropped weighings were fetched one at a time instead
            ' of being left as lost.
            Assert.Empty(lost.LostTransactions)
        Finally
            StopScale(scale)
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptySerialNumberStartsNoDownloadAndCancelSavesWhatCame()
        NewDatabase()
        Dim scale = StartScale("", Memory)
        Try
            Dim form = FindScale()
            form.CmbSerialNumber.Text = "   "
            form.BtnDownload.PerformClick()
            ' The blank serial is refused: the serial panel stays and no progress panel opens.
            Assert.True(form.PnlSerialNumber.Visible)
            Assert.False(form.PnlProgress.Visible)

            form.CmbSerialNumber.Text = "SN3"
            form.BtnDownload.PerformClick()
            ' The cancel is sent only once the download has started.
            WaitUntil(Function() form.LblStatus.Text.Contains("Download in corso"), 10)
            ' The cancel handler is private, so reflection calls it with the label as sender.
            GetType(FormMain).GetMethod("LblCancel_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form.LblCancel, EventArgs.Empty})
            Assert.True(form.IsDisposed)
            Assert.Single(Application.OpenForms.OfType(Of FormTransactions))
            ' Cancelling still keeps what was received, here the whole memory of five.
            Assert.Equal(5, SavedWeighings().Length)
        Finally
            StopScale(scale)
        End Try
    End Sub

    <Fact>
    Public Sub AScaleWithNoWeighingsEndsTheSearch()
        NewDatabase()
        ' No weighings are given, so the scale's memory file is empty.
        Dim scale = StartScale("")
        Try
            Dim statuses As New List(Of String)
            Dim form = FindScale(statuses)
            ' The search ends by itself and disposes the form without reaching the serial panel.
            Assert.True(form.IsDisposed)
            Assert.Contains(statuses, Function(text) text.StartsWith("Nessuna pesata disponibile"))
        Finally
            StopScale(scale)
        End Try
    End Sub

    <Fact>
    Public Sub AScaleWithoutFiscalMemoryIsPassedOver()
        NewDatabase()
        Dim scale = StartScale("--no-fiscal", Memory)
        Try
            Dim statuses As New List(Of String)
            ' The search then tries every setting on the machine's own /dev/ttyS0.
            Dim form = FindScale(statuses, 240)
            Assert.True(form.IsDisposed)
            ' The fiscal-less scale must be reported and skipped before the search ends with none
            ' found.
            Assert.Contains(statuses, Function(text) text.StartsWith("Rilevato dispositivo non provvisto di memoria fiscale"))
            Assert.Contains(statuses, Function(text) text.StartsWith("Nessun dispositivo provvisto di memoria fiscale rilevato"))
        Finally
            StopScale(scale)
        End Try
    End Sub

End Class
