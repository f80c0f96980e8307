Imports System.Drawing.Printing
Imports System.IO
Imports Fiscal_Manager
Imports Fiscal_Manager.DataSetMainTableAdapters

''' <summary>FormTransactions and ReportManagement as the program opens them, on the database stand-in.</summary>
Public Class FormTransactionsTests

    ''' <summary>Saves the weighings ("code dd/MM/yyyy HH:mm net tare S/N") and opens the list on a serial.</summary>
    Private Shared Function OpenList(serial As String, ParamArray weighings As String()) As FormTransactions
        ' Each list gets a fresh database of its own, so rows from earlier tests never show.
        NewDatabase()
        Dim data As New DataSetMain
        For Each line In weighings
            ' Fields are split on single spaces (code, date, time, net, tare, serial), so a serial
            ' may hold quotes but no space.
            Dim w = line.Split(" "c)
            ' Val reads a period as the decimal point whatever the culture, so "1250.5" is stored
            ' as 1250.5.
            data.Transactions.AddTransactionsRow(w(0), Date.ParseExact(w(1) & " " & w(2), "dd/MM/yyyy HH:mm", Nothing), Val(w(3)), Val(w(4)), w(5))
        Next
        Call New TransactionsTableAdapter().Update(data.Transactions)
        ' A start date far in the past puts every test weighing inside the range, and it also
        ' appears in the print title checked below.
        Global.Fiscal_Manager.My.MySettings.Default.DateStart = #1/1/2000#
        Dim list As New FormTransactions With {.SerialNumber = serial}
        list.Show()
        ' The layout panel shows only once loading has finished.
        WaitUntil(Function() list.TlpMain.Visible, 10)
        Return list
    End Function

    Private Shared Function Shown(list As FormTransactions) As String()
        ' Rows are read through the binding source, so they reflect its current filter and order.
        Return list.TransactionsBindingSource.Cast(Of DataRowView).Select(Function(r) $"{r("Code")} {r("S/N")}").ToArray()
    End Function

    ''' <summary>
    ''' These lines test the edges: a weighing at 23:59 and another at 00:00 the next day, code 1
    ''' repeated under another serial, and a serial holding both an apostrophe and a double quote.
    ''' </summary>
    Private Shared ReadOnly Weighings As String() = {
        "1 01/12/2026 08:30 1250.5 120 A1", "2 02/12/2026 23:59 980 95.5 A1",
        "3 03/12/2026 00:00 12 1 A1", "1 02/12/2026 10:00 500 50 B2", "4 02/12/2026 11:00 7 0 O'""1"}

    <Fact>
    Public Sub TheListShowsTheWeighingsOfTheDateRangeAndTheSerialNumber()
        Dim list = OpenList("A1", Weighings)
        Try
            Assert.Equal({"1 A1", "2 A1", "3 A1"}, Shown(list))
            ' With one serial chosen, the serial column is hidden.
            Assert.False(list.ColumnSerialNumber.Visible)

            PickDate(list.LblDateStart, #12/2/2026#)
            PickDate(list.LblDateEnd, #12/2/2026#)
            ' A range of 2 Dec to 2 Dec keeps the 23:59 weighing but not the one at 00:00 on 3
            ' Dec.
            Assert.Equal({"2 A1"}, Shown(list))
            Assert.Equal(#12/2/2026#.ToLongDateString, list.LblDateStart.Text)

            list.CmbSerialNumber.SelectedItem = "<tutti>"
            ' With every serial chosen, code 1 of B2 and the quoted serial join the same day's
            ' list.
            Assert.Equal({"2 A1", "1 B2", "4 O'""1"}, Shown(list))
            Assert.True(list.ColumnSerialNumber.Visible)
            list.CmbSerialNumber.SelectedItem = "O'""1"
            ' Selecting the serial with an apostrophe and a double quote filters to exactly its
            ' row.
            Assert.Equal({"4 O'""1"}, Shown(list))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub TheRangeCountsItsLastDayWholeAndEachEndMovesTheOther()
        Dim list = OpenList("A1", Weighings)
        Try
            PickDate(list.LblDateEnd, #12/2/2026#)
            Assert.Equal({"1 A1", "2 A1"}, Shown(list))
            ' A start after the end (3 Dec against 2 Dec) moves the end up to the start.
            PickDate(list.LblDateStart, #12/3/2026#)
            Assert.Equal(#12/3/2026#.ToLongDateString, list.LblDateEnd.Text)
            Assert.Equal({"3 A1"}, Shown(list))
            ' An end before the start moves the start down to 1 Dec.
            PickDate(list.LblDateEnd, #12/1/2026#)
            Assert.Equal(#12/1/2026#.ToLongDateString, list.LblDateStart.Text)
            Assert.Equal({"1 A1"}, Shown(list))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub NavigationMovesThroughTheListAndAHeldButtonRepeatsFaster()
        ' Thirty weighings give enough rows for the held button to move through.
        Dim list = OpenList("N1", Enumerable.Range(1, 30).Select(Function(n) $"{n} 01/12/2026 08:00 {n} 0 N1").ToArray())
        Try
            list.BtnLast.PerformClick()
            ' The label shows the one-based position and the total.
            Assert.Equal("30 di 30", list.LblNumRecords.Text)
            list.BtnBack.PerformClick()
            Assert.Equal("29 di 30", list.LblNumRecords.Text)
            list.BtnFirst.PerformClick()
            Assert.Equal("1 di 30", list.LblNumRecords.Text)

            ' Held for 3.3 s, next moves at 1 s, 2 s, 2.5 s and then every 200 ms; one move a second
            ' would give 3, and the click that releases it one more.
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list.BtnNext, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Dim release = Now.AddSeconds(3.3)
            WaitUntil(Function() Now > release, 5)
            list.BtnNext.PerformClick()
            Dim held = list.TransactionsBindingSource.Position
            ' The range absorbs timer jitter around the eight or so moves the schedule gives;
            ' Position is zero-based.
            Assert.InRange(held, 5, 20)
            Dim later = Now.AddSeconds(1.5)
            WaitUntil(Function() Now > later, 5)
            ' After the release, the position must stay put.
            Assert.Equal(held, list.TransactionsBindingSource.Position)

            ' Released off the button, with no click, back stops too.
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list.BtnBack, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            WaitUntil(Function() list.TransactionsBindingSource.Position < held, 5)
            ' The release point lies outside the button, so no click follows.
            GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list.BtnBack, {New MouseEventArgs(MouseButtons.Left, 1, -50, -50, 0)})
            held = list.TransactionsBindingSource.Position
            later = Now.AddSeconds(1.5)
            WaitUntil(Function() Now > later, 5)
            Assert.Equal(held, list.TransactionsBindingSource.Position)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub TheSearchGoesToTheWeighingOfAFiscalNumber()
        Dim list = OpenList("<tutti>", Weighings)
        Try
            list.TxbSearch.Text = " 3 "
            ' The padded " 3 " is trimmed and moves to the one row with code 3 among all serials.
            Assert.Equal("3 A1", $"{CType(list.TransactionsBindingSource.Current, DataRowView)("Code")} {CType(list.TransactionsBindingSource.Current, DataRowView)("S/N")}")
            ' The clear icon shows while the search box holds text.
            Assert.True(list.PnlCancelIcon.Visible)
            list.TxbSearch.Text = "99"
            ' A code with no row leaves the current row where it was.
            Assert.Equal(3, CType(list.TransactionsBindingSource.Current, DataRowView)("Code"))
            ' Neither a decimal nor a number past Integer's range is a fiscal number.
            list.TxbSearch.Text = "1,5"
            list.TxbSearch.Text = "99999999999"
            Assert.Equal(3, CType(list.TransactionsBindingSource.Current, DataRowView)("Code"))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub ThePreviewDrawsTheListOverItsPagesAndPrintsThemAgain()
        ' 150 rows spread the print over several pages.
        Dim list = OpenList("P1", Enumerable.Range(1, 150).Select(Function(n) $"{n} 01/12/2026 08:00 {n} 0 P1").ToArray())
        Try
            Dim title As String = Nothing
            Dim pages As New List(Of Integer)
            Dim pdfs = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
            ' Existing PDFs are counted first, so only a newly written one ends the wait below.
            Dim printed = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs, "*.pdf").Length, 0)
            Answering(
                Sub(form)
                    Dim preview = TryCast(form, PrintPreviewDialog)
                    ' The answer runs every 200 ms, so two recorded passes mark the dialog as done
                    ' and later ticks skip it.
                    If preview Is Nothing OrElse pages.Count = 2 Then Exit Sub
                    Dim document = preview.PrintPreviewControl.Document
                    title = document.DocumentName
                    For i = 1 To 2
                        ' Printing into a PreviewPrintController renders each page as an image, so
                        ' the number of images is the page count.
                        Dim pageImages As New PreviewPrintController
                        document.PrintController = pageImages
                        document.Print()
                        ' Printing twice checks that the document restarts from its first row on
                        ' each print.
                        pages.Add(pageImages.GetPreviewPageInfo().Length)
                    Next
                    ' The preview's print button prints on the default printer, a queue writing PDF.
                    Dim bar = preview.Controls.OfType(Of ToolBar)().Single()
                    ' Tag 0 marks the toolbar button that prints; OnButtonClick is protected, so
                    ' reflection raises it.
                    GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons.Cast(Of ToolBarButton).First(Function(b) Equals(b.Tag, 0)))})
                    preview.Close()
                End Sub, AddressOf list.BtnPrint.PerformClick, Function() pages.Count = 2, 30)
            WaitUntil(Function() Directory.Exists(pdfs) AndAlso Directory.GetFiles(pdfs, "*.pdf").Length > printed, 60)
            ' The slashes in the dates and in "S/N" appear as underscores in the document name.
            Assert.Equal("Ixdezo Fiscal Manager - Pesate dal 01_01_2000 al " & Now.ToString("dd_MM_yyyy") & " (S_N_ P1)", title)
            ' 150 rows must fill between two and ten pages.
            Assert.InRange(pages(0), 2, 10)
            Assert.Equal(pages(0), pages(1))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub TheExportWritesCsvAndPaddedTxtAlsoOverAFileAndRemembersTheType()
        Dim list = OpenList("A1", Weighings)
        ' A unique temporary folder keeps runs apart and is deleted at the end.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            Dim csv = Export(list, Path.Combine(folder, "pesate.csv"), 3)
            ' Type 3 writes CSV: every field quoted, codes padded to six digits, a period as the
            ' decimal point, and no serial column when one serial is chosen.
            Assert.Equal({"""000001"",""01/12/2026"",""1250.5"",""120""", """000002"",""02/12/2026"",""980"",""95.5""", """000003"",""03/12/2026"",""12"",""1"""}, File.ReadAllLines(csv))
            ' The chosen type is kept in the settings.
            Assert.Equal(3, Global.Fiscal_Manager.My.MySettings.Default.ExportDataExtension)

            ' An existing file makes the dialog ask before writing over it.
            File.WriteAllText(Path.Combine(folder, "pesate.txt"), "un file più vecchio")
            Dim txt = Export(list, Path.Combine(folder, "pesate.txt"), 4)
            ' Type 4 writes semicolon-separated text with comma decimals; net and tare are padded
            ' to their widest value, 6 and 4 characters here, and each line ends with a semicolon.
            Assert.Equal({"000001;01/12/2026;1250,5;120 ;", "000002;02/12/2026;980   ;95,5;", "000003;03/12/2026;12    ;1   ;"}, File.ReadAllLines(txt))
            Assert.Equal(4, Global.Fiscal_Manager.My.MySettings.Default.ExportDataExtension)

            ' With every serial the S/N is written too, its double quote doubled.
            list.CmbSerialNumber.SelectedItem = "<tutti>"
            ' With every serial chosen, the serial column is added.
            Assert.Contains("""000004"",""02/12/2026"",""7"",""0"",""O'""""1""", File.ReadAllLines(Export(list, Path.Combine(folder, "tutte.csv"), 3)))
        Finally
            CloseForms()
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>Exports through the program's dialog, choosing the file and its type, and waits for the end.</summary>
    Private Shared Function Export(list As FormTransactions, file As String, type As Integer) As String
        Dim finished = False
        Answering(
            Sub(form)
                If form.Text = "Esportazione Dati" Then
                    ' Only plain ComboBoxes are kept, which leaves the file-name box and the type
                    ' list.
                    Dim combos = AllControls(form).OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                    ' The type list is the combo with four entries, and the type is one-based.
                    Dim types = combos.First(Function(c) c.Items.Count = 4)
                    types.SelectedIndex = type - 1
                    combos.First(Function(c) c IsNot types).Text = file
                    Press(form, "Save")
                ElseIf form.GetType().Name = "MessageBoxForm" AndAlso AllControls(form).Any(Function(c) c.Text = "Cancel") Then
                    ' The dialog asks whether to write over the file.
                    Press(form, "OK")
                ElseIf form.GetType().Name = "MessageBoxForm" AndAlso Not finished Then
                    ' The export asks whether to open the file it wrote.
                    finished = True
                    ' The flag marks the export as finished, so a later message box is not
                    ' answered here.
                    Press(form, "No")
                End If
            End Sub, AddressOf list.BtnExport.PerformClick, Function() finished AndAlso Application.OpenForms.Count = 1, 30)
        Return file
    End Function

    <Fact>
    Public Sub AMarginGivesWayWhenTheOtherIsWiderThanASmallerPage()
        Dim settings As New FormPageSettings
        settings.Show()
        Try
            settings.CmbPageSize.SelectedIndex = 0
            settings.NumMarginRight.Value = 400
            settings.CmbPageSize.SelectedIndex = 4
            settings.NumMarginLeft.Value = 30
            ' After switching to the smaller page, a right margin of 400 leaves no room, so the
            ' left margin becomes 0 instead of 30.
            Assert.Equal(0, settings.Margins.Left)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub TheAboutBoxShowsTheAssemblyInformation()
        Dim about As New FormAbout
        about.Show()
        Try
            ' Every label is filled from the assembly's own attributes.
            Assert.Equal("Informazioni su Fiscal Manager", about.Text)
            Assert.Equal("Fiscal Manager", about.LabelProductName.Text)
            Assert.Equal("Versione 1.0.0.0", about.LabelVersion.Text)
            Assert.Equal("Copyright © 2013", about.LabelCopyright.Text)
            Assert.StartsWith("Descrizione:" & vbCrLf & vbCrLf & "Scarica le pesate", about.LabelBoxDescription.Text)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub DownloadOpensANewSearchAndTheListComesBackAsItWasLeft()
        Dim list = OpenList("A1", Weighings)
        list.Size = New Size(700, 450)
        PickDate(list.LblDateStart, #12/2/2026#)
        list.BtnDownload.PerformClick()
        ' Download disposes the list and opens a new search.
        Assert.True(list.IsDisposed)
        Assert.Single(Application.OpenForms.OfType(Of FormMain))
        CloseForms()

        ' The next start reads the saved settings; the database is the test's own.
        Dim database = Global.Fiscal_Manager.My.MySettings.Default.DatabaseConnectionString
        ' Reload drops the test's overrides along with the rest, so the test database is set again
        ' to stand beside the saved size and date.
        Global.Fiscal_Manager.My.MySettings.Default.Reload()
        Global.Fiscal_Manager.My.MySettings.Default.SetUserOverride("DatabaseConnectionString", database)
        Dim again As New FormTransactions With {.SerialNumber = "A1"}
        again.Show()
        Try
            WaitUntil(Function() again.TlpMain.Visible, 10)
            ' The size and start date left before the download come back in the new list.
            Assert.Equal(New Size(700, 450), again.Size)
            Assert.Equal(#12/2/2026#.ToLongDateString, again.LblDateStart.Text)
            ' From 2 Dec onward only codes 2 and 3 of A1 remain.
            Assert.Equal({"2 A1", "3 A1"}, Shown(again))
        Finally
            CloseForms()
        End Try
    End Sub

End Class
