' Searches the serial ports and line settings for a device that reports a fiscal memory, asks the
' user for a serial number, downloads the stored transactions into the Transactions and
' LostTransactions tables, then asks again for each missing number. TimerApplication_Tick drives a
' state machine kept in the status field. Serial events are queued onto the UI thread with
' BeginInvoke, and Com_StatusChange and Com_DataReceived advance status from there. The normal
' path is: tick 0 connects; the connection event sets 2; ticks 2 and 3 send requests; a valid
' reply sets 4; the serial number panel and StartDownload set 5; incoming records set 6; after a
' quiet spell, 7 saves and 8 verifies. ExitDownload closes the form, and closing opens
' FormTransactions.
Imports System.IO.Ports
Imports System.Threading

Public Class FormMain
    ''' <summary>
    ''' Wrap-around limit for fiscal numbers, used when a record is longer than DATALEN_SW
    ''' characters.
    ''' </summary>
    Private Const MAX_FISCAL_LA As Integer = 999999
    ''' <summary>
    ''' Wrap-around limit for fiscal numbers, used when a record is DATALEN_SW characters or
    ''' shorter.
    ''' </summary>
    Private Const MAX_FISCAL_SW As Integer = 170000
    Private Const DATALEN_LA As Integer = 39
    ''' <summary>
    ''' Shortest record accepted during download, and also the length boundary that tells the two
    ''' record layouts apart.
    ''' </summary>
    Private Const DATALEN_SW As Integer = 27
    ''' <summary>
    ''' The values are compared against status, which is an Integer; DISCONNECTED is 0, so setting
    ''' status to it equals STATUS_0_CONNECT and restarts the search.
    ''' </summary>
    Private Enum procedure As Integer
        STATUS_0_CONNECT = 0
        STATUS_1_CONNECTING = 1
        STATUS_2_REQUEST = 2
        STATUS_3_RETRY = 3
        STATUS_4_FOUND = 4
        STATUS_5_DOWNLOAD = 5
        STATUS_6_DOWNLOADING = 6
        STATUS_7_DOWNLOADED = 7
        STATUS_8_VERIFY = 8
    End Enum
    Private status As Integer
    Private port As New List(Of String)
    ''' <summary>
    ''' Together with the following lists, this is searched like an odometer: stop bits change
    ''' fastest, then data bits, parity and baud rate, and only then the port. That makes 8*3*2*2 =
    ''' 96 combinations per port.
    ''' </summary>
    Private baudRate As Integer() = New Integer() {9600, 19200, 38400, 57600, 115200, 1200, 2400, 4800}
    Private parityList As Parity() = New Parity() {Parity.None, Parity.Even, Parity.Odd}
    Private dataBits As Integer() = New Integer() {8, 7}
    Private stopBitsList As StopBits() = New StopBits() {StopBits.One, StopBits.Two}
    Private indexPort As Integer
    Private indexBaud As Integer
    Private indexParity As Integer
    Private indexDataBits As Integer
    Private indexStopBits As Integer
    ''' <summary>
    ''' First fiscal number to request in the download; set by StartDownload.
    ''' </summary>
    Private fiscalStart As Integer
    ''' <summary>
    ''' Last fiscal number the device holds, read from characters 43-48 of the search reply.
    ''' </summary>
    Private fiscalLast As Integer
    Private serialNumber As String
    Private Const DISCONNECTED As Integer = 0
    Private Const CONNECTING As Integer = 1
    Private Const CONNECTED As Integer = 2
    Private serialPort As New SerialConnection
    Private currentSeparator As String
    ''' <summary>
    ''' Used with BeginInvoke so that serial events touch status and controls only on the form's
    ''' thread.
    ''' </summary>
    Private Delegate Sub ReceivingDelegate(data As String)
    Private Delegate Sub StatusChangingDelegate(connection As Integer)

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once, from the Shown event, so the handlers are attached a single time.
    ''' </summary>
    Private Sub StartConnection()
        ' Inizializzazione delle variabili e dei componenti.
        currentSeparator = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        AddHandler serialPort.DataReceived, AddressOf Receiving
        AddHandler serialPort.ConnectionChange, AddressOf StatusChanging
        serialPort.EndOfString = Chr(&H4) ' EOT End Of Transmission
        ' Caricamento delle porte disponibili.
        port.AddRange(My.Computer.Ports.SerialPortNames)
        ' Sorting keeps port indexes stable, because event filtering compares port.IndexOf(com)
        ' with indexPort.
        port.Sort()
        ' Starts at -1 because the first SwitchSerialParameters call moves it to 0.
        indexPort = -1
        ' Inizia la connessione.
        InitializeConnection()
    End Sub

    ''' <summary>
    ''' Called at start-up and again when a device without fiscal memory answers. Because every
    ''' index is left at its last element, the next SwitchSerialParameters call wraps them all to 0
    ''' and moves on to the next port.
    ''' </summary>
    Private Sub InitializeConnection()
        ' Inizializzazione della connessione.
        TimerApplication.Stop()
        indexBaud = baudRate.Length - 1
        indexParity = parityList.Length - 1
        indexDataBits = dataBits.Length - 1
        indexStopBits = stopBitsList.Length - 1
        ' DISCONNECTED is 0, so the first tick after the timer restarts performs the
        ' STATUS_0_CONNECT step.
        status = DISCONNECTED
        ' Waits five seconds with the timer stopped, pumping messages so the label and serial
        ' events keep running; the search resumes only when the timer restarts.
        Dim d As Date = Now.AddSeconds(5)
        Do While Now < d
            Application.DoEvents()
            Thread.Sleep(TimerApplication.Interval)
        Loop
        LblStatus.Text = String.Empty
        ' Mostra la form principale.
        PnlMain.Visible = True
        TimerApplication.Start()
    End Sub

    Private Sub Receiving(com As String, data As String)
        ' Events from any port other than the one under test are dropped.
        If port.IndexOf(com) = indexPort Then Me.BeginInvoke(New ReceivingDelegate(AddressOf Com_DataReceived), data)
    End Sub

    ''' <summary>
    ''' Frame check: the last character must be EOT, and the two characters before it must equal
    ''' Checksum of characters 1 through length-5. For a 27-character record, the checksum is at
    ''' 24-25, EOT is at 26, and characters 1-22 are summed.
    ''' </summary>
    Private Sub Com_DataReceived(data As String)
        Dim length As Integer = data.Length
        ' Download-phase branch: only checked records of at least 27 characters whose second
        ' character is F are used. Anything else is ignored silently.
        If status >= procedure.STATUS_5_DOWNLOAD Or status = procedure.STATUS_8_VERIFY Then
            ' Validazione e acquisizione della pesata.
            If length >= DATALEN_SW AndAlso
                data.Chars(length - 1) = Chr(&H4) AndAlso
                data.Substring(length - 3, 2) = serialPort.Checksum(data.Substring(1, length - 5)) Then
                If data(1) = "F" Then
                    If status = procedure.STATUS_8_VERIFY Then
                        ValidateLostTransaction(data)
                        Exit Sub
                    Else
                        ' Each record puts status back to 6. Tick 6 moves it to 7 and resets
                        ' waitTiming, so saving in state 7 happens only after enough ticks pass
                        ' with no new record.
                        status = procedure.STATUS_6_DOWNLOADING
                        ValidateTransaction(data)
                        Exit Sub
                    End If
                End If
            End If
        ElseIf status < procedure.STATUS_4_FOUND And
            Not (status = procedure.STATUS_1_CONNECTING) AndAlso
            length > 52 AndAlso
            data.Chars(length - 1) = Chr(&H4) AndAlso
            data.Substring(length - 3, 2) = serialPort.Checksum(data.Substring(1, length - 5)) Then
            ' Ricerca e validazione del dispositivo.
            If data(42) = "F" Then
                ' Assigned from a six-character string through implicit conversion.
                fiscalLast = data.Substring(43, 6)
                ' Tick 4 then calls InsertSerialNumber.
                status = procedure.STATUS_4_FOUND
                Exit Sub
            Else
                ' Dispositivo individuato ma non provvisto di memoria fiscale.
                LblStatus.Text = "Rilevato dispositivo non provvisto di memoria fiscale . " &
                    " Attendere . . ."
                ' Restarts the search; since the indexes are reset to their last elements, the
                ' next port is tried.
                InitializeConnection()
            End If
        End If
    End Sub

    Private Sub StatusChanging(com As String, connection As Integer)
        If port.IndexOf(com) = indexPort Then Me.BeginInvoke(New StatusChangingDelegate(AddressOf Com_StatusChange), connection)
    End Sub

    Private Sub Com_StatusChange(connection As Integer)
        ' Only CONNECTED is acted on; other connection values leave status unchanged.
        Select Case connection
            Case CONNECTED
                status = procedure.STATUS_2_REQUEST
        End Select
    End Sub

    ''' <summary>
    ''' Advances to the next parameter combination and connects with it. For example, from indexes
    ''' all at last (port -1), every index wraps to 0 and the port becomes 0, so the first attempt
    ''' is port 0 at 9600, None, 8, One.
    ''' </summary>
    Private Sub SwitchSerialParameters()
        If indexStopBits = stopBitsList.Length - 1 Then
            indexStopBits = 0
            If indexDataBits = dataBits.Length - 1 Then
                indexDataBits = 0
                If indexParity = parityList.Length - 1 Then
                    indexParity = 0
                    If indexBaud = baudRate.Length - 1 Then
                        indexBaud = 0
                        indexPort += 1
                    Else
                        indexBaud += 1
                    End If
                Else
                    indexParity += 1
                End If
            Else
                indexDataBits += 1
            End If
        Else
            indexStopBits += 1
        End If
        ' Runs after the last combination of the last port, and also at once when no ports exist
        ' (0 >= 0). The window then closes through ExitDownload.
        If indexPort >= port.Count Then
            If port.Count > 0 Then
                LblStatus.Text = "Nessun dispositivo provvisto di memoria fiscale rilevato ." &
                    vbNewLine & "Attendere"
            Else
                LblStatus.Text = "Nessuna porta seriale rilevata ." &
                    vbNewLine & "Attendere"
            End If
            ExitDownload()
            Exit Sub
        End If
        serialPort.Connect(port(indexPort), baudRate(indexBaud), parityList(indexParity),
                           dataBits(indexDataBits), stopBitsList(indexStopBits), Handshake.None, 1000)
    End Sub

    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Handlers are removed before disconnecting so that no queued serial event reaches a
        ' closing form.
        RemoveHandler serialPort.DataReceived, AddressOf Receiving
        RemoveHandler serialPort.ConnectionChange, AddressOf StatusChanging
        serialPort.Disconnect()
        Dim frmTransactions As FormTransactions = New FormTransactions
        ' Nothing if the user never confirmed a serial number.
        frmTransactions.SerialNumber = serialNumber
        frmTransactions.Show()
    End Sub

    Private Sub FormMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Inizio della fase di connessione.
        StartConnection()
    End Sub

    Private Sub LblCancel_Click(sender As Object, e As EventArgs) Handles LblCancel.Click
        ' Once records have started arriving, the partial download is saved before closing.
        If status >= procedure.STATUS_6_DOWNLOADING Then
            UpdateTransactions()
        End If
        Me.Close()
    End Sub

    Private Sub LblCancel_MouseEnter(sender As Object, e As EventArgs) Handles LblCancel.MouseEnter
        LblCancel.ForeColor = Color.DeepSkyBlue
    End Sub

    Private Sub LblCancel_MouseLeave(sender As Object, e As EventArgs) Handles LblCancel.MouseLeave
        LblCancel.ForeColor = Color.DodgerBlue
    End Sub

    Private Sub LblCancel_MouseDown(sender As Object, e As MouseEventArgs) Handles LblCancel.MouseDown
        LblCancel.ForeColor = Color.SteelBlue
    End Sub

    Private Sub LblPercent_TextChanged(sender As Object, e As EventArgs) Handles LblPercent.TextChanged
        LblPercentBackground.Text = LblPercent.Text
    End Sub

    ''' <summary>
    ''' PnlPercent covers the part not yet done, so its width shrinks as value grows. Example: a
    ''' PnlBorder 202 px wide gives 200 usable px; at 25 percent, valuePercentage is 50 and
    ''' PnlPercent becomes 150 px.
    ''' </summary>
    Private Sub UpdatePercentControls(value As Decimal)
        Dim valueToPixels As Integer = PnlBorder.Width - 2
        Dim valuePercentage As Integer = (Math.Round(((valueToPixels / 100) * value), 0))
        PnlPercent.Width = valueToPixels - valuePercentage
        LblPercent.Text = Math.Round(value, 0) & "% Completato..."
        PnlBorder.Refresh()
    End Sub

    Private Sub BtnDownload_Click(sender As Object, e As EventArgs) Handles BtnDownload.Click
        StartDownload()
    End Sub

    Private Sub CmbSerialNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbSerialNumber.KeyDown
        If e.KeyValue = Keys.Enter Then
            ' The key is suppressed so the combo box does not also handle Enter.
            e.Handled = True
            e.SuppressKeyPress = True
            StartDownload()
        End If
    End Sub

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        Dim database As DatabaseManagement = New DatabaseManagement
        database.InitializeDatabase()
        ' Until StartDownload sets a real serial number, the grids show only rows without one.
        TransactionsBindingSource.Filter = "[S/N] IS NULL"
        LostTransactionsBindingSource.Filter = "[S/N] IS NULL"
        Try
            Me.TransactionsTableAdapter.Fill(Me.DataSetMain.Transactions)
            Me.LostTransactionsTableAdapter.Fill(Me.DataSetMain.LostTransactions)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        PnlSerialNumber.Visible = False
        PnlProgress.Visible = False
        ' Stays hidden until InitializeConnection finishes its first wait.
        PnlMain.Visible = False
        LblSerialNumber.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Stores one downloaded record. Any fiscal numbers skipped since the previous record become
    ''' empty placeholder rows, plus a LostTransactions entry for each, and the progress bar is
    ''' updated.
    ''' </summary>
    Private Sub ValidateTransaction(data As String)
        Dim maxFiscal As Integer
        If data.Length > DATALEN_SW Then maxFiscal = MAX_FISCAL_LA Else maxFiscal = MAX_FISCAL_SW
        ' Wrap-around: a start at or beyond the limit restarts numbering from 1.
        If fiscalStart >= maxFiscal Then fiscalStart = 1
        ' These Static counters persist across calls for the life of the form. They are
        ' (re)initialised whenever nPrevious is 0.
        Static nTotalTransaction As Integer
        Static nProcessed As Integer
        Static nPrevious As Integer
        If nPrevious = 0 Then
            nProcessed = 0
            nPrevious = fiscalStart - 1
            ' Count to download. Examples: start 10, last 15 gives 6; with limit 999999, start
            ' 999990 and last 5, it gives 999999-999990+5 = 14.
            If fiscalStart <= fiscalLast Then
                nTotalTransaction = fiscalLast - fiscalStart + 1
            Else
                nTotalTransaction = maxFiscal - fiscalStart + fiscalLast
            End If
        End If
        ' The fiscal number occupies characters 2-7; a non-numeric value drops the whole record.
        Dim strNumber As String = data.Substring(2, 6)
        If IsNumeric(strNumber) Then
            Dim nFiscal As Integer = strNumber
            ' A repeat of the previous number is ignored.
            If nFiscal = nPrevious Then Exit Sub
            Dim nRowCounter As Integer
            nProcessed += 1
            ' Placeholder loop. Example: previous 41 and received 44 add placeholders for 42 and
            ' 43. It does not run when nFiscal is not above nPrevious + 1.
            For nRowCounter = nPrevious + 1 To nFiscal - 1
                Dim newRow As DataRowView = TransactionsBindingSource.AddNew
                Dim newLost As DataRowView = LostTransactionsBindingSource.AddNew
                ' Records the placeholder's position in TransactionsBindingSource (Count - 1 right
                ' after AddNew). ValidateLostTransaction later finds the row to fill by this
                ' position.
                newLost("Index") = TransactionsBindingSource.Count - 1
                newLost("Code") = nRowCounter
                newLost("S/N") = serialNumber
                newRow("S/N") = serialNumber
                Me.Validate()
                TransactionsBindingSource.EndEdit()
                LostTransactionsBindingSource.EndEdit()
                ' Mono's BindingSource.AddNew leaves the position where it was, so its EndEdit
                ' does not commit the new rows: they are committed here.
                newRow.EndEdit()
                newLost.EndEdit()
                nProcessed += 1
            Next
            Dim timestamp As Date = Nothing
            Dim net As Decimal = Nothing
            Dim tare As Decimal = Nothing
            ' Long layout: day 8-9, month 11-12, two-digit year 14-15 (plus 2000), hour 16-17,
            ' minute 19-20, net 21-27 and tare 28-34. The short layout has the date only and net
            ' at 16-22, with no tare. Fields that fail IsNumeric keep their default values.
            If data.Length > DATALEN_SW Then
                If IsNumeric(data.Substring(8, 2)) And IsNumeric(data.Substring(11, 2)) And IsNumeric(data.Substring(14, 2)) And IsNumeric(data.Substring(16, 2)) And IsNumeric(data.Substring(19, 2)) Then
                    timestamp = New Date(CInt(data.Substring(14, 2)) + 2000, data.Substring(11, 2), data.Substring(8, 2), data.Substring(16, 2), data.Substring(19, 2), 0)
                End If
                strNumber = data.Substring(21, 7).Replace(".", currentSeparator).Replace(",", currentSeparator).Replace(" ", String.Empty)
                If IsNumeric(strNumber) Then net = strNumber
                strNumber = data.Substring(28, 7).Replace(".", currentSeparator).Replace(",", currentSeparator).Replace(" ", String.Empty)
                If IsNumeric(strNumber) Then tare = strNumber
            Else
                If IsNumeric(data.Substring(8, 2)) And IsNumeric(data.Substring(11, 2)) And IsNumeric(data.Substring(14, 2)) Then
                    timestamp = New Date(CInt(data.Substring(14, 2)) + 2000, data.Substring(11, 2), data.Substring(8, 2))
                End If
                strNumber = data.Substring(16, 7).Replace(".", currentSeparator).Replace(",", currentSeparator).Replace(" ", String.Empty)
                If IsNumeric(strNumber) Then net = strNumber
            End If
            Dim newDownload As DataRowView = TransactionsBindingSource.AddNew
            newDownload("Code") = nFiscal
            newDownload("DateTime") = timestamp
            newDownload("Net") = net
            newDownload("Tare") = tare
            newDownload("S/N") = serialNumber
            Me.Validate()
            TransactionsBindingSource.EndEdit()
            newDownload.EndEdit()
            nPrevious = nFiscal
            ' Percentage of the expected count. Example: 6 expected and 3 processed give 50.
            Dim completed As Decimal = 100 / nTotalTransaction * nProcessed
            UpdatePercentControls(completed)
        End If
    End Sub

    ''' <summary>
    ''' Handles a re-sent record in state 8. Only the head of the lost queue is checked; on a match,
    ''' its placeholder row is filled, the entry is removed and both tables are saved. A
    ''' non-matching reply is ignored, and VerifyLostTransactions asks for the head again.
    ''' </summary>
    Private Sub ValidateLostTransaction(data As String)
        If LostTransactionsBindingSource.Count > 0 Then
            Dim strNumber As String = data.Substring(2, 6)
            If IsNumeric(strNumber) Then
                Dim nFiscal As Integer = strNumber
                ' Reloads the lost list from the database, which was saved when state 7 ended,
                ' before the head entry is read.
                LostTransactionsTableAdapter.Fill(Me.DataSetMain.LostTransactions)
                Dim lostTransaction As DataRowView = LostTransactionsBindingSource(0)
                If CInt(lostTransaction("Code")) = nFiscal Then
                    ' "Index" is the placeholder position recorded by ValidateTransaction.
                    Dim restoredTransaction As DataRowView = TransactionsBindingSource(lostTransaction("Index"))
                    Dim timestamp As Date = Nothing
                    Dim net As Decimal = Nothing
                    Dim tare As Decimal = Nothing
                    If data.Length > DATALEN_SW Then
                        If IsNumeric(data.Substring(8, 2)) And IsNumeric(data.Substring(11, 2)) And IsNumeric(data.Substring(14, 2)) And IsNumeric(data.Substring(16, 2)) And IsNumeric(data.Substring(19, 2)) Then
                            timestamp = New Date(CInt(data.Substring(14, 2)) + 2000, data.Substring(11, 2), data.Substring(8, 2), data.Substring(16, 2), data.Substring(19, 2), 0)
                        End If
                        strNumber = data.Substring(21, 7).Replace(".", currentSeparator).Replace(",", currentSeparator).Replace(" ", String.Empty)
                        If IsNumeric(strNumber) Then net = strNumber
                        strNumber = data.Substring(28, 7).Replace(".", currentSeparator).Replace(",", currentSeparator).Replace(" ", String.Empty)
                        If IsNumeric(strNumber) Then tare = strNumber
                    Else
                        If IsNumeric(data.Substring(8, 2)) And IsNumeric(data.Substring(11, 2)) And IsNumeric(data.Substring(14, 2)) Then
                            timestamp = New Date(CInt(data.Substring(14, 2)) + 2000, data.Substring(11, 2), data.Substring(8, 2))
                        End If
                        strNumber = data.Substring(16, 7).Replace(".", currentSeparator).Replace(",", currentSeparator).Replace(" ", String.Empty)
                        If IsNumeric(strNumber) Then net = strNumber
                    End If
                    restoredTransaction("Code") = nFiscal
                    restoredTransaction("DateTime") = timestamp
                    restoredTransaction("Net") = net
                    restoredTransaction("Tare") = tare
                    restoredTransaction("S/N") = serialNumber
                    LostTransactionsBindingSource.RemoveAt(0)
                    UpdateTransactions()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called on every tick in state 4. It stops the timer at once, so status stays 4 until
    ''' StartDownload sets 5 and restarts the timer.
    ''' </summary>
    Private Sub InsertSerialNumber()
        ' Pesature presenti nel dispositivo.
        TimerApplication.Stop()
        ' A fiscalLast of 0 means the device reported no stored records.
        If fiscalLast > 0 Then
            ' Uses a separate dataset and adapter for the serial number list, so the form's own
            ' tables and filters are left untouched.
            Dim serialsDataSet As DataSetMain = New DataSetMain
            Dim transactionsAdapter As DataSetMainTableAdapters.TransactionsTableAdapter =
                New DataSetMainTableAdapters.TransactionsTableAdapter
            Dim serialsBindingSource As BindingSource = New BindingSource
            serialsBindingSource.DataSource = serialsDataSet
            serialsBindingSource.DataMember = "Transactions"
            Try
                transactionsAdapter.FillSerialNumbers(serialsDataSet.Transactions)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
            ' Caricamento delle option Serial Number del dispositivo.
            CmbSerialNumber.Items.Clear()
            For i = 0 To serialsBindingSource.Count - 1
                Dim currentSerial As String = CType(serialsBindingSource(i), DataRowView)("S/N").ToString
                ' Empty serial numbers are not offered.
                If Not (currentSerial = String.Empty) Then CmbSerialNumber.Items.Add(currentSerial)
            Next
            LblStatus.Text = "Dispositivo con memoria fiscale rilevato" & vbNewLine &
                "inserire il Serial Number:"
            PnlSerialNumber.Visible = True
            CmbSerialNumber.Focus()
        Else
            ' Dispositivo senza dati fiscali memorizzati.
            LblStatus.Text = "Nessuna pesata disponibile" & vbNewLine &
                "per il download ." & vbNewLine &
                "Attendere"
            ExitDownload()
        End If
    End Sub

    Private Sub StartDownload()
        ' Spaces are removed and the text is upper-cased, so "ab 12" and "AB12" select the same
        ' data; an empty entry only beeps.
        If Not (CmbSerialNumber.Text.Replace(" ", String.Empty) = String.Empty) Then
            serialNumber = CmbSerialNumber.Text.Replace(" ", String.Empty).ToUpper
            LblSerialNumber.Text = "S/N: " & serialNumber
            LblStatus.Text = "Avvio del download in corso ." & vbNewLine &
                    "Attendere"
            PnlSerialNumber.Visible = False
            UpdatePercentControls(0)
            PnlProgress.Visible = True
            Me.Refresh()
            ' Single quotes are doubled so the serial number stays inside the filter's string
            ' literal.
            TransactionsBindingSource.Filter = "[S/N] LIKE '" & serialNumber.Replace("'", "''") & "'"
            LostTransactionsBindingSource.Filter = "[S/N] LIKE '" & serialNumber.Replace("'", "''") & "'"
            If TransactionsBindingSource.Count > 0 Then
                ' The last row in the bound order gives the highest stored Code used to resume.
                Dim lastTransaction As DataRowView = TransactionsBindingSource(TransactionsBindingSource.Count - 1)
                fiscalStart = lastTransaction("Code")
                ' A stored number beyond what the device holds, or at the limit, restarts the
                ' download from the beginning.
                If fiscalStart > fiscalLast Or fiscalStart >= MAX_FISCAL_LA Then fiscalStart = 0
            Else
                fiscalStart = 0
            End If
            If fiscalLast = fiscalStart Then
                PnlProgress.Visible = False
                LblStatus.Text = "Nessuna nuova pesata" & vbNewLine &
                    "disponibile per il download ." & vbNewLine &
                    "Attendere"
                ExitDownload()
                Exit Sub
            End If
            ' The download starts at the first number not yet stored. Example: with 120 stored and
            ' 150 on the device, the request starts from 121.
            fiscalStart += 1
            status = procedure.STATUS_5_DOWNLOAD
            TimerApplication.Start()
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Commits pending edits, then writes both tables. Any exception returns False, and the caller
    ''' decides what happens next.
    ''' </summary>
    Private Function UpdateTransactions() As Boolean
        Try
            Me.Validate()
            TransactionsBindingSource.EndEdit()
            LostTransactionsBindingSource.EndEdit()
            Me.TransactionsTableAdapter.Update(Me.DataSetMain.Transactions)
            Me.LostTransactionsTableAdapter.Update(Me.DataSetMain.LostTransactions)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub VerifyLostTransactions()
        ' Validation timing.
        Static validationTiming As Integer
        If LostTransactionsBindingSource.Count > 0 Then
            ' Re-asks for the head of the lost queue on a fixed number of ticks. For example, with
            ' an Interval of 500 the limit is 5, so a request goes out every seventh call.
            If validationTiming > TimerApplication.Interval / 100 Then
                ' Request missing transactions.
                Dim lostTransaction As DataRowView = LostTransactionsBindingSource(0)
                Dim lostNumber As Integer = lostTransaction("Code")
                ' Request frame: STX, F, the fiscal number zero-padded to six digits, EOT.
                serialPort.Write(Chr(&H2) & "F" & lostNumber.ToString.PadLeft(6, "0"c) & Chr(&H4))
                validationTiming = 0
            Else
                validationTiming += 1
            End If
        Else
            ' Exit when the download process is completed.
            If validationTiming > TimerApplication.Interval / 10 Then
                LblStatus.Text = "Operazione completata ." &
                    vbNewLine & "Attendere"
                ExitDownload()
            Else
                validationTiming += 1
            End If
        End If
    End Sub

    Private Sub TimerApplication_Tick(sender As Object, e As EventArgs) Handles TimerApplication.Tick
        ' Both counters are Static, so they keep their values between ticks.
        Static maxDelay As Integer
        Static waitTiming As Integer
        ' Verifica delle pesate non ancora acquisite.
        If status = procedure.STATUS_8_VERIFY Then
            VerifyLostTransactions()
        ElseIf status = procedure.STATUS_7_DOWNLOADED Then
            ' Fase finale del download.
            If waitTiming > TimerApplication.Interval / 20 Then
                ' Salvataggio dei dati nel database.
                If UpdateTransactions() Then
                    status = procedure.STATUS_8_VERIFY
                    LblStatus.Text = "Download completato" &
                        vbNewLine & "Verifica in corso"
                Else
                    LblStatus.Text = "Impossibile salvare i dati ." &
                        vbNewLine & "Verificare il database ." &
                        vbNewLine & "Attendere"
                    ' A failed save ends the session without entering verification.
                    ExitDownload()
                End If
            Else
                waitTiming += 1
            End If
        ElseIf status = procedure.STATUS_6_DOWNLOADING Then
            ' Esecuzione del download.
            status = procedure.STATUS_7_DOWNLOADED
            waitTiming = 0
            ' Visualizzazione delle validazioni.
            If Not LblStatus.Text.Contains("Download in corso") Then LblStatus.Text = "Download in corso"
        ElseIf status = procedure.STATUS_5_DOWNLOAD Then
            ' Avvio del dowload.
            serialPort.Write(Chr(&H2) & "FALL" & fiscalStart.ToString.PadLeft(6, "0"c) & Chr(&H4))
            ' The timer is paused during the one-second wait, but DoEvents still lets received
            ' records be processed.
            TimerApplication.Stop()
            Dim t As Date = Now.AddMilliseconds(1000)
            Do While t > Now
                Application.DoEvents()
                Thread.Sleep(10)
            Loop
            TimerApplication.Start()
        ElseIf status = procedure.STATUS_4_FOUND Then
            ' Dispositivo provvisto di memoria fiscale individuato.
            InsertSerialNumber()
        ElseIf status = procedure.STATUS_3_RETRY Then
            ' Richiesta ripetuta durante la ricerca del dispositivo.
            If maxDelay >= 4800 Then
                status = procedure.STATUS_0_CONNECT
            Else
                maxDelay += baudRate(indexBaud)
            End If
            serialPort.Write(Chr(&H2) & "N" & Chr(&H4))
        ElseIf status = procedure.STATUS_2_REQUEST Then
            ' Richiesta di connessione al dispositivo.
            status = procedure.STATUS_3_RETRY
            serialPort.Write(String.Empty)
            ' Seeds the retry budget that the STATUS_3_RETRY step adds to.
            maxDelay = baudRate(indexBaud)
        ElseIf status = procedure.STATUS_1_CONNECTING Then
            ' Connessione in corso.
            status = procedure.STATUS_0_CONNECT
        ElseIf status = procedure.STATUS_0_CONNECT Then
            ' Avvio della ricerca del dispositivo.
            status = procedure.STATUS_1_CONNECTING
            ' Se la ricerca lo richiede, cambio parametri seriali.
            SwitchSerialParameters()
            If Not LblStatus.Text.Contains("Ricerca dispositivo in corso .") Then
                LblStatus.Text = "Ricerca dispositivo in corso ." &
                    vbNewLine & "Attendere"
            End If
        End If
        Dim startAppending As Integer = 0
        ' The dot animation works only on the text after the last line break.
        If LblStatus.Text.Contains(vbNewLine) Then startAppending = LblStatus.Text.LastIndexOf(vbNewLine) + vbNewLine.Length
        ' Animation cycle over four ticks: "Attendere", "  Attendere .", "    Attendere . .", "
        ' Attendere . . .". The last form has its six leading characters and all " . . ." removed,
        ' which brings it back to the first.
        If LblStatus.Text.EndsWith(" . . .") Then
            LblStatus.Text = LblStatus.Text.Remove(startAppending, 6).Replace(" . . .", String.Empty)
        Else
            LblStatus.Text = LblStatus.Text.Insert(startAppending, "  ") & " ."
        End If
    End Sub

    ''' <summary>
    ''' Shows the final message for five seconds with the timer stopped, running the same four-step
    ''' dot cycle, then closes. Closing opens FormTransactions through FormClosing.
    ''' </summary>
    Private Sub ExitDownload()
        TimerApplication.Stop()
        Dim d As Date = Now.AddSeconds(5)
        Do While Now < d
            If LblStatus.Text.Contains("      Attendere . . .") Then
                LblStatus.Text = LblStatus.Text.Replace("      Attendere . . .", "Attendere")
            ElseIf LblStatus.Text.Contains("Attendere") Then
                LblStatus.Text = LblStatus.Text.Replace("Attendere", "  Attendere .")
            End If
            Application.DoEvents()
            Thread.Sleep(TimerApplication.Interval)
        Loop
        Me.Close()
    End Sub

End Class
