''' <summary>
''' A window lists stored transactions from a typed data set, narrowed to a date range and
''' optionally one serial number, and lets the user browse, search, delete, save, print and export
''' them. On load the date range comes from settings. LoadTransactions then fills the serial-number
''' combo and the main table. Each change of dates or serial rebuilds the BindingSource filter in
''' SetFilter. Deletions only mark the list unsaved through SetSavedStatus, and the shared saved
''' flag decides whether closing asks to save or reload. Holding Back or Next starts a timer whose
''' interval shrinks the longer the button stays pressed.
''' </summary>
Public Class FormTransactions
    Const TXT_ALL As String = "<tutti>"
    Dim saved As Boolean
    Dim dateStart As Date
    Dim dateEnd As Date
    Dim currentSerialNumber As String
    Property SerialNumber() As String
        Get
            Return currentSerialNumber
        End Get
        Set(ByVal Value As String)
            currentSerialNumber = Value
        End Set
    End Property

    Private Sub FormTransactions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user prompts for unsaved changes and stores the settings.
        If e.CloseReason = CloseReason.UserClosing Then
            SaveRequest()
            ' Save current configuration...
            My.Settings.DateStart = dateStart
            ' A minimized state is never stored, and the size is stored only in the normal state,
            ' so a maximized window keeps the last restored size for the next start.
            If Me.WindowState <> FormWindowState.Minimized Then
                My.Settings.WindowState = Me.WindowState
                If Me.WindowState = FormWindowState.Normal Then
                    My.Settings.WindowSize = Me.Size
                End If
            End If
            ' Mono's application framework never raises Shutdown, where My.Settings saves on exit.
            My.Settings.Save()
        End If
    End Sub
    Private Sub FormTransactions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dateStart = My.Settings.DateStart
        dateEnd = Now.Date
        ' SetFilter runs before any data is loaded. Filling the combo in LoadTransactions raises
        ' SelectedIndexChanged, which calls SetFilter again with the chosen serial number.
        SetFilter()
        LoadTransactions()
        InitializeComponents()
    End Sub

    Private Sub SaveRequest()
        ' Check for modified informations
        If saved = False Then
            ' Answering No discards pending edits by reloading the table from the database, which
            ' also resets the saved flag.
            If MsgBox("L'archivio contiene modifiche non salvate." & vbCrLf & vbCrLf & "Salvare le modifiche?", MsgBoxStyle.YesNo) = vbYes Then
                SaveTransactions()
            Else
                LoadTransactions()
            End If
        End If
    End Sub
    Private Sub SaveTransactions()
        Try
            ' Validate commits any cell still being edited and EndEdit commits the current row, so
            ' Update sees every change. If Update throws, the flag stays unsaved and only the
            ' message is shown.
            Me.Validate()
            Me.TransactionsBindingSource.EndEdit()
            Me.TransactionsTableAdapter.Update(Me.DataSetMain.Transactions)
            SetSavedStatus(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub LoadTransactions()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Reload all Transactions with different Serial Numbers
            ' to fill TransactionsBindingSource and set filter
            Dim TempDataSetMain As New DataSetMain
            Dim TempTransactionsTableAdapter As New DataSetMainTableAdapters.TransactionsTableAdapter
            Dim TempTransactionsBindingSource As New BindingSource
            With TempTransactionsBindingSource
                .DataSource = TempDataSetMain
                .DataMember = "Transactions"
            End With
            ' A separate data set is filled here, so listing serial numbers does not touch the
            ' rows or filter of the main binding source.
            TempTransactionsTableAdapter.FillSerialNumbers(TempDataSetMain.Transactions)

            ' Populate ComboBox SerialNumber
            CmbSerialNumber.Items.Clear()
            ' Add default option (no filter)
            CmbSerialNumber.Items.Add(TXT_ALL)
            For i = 0 To TempTransactionsBindingSource.Count - 1
                Dim sn As String = CType(TempTransactionsBindingSource.Item(i), DataRowView).Item("S/N").ToString
                ' Rows with an empty serial add no combo entry, so "<tutti>" stays the only way to
                ' see them.
                If sn <> String.Empty Then
                    CmbSerialNumber.Items.Add(sn)
                End If
            Next

            ' The previous serial is reselected only if it is still in the list; otherwise index 0
            ' ("<tutti>") is chosen. Either assignment raises SelectedIndexChanged and thus
            ' SetFilter.
            If (currentSerialNumber IsNot Nothing) And (currentSerialNumber <> String.Empty) AndAlso CmbSerialNumber.Items.Contains(currentSerialNumber) Then
                CmbSerialNumber.SelectedItem = currentSerialNumber
            Else
                CmbSerialNumber.SelectedIndex = 0
            End If
            CmbSerialNumber.SelectionLength = 0

            ' The full table is loaded and the filter already set on the binding source limits
            ' what the grid shows.
            Me.TransactionsTableAdapter.Fill(Me.DataSetMain.Transactions)
            SetSavedStatus(True)
        Catch ex As Exception
            MsgBox("Impossibile accedere al database.", MsgBoxStyle.Information)
            LblStatus.Text = "Impossibile accedere al database..."
        End Try
        ' The cursor is restored outside the Try, so it resets even when the database cannot be
        ' reached.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub DeleteTransactions()
        Me.Cursor = Cursors.WaitCursor
        ' Each selected grid row is matched to its binding-source item by the ID column. Rows
        ' without a numeric ID, or whose ID is not found, are skipped. A failed removal shows its
        ' message and the loop goes on with the next row.
        For Each selRow As DataGridViewRow In Me.DataGridTransactions.SelectedRows
            Dim cellid = selRow.Cells(Me.ColumnID.Index).Value
            If IsNumeric(cellid) Then
                Dim index As Integer = Me.TransactionsBindingSource.Find("ID", CType(cellid, Integer))
                If index >= 0 Then
                    Try
                        Me.TransactionsBindingSource.RemoveAt(index)
                        ' Removal changes only the in-memory table; nothing reaches the database
                        ' until SaveTransactions runs.
                        SetSavedStatus(False)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Information)
                    End Try
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub SetSavedStatus(status As Boolean)
        ' The label is rewritten only when the state really changes. Because saved starts as
        ' False, the first load always sets the "aggiornata" text.
        If saved <> status Then
            saved = status
            If saved Then
                LblStatus.Text = "Lista pesate aggiornata..."
            Else
                LblStatus.Text = "Modifiche in sospeso..."
            End If
        End If
    End Sub
    Private Sub InitializeComponents()
        Me.Text = My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' Restore last window size and status
        Me.Size = My.Settings.WindowSize
        Me.WindowState = My.Settings.WindowState

        Me.DataGridTransactions.DefaultCellStyle.ForeColor = Color.Gainsboro
        Me.DataGridTransactions.RowHeadersDefaultCellStyle.ForeColor = Color.Gainsboro

        Me.TlpMain.Visible = False
    End Sub
    Private Sub FormTransactions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.TlpMain.Visible = True
    End Sub

    ' Navigator events
#Region "Navigator Events"
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        Me.TransactionsBindingSource.MoveFirst()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        Me.TransactionsBindingSource.MoveLast()
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        ' Clearing the flag makes the next timer tick stop auto-scrolling. The click itself still
        ' moves one record, so a short press moves exactly once.
        btnPressed = BTN_NONE
        Me.TransactionsBindingSource.MoveNext()
    End Sub
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        btnPressed = BTN_NONE
        Me.TransactionsBindingSource.MovePrevious()
    End Sub
    Private Sub BtnNext_MouseDown(sender As Object, e As EventArgs) Handles BtnNext.MouseDown
        ' The press only arms the timer; the first automatic step waits for the timer's current
        ' interval.
        StartAutoScroll(BTN_NEXT)
    End Sub
    Private Sub BtnBack_MouseDown(sender As Object, e As EventArgs) Handles BtnBack.MouseDown
        StartAutoScroll(BTN_BACK)
    End Sub
    Private Sub BtnBackNext_MouseUp(sender As Object, e As EventArgs) Handles BtnNext.MouseUp, BtnBack.MouseUp
        ' A release off the button raises no Click, so the auto-scroll is stopped here too.
        btnPressed = BTN_NONE
    End Sub
    ''' <summary>
    ''' Timer ticks keep stepping in this direction until btnPressed returns to BTN_NONE.
    ''' </summary>
    Private Sub StartAutoScroll(btn As Integer)
        btnPressed = btn
        Me.TimerBackNext.Start()
    End Sub
    Private Const BTN_NONE As Integer = 0
    Private Const BTN_BACK As Integer = 1
    Private Const BTN_NEXT As Integer = 2
    Private btnPressed As Integer = BTN_NONE
    Private Sub TimerBackNext_Tick(sender As Object, e As EventArgs) Handles TimerBackNext.Tick
        ' The Static counter keeps its value between ticks and counts the steps made during one
        ' press.
        Static i As Integer
        If btnPressed > BTN_NONE Then
            ' Hurry up...
            If i > 128 Then
                TimerBackNext.Interval = 1
            ElseIf i > 64 Then
                TimerBackNext.Interval = 5
            ElseIf i > 32 Then
                TimerBackNext.Interval = 10
            ElseIf i > 16 Then
                TimerBackNext.Interval = 20
            ElseIf i > 8 Then
                TimerBackNext.Interval = 50
            ElseIf i > 4 Then
                TimerBackNext.Interval = 100
            ElseIf i > 1 Then
                TimerBackNext.Interval = 200
            ElseIf i > 0 Then
                TimerBackNext.Interval = 500
            End If

            ' ... moving ...
            If btnPressed = BTN_NEXT Then
                Me.TransactionsBindingSource.MoveNext()
            Else
                Me.TransactionsBindingSource.MovePrevious()
            End If

            ' Increment counter
            i += 1
        Else
            ' Stop it!
            i = 0
            ' The stop happens on the first tick after release, and the interval goes back to 800
            ' ms so the next press again waits before repeating.
            TimerBackNext.Stop()
            TimerBackNext.Interval = 800
        End If
    End Sub
#End Region


    ' Data Events
#Region "Data Events"
    Private Sub BtnAddModify_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click, BtnModify.Click
        If sender Is Me.BtnAdd Then

        Else
            ' Modify current device
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Me.PnlConfirmDelete.Visible = True
    End Sub
    Private Sub BtnDelete_Leave(sender As Object, e As EventArgs) Handles BtnDelete.Leave
        ' Focus moving to the confirm button must not hide the panel, or its click could never be
        ' received.
        If Me.ActiveControl IsNot Me.BtnConfirmDelete Then
            Me.PnlConfirmDelete.Visible = False
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveTransactions()
    End Sub
#End Region

    ' Table events
#Region "Table Events"
    Private Sub TransactionsBindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles TransactionsBindingSource.CurrentChanged
        UpdateNavigatorControls()
    End Sub
    Private Sub TransactionsBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles TransactionsBindingSource.ListChanged
        UpdateNavigatorControls()
        ' After the list changes, the current row is selected again so the grid highlight matches
        ' the binding-source position.
        If Me.DataGridTransactions.CurrentRow IsNot Nothing Then
            If Me.DataGridTransactions.CurrentRow.Selected = False Then
                Me.DataGridTransactions.CurrentRow.Selected = True
            End If
        End If
    End Sub
    Private Sub DataGridTransactions_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridTransactions.CellDoubleClick
    End Sub
    Private Sub UpdateNavigatorControls()
        If Me.TransactionsBindingSource.Count > 0 Then
            Me.BtnModify.Enabled = True
            Me.BtnDelete.Enabled = True

            Dim s As String = "0"
            ' Position is -1 when there is no current item. The counter then reads "0 di N", and
            ' Modify and Delete are disabled while Next and Back keep their state. For example,
            ' position 2 with 10 records shows "3 di 10".
            If Me.TransactionsBindingSource.Position >= 0 Then
                s = (Me.TransactionsBindingSource.Position + 1).ToString
                Me.BtnNext.Enabled = True
                Me.BtnBack.Enabled = True
            Else
                Me.BtnModify.Enabled = False
                Me.BtnDelete.Enabled = False
            End If
            s &= " di " & Me.TransactionsBindingSource.Count
            Me.LblNumRecords.Text = s
        Else
            Me.LblNumRecords.Text = " Lista vuota "
            Me.BtnNext.Enabled = False
            Me.BtnBack.Enabled = False
            Me.BtnModify.Enabled = False
            Me.BtnDelete.Enabled = False
        End If
    End Sub
    Private Sub BtnConfirmDelete_Click(sender As Object, e As EventArgs) Handles BtnConfirmDelete.Click
        DeleteTransactions()
        Me.PnlConfirmDelete.Visible = False
    End Sub
#End Region

    ' Filter Pannel...
#Region "Filter Pannel"
    Private Sub LblDateStart_Click(sender As Object, e As EventArgs) Handles LblDateStart.Click
        ' a bit of polish before calling the form...
        Dim f As New FormDate
        f.Calendar.SetDate(dateStart)
        ' The X value works out to the label's screen left edge plus half its width minus half the
        ' dialog width, which centres the dialog under the label. The Y value is the label's
        ' screen bottom plus 5 pixels.
        f.Location = New Point(Screen.FromControl(Me).Bounds.Left - Me.LblDateStart.PointToClient(Screen.FromControl(Me).Bounds.Location).X + CInt(Me.LblDateStart.Width / 2) - CInt(f.Width / 2), Screen.FromControl(Me).Bounds.Top - Me.LblDateStart.PointToClient(Screen.FromControl(Me).Bounds.Location).Y + Me.LblDateStart.Height + 5)

        'The new location for this form is near the Label position.
        f.ShowDialog()
        ' The calendar selection is read however the dialog was closed.
        dateStart = f.Calendar.SelectionStart
        f.Dispose()
        ' The range stays ordered: an end date earlier than the new start is moved up to the
        ' start.
        If DateTime.Compare(dateEnd, dateStart) < 0 Then
            dateEnd = dateStart
        End If
        SetFilter()
    End Sub
    Private Sub LblDateEnd_Click(sender As Object, e As EventArgs) Handles LblDateEnd.Click
        ' a bit of polish before calling the form...
        Dim f As New FormDate
        f.Calendar.SetDate(dateEnd)
        f.Location = New Point(Screen.FromControl(Me).Bounds.Left - Me.LblDateEnd.PointToClient(Screen.FromControl(Me).Bounds.Location).X + CInt(Me.LblDateEnd.Width / 2) - CInt(f.Width / 2), Screen.FromControl(Me).Bounds.Top - Me.LblDateEnd.PointToClient(Screen.FromControl(Me).Bounds.Location).Y + Me.LblDateEnd.Height + 5)

        'The new location for this form is near the Label position.
        f.ShowDialog()
        dateEnd = f.Calendar.SelectionStart
        f.Dispose()
        ' The mirror rule applies: a start later than the new end is moved back to the end.
        If DateTime.Compare(dateStart, dateEnd) > 0 Then
            dateStart = dateEnd
        End If
        SetFilter()
    End Sub
    Private Sub CmbSerialNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSerialNumber.SelectedIndexChanged
        Dim idx As Integer = Me.CmbSerialNumber.SelectedIndex
        If idx >= 0 Then
            ' With one serial chosen every visible row shares it, so its column is hidden. Print
            ' and export read this visibility to decide whether the serial goes in their titles.
            If idx > 0 Then
                Me.ColumnSerialNumber.Visible = False
            Else
                Me.ColumnSerialNumber.Visible = True
            End If
            ' Index 0 stores the literal "<tutti>", which SetFilter recognises and leaves out of
            ' the filter.
            currentSerialNumber = Me.CmbSerialNumber.Items.Item(idx).ToString
            SetFilter()
        End If
    End Sub
    Private Sub TxbSearch_Enter(sender As Object, e As EventArgs) Handles TxbSearch.Enter
        ' User entered the searchbox
        Me.PnlSearchIcon.Visible = False
    End Sub
    Private Sub TxbSearch_Leave(sender As Object, e As EventArgs) Handles TxbSearch.Leave
        If Me.TxbSearch.Text = String.Empty Then
            Me.PnlSearchIcon.Visible = True
        End If
    End Sub
    Private Sub PnlSearchIcon_Click(sender As Object, e As EventArgs) Handles PnlSearchIcon.Click
        Me.TxbSearch.Focus()
    End Sub
    Private Sub PnlCancelIcon_Click(sender As Object, e As EventArgs) Handles PnlCancelIcon.Click
        ' Clean search box
        Me.TxbSearch.Text = String.Empty
        ' Clearing the text raises TextChanged, which hides the cancel icon. Dropping focus
        ' triggers Leave, which shows the search icon again because the box is now empty.
        Me.ActiveControl = Nothing
    End Sub
    Private Sub TxbSearch_TextChanged(sender As Object, e As EventArgs) Handles TxbSearch.TextChanged
        Dim ricerca As String = Me.TxbSearch.Text
        ' Text made only of spaces hides the cancel icon and does not search. Other text is
        ' trimmed of leading and trailing spaces before searching.
        If ricerca.Replace(" ", String.Empty) <> String.Empty Then
            ' Show Cancel icon
            Me.PnlCancelIcon.Visible = True
            SearchFiscal(Me.TxbSearch.Text.TrimStart(" "c).TrimEnd(" "c))
        Else
            Me.PnlCancelIcon.Visible = False
        End If
    End Sub
    Private Sub SearchFiscal(text As String)
        ' Only a whole number that fits an Integer is searched; anything else leaves the position.
        Dim n As Integer
        If Integer.TryParse(text, n) Then
            ' Find returns the first row whose Code equals the number, or -1, in which case
            ' nothing moves.
            Dim index As Integer = Me.TransactionsBindingSource.Find("Code", n)
            If index >= 0 Then
                Me.TransactionsBindingSource.Position = index
            End If
        End If
    End Sub
    Private Sub SetFilter()
        ' The upper bound is midnight after dateEnd and is exclusive, so the whole end day is
        ' included. For a single day D the filter keeps times from D 00:00 up to but not including
        ' D+1 00:00.
        Dim filter As String = "(DateTime >= '" & dateStart.ToString & "') AND (DateTime < '" & dateEnd.AddDays(1).ToString & "')"
        If (currentSerialNumber <> String.Empty) And (currentSerialNumber <> TXT_ALL) Then
            ' Single quotes are doubled so the serial stays one string literal inside the filter
            ' expression.
            filter &= " AND ([S/N] LIKE '" & currentSerialNumber.Replace("'", "''") & "')"
        End If
        ' The filter is reassigned only when the text differs, which avoids refiltering and extra
        ' ListChanged events.
        If Me.TransactionsBindingSource.Filter <> filter Then
            Me.TransactionsBindingSource.Filter = filter
        End If

        ' Update date labels text
        Me.LblDateStart.Text = dateStart.ToLongDateString
        Me.LblDateEnd.Text = dateEnd.ToLongDateString
    End Sub
#End Region

    ' More...
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim ReportManagement As New ReportManagement
        ReportManagement.DataGrid = Me.DataGridTransactions
        Dim Title = "Ixdezo Fiscal Manager - Pesate"
        ' A single-day range is titled "del <day>", and a longer range "dal <start> al <end>".
        If dateStart.Date = dateEnd.Date Then
            Title &= " del " & dateStart.ToShortDateString
        Else
            Title &= " dal " & dateStart.ToShortDateString & " al " & dateEnd.ToShortDateString
        End If
        ' A hidden serial column means one serial is selected, so it is added to the title.
        If Me.ColumnSerialNumber.Visible = False Then
            Title &= " (S/N: " & currentSerialNumber & ")"
        End If
        ReportManagement.Title = Title
        ReportManagement.Preview()
    End Sub
    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click
        Dim ReportManagement As New ReportManagement
        ReportManagement.DataGrid = Me.DataGridTransactions
        Dim Title = "Pesate"
        ' In the export title the serial replaces the word "Pesate" rather than being appended.
        If Me.ColumnSerialNumber.Visible = False Then Title = "SN " & currentSerialNumber
        If dateStart.Date = dateEnd.Date Then
            Title &= " del " & dateStart.ToShortDateString
        Else
            Title &= " dal " & dateStart.ToShortDateString & " al " & dateEnd.ToShortDateString
        End If
        ReportManagement.Title = Title
        ReportManagement.ExportToFile()
    End Sub

    Private Sub BtnDownload_Click(sender As Object, e As EventArgs) Handles BtnDownload.Click
        ' This window is closed once the other form is shown.
        Dim DlForm As New FormMain
        DlForm.Show()
        Me.Close()
    End Sub

    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
        Dim AboutForm As New FormAbout
        AboutForm.ShowDialog()
    End Sub

End Class
