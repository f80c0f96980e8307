Imports System.Drawing.Printing
Imports System.IO

Public Class ReportManagement
    '\\ *************************************************************************************************************************
    '\\ *** Routine per la gestione della stampa, anteprima di stampa e dell'esportazione su file 
    '\\ *** dei dati con possibilità di selezionare il tipo di file da generare: XLS, CSV e TXT (8/04/2013)
    '\\ *************************************************************************************************************************

    '\\ *************************************************************************************************************************
    '\\ *** GESTIONE GENERALE
    '\\ *************************************************************************************************************************

    '\\ *** Propriatà private della classe

    Dim titleReport As String 'titolo della stampa
    Dim dataGridReport As System.Windows.Forms.DataGridView 'modulo dei dati da stampare
    ''' <summary>
    ''' The base font sizes 10 and 14 are multiplied by this factor. For example, 1.2 gives 12 and
    ''' 16.8 points.
    ''' </summary>
    Dim fontZoom As Single 'fattore di scala SFONTATURA del testo memorizzato nella pagina di configurazione

    '\\ *** Proprietà a livello di classe per la gestione della stampa

    Private pageCounter As Integer 'conta le pagine stampate
    ''' <summary>
    ''' recordCounter and pageCounter live on the instance because PrintPage is raised once per
    ''' page. Each call resumes at the grid row where the previous page stopped. They are zeroed
    ''' before every run and again in EndPrint.
    ''' </summary>
    Private recordCounter As Integer 'conta i record processati

    '\\ *************************************************************************************************************************
    '\\ *** PROPRIETA' CLASSE
    '\\ *************************************************************************************************************************

    '\\ *** Titolo della stampa
    Property Title() As String
        'Lettura proprietà
        Get
            Return titleReport
        End Get
        'Scrittura proprietà
        Set(ByVal value As String)
            titleReport = value
        End Set
    End Property

    '\\ *** Nome del controllo datagrid comprensivo dei filtri che carica i dati da stampare
    Public Property DataGrid() As System.Windows.Forms.DataGridView
        Get
            Return dataGridReport
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridView)
            dataGridReport = value
        End Set
    End Property

    '\\ *************************************************************************************************************************
    '\\ *** METODI PUBBLICI DELLA CLASSE
    '\\ *************************************************************************************************************************

    '\\ *** Metodo che si occupa della stampa del report
    Public Sub Print()
        ' Print and Preview build the document the same way. A change to the page setup must be
        ' made in both.
        Dim document As New PrintDocument

        AddHandler document.PrintPage, AddressOf Me.Report_PrintPage

        '\\ *** ISTRUZIONI ESEGUITE ALLA FINE DELLA STAMPA
        AddHandler document.EndPrint, AddressOf Me.Report_EndPrint

        '\\ *** Recupero Delle Impostazioni Pagina
        Dim FrmPageSettings As New FormPageSettings

        'Carica le impostazioni di pagina
        FrmPageSettings.LoadPageSettings()
        'Imposta il fattore di scala font
        fontZoom = FrmPageSettings.FontZoom

        '\\ *** Recupero elenco stampanti disponibili
        Dim listPrinter As New List(Of String)
        ' The saved printer is applied only if it is still installed. Otherwise the system default
        ' printer is kept.
        For Each obj As String In PrinterSettings.InstalledPrinters
            listPrinter.Add(obj)
        Next

        '\\ *** Gestione Stampante
        If listPrinter.Contains(FrmPageSettings.Printer) = True Then
            'Nome
            document.PrinterSettings.PrinterName = FrmPageSettings.Printer
        End If
        'Orientamento
        document.DefaultPageSettings.Landscape = FrmPageSettings.Landscape

        '\\ *** Gestione Carta
        Dim indexPaper As Integer
        Dim paperWidth As Integer
        Dim paperHeight As Integer
        Dim PaperPrinting As System.Drawing.Printing.PaperSize

        'Recupera l'indice della carta impostata
        indexPaper = FrmPageSettings.SizeIndex

        'Dimensioni della carta
        paperWidth = FrmPageSettings.Sizes(indexPaper).Width
        ' Sizes and KindList are read with the same SizeIndex, so the two lists must stay in the
        ' same order.
        paperHeight = FrmPageSettings.Sizes(indexPaper).Height

        'Creo un nuovo oggetto PaperSize
        PaperPrinting = New PaperSize(FrmPageSettings.KindList(indexPaper), paperWidth, paperHeight)

        PaperPrinting.PaperName = FrmPageSettings.KindList(indexPaper)

        'Assegno alla proprietà PaperSize il mio oggetto
        document.DefaultPageSettings.PaperSize = PaperPrinting

        '\\ *** Margini Carta
        document.DefaultPageSettings.Margins = FrmPageSettings.Margins

        'Elimina eventuali caratteri non ammessi dal nome del documento
        document.DocumentName = CleanText(titleReport)

        ' Counters are zeroed before printing, so a job that ended without EndPrint does not start
        ' mid-grid.
        recordCounter = 0
        pageCounter = 0

        '\\ *** ESECUZIONE STAMPA
        Try
            ' Print errors are shown to the user and are not passed on.
            document.Print()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '\\ *** Metodo che si occupa della visualizzazione del report con il suo layout
    Public Sub Preview()
        Dim document As New PrintDocument

        AddHandler document.PrintPage, AddressOf Me.Report_PrintPage

        '\\ *** ISTRUZIONI ESEGUITE ALLA FINE DELLA STAMPA
        AddHandler document.EndPrint, AddressOf Me.Report_EndPrint

        '\\ *** Recupero Delle Impostazioni Pagina
        Dim FrmPageSettings As New FormPageSettings

        'Carica le impostazioni di pagina
        FrmPageSettings.LoadPageSettings()
        'Imposta il fattore di scala font
        fontZoom = FrmPageSettings.FontZoom

        '\\ *** Recupero elenco stampanti disponibili
        Dim listPrinter As New List(Of String)
        For Each obj As String In PrinterSettings.InstalledPrinters
            listPrinter.Add(obj)
        Next

        '\\ *** Gestione Stampante
        If listPrinter.Contains(FrmPageSettings.Printer) = True Then
            'Nome
            document.PrinterSettings.PrinterName = FrmPageSettings.Printer
        End If
        'Orientamento
        document.DefaultPageSettings.Landscape = FrmPageSettings.Landscape

        '\\ *** Gestione Carta
        Dim indexPaper As Integer
        Dim paperWidth As Integer
        Dim paperHeight As Integer
        Dim PaperPrinting As System.Drawing.Printing.PaperSize

        'Recupera l'indice della carta impostata
        indexPaper = FrmPageSettings.SizeIndex

        'Dimensioni della carta
        paperWidth = FrmPageSettings.Sizes(indexPaper).Width
        paperHeight = FrmPageSettings.Sizes(indexPaper).Height

        'Creo un nuovo oggetto PaperSize
        PaperPrinting = New PaperSize(FrmPageSettings.KindList(indexPaper), paperWidth, paperHeight)

        PaperPrinting.PaperName = FrmPageSettings.KindList(indexPaper)

        'Assegno alla proprietà PaperSize il mio oggetto
        document.DefaultPageSettings.PaperSize = PaperPrinting

        '\\ *** Margini Carta
        document.DefaultPageSettings.Margins = FrmPageSettings.Margins

        'Elimina eventuali caratteri non ammessi dal nome del documento
        document.DocumentName = CleanText(titleReport)

        recordCounter = 0
        pageCounter = 0

        '\\ *** DIALOG ANTEPRIMA DI STAMPA
        Dim previewDialog As New PrintPreviewDialog
        previewDialog.StartPosition = FormStartPosition.CenterScreen
        previewDialog.ShowIcon = False
        previewDialog.PrintPreviewControl.Zoom = 1   'zoom predefinito al 100%
        previewDialog.PrintPreviewControl.StartPage = 0   'l'anteprima parte dalla prima pagina

        '\\ *** Assegna il documento all'anteprima
        previewDialog.PrintPreviewControl.Document = document

        '\\ *** Imposta dimesioni massime finestra
        Dim display As System.Windows.Forms.Screen
        Dim pageWidth As Integer
        Dim pageHeight As Integer

        ' The preview window size is capped by the working area of the screen that shows FormMain,
        ' minus 50.
        display = System.Windows.Forms.Screen.FromControl(FormMain)

        '\\ *** Set Width
        If document.DefaultPageSettings.Landscape = True Then
            ' In landscape the paper's height becomes the window width. For example, an 850 by
            ' 1100 page in portrait on a 1920 by 1040 working area gives a window 850 wide and 990
            ' tall.
            pageWidth = document.DefaultPageSettings.PaperSize.Height
            pageHeight = document.DefaultPageSettings.PaperSize.Width
        Else
            pageWidth = document.DefaultPageSettings.PaperSize.Width
            pageHeight = document.DefaultPageSettings.PaperSize.Height
        End If

        If display.WorkingArea.Width - 50 > pageWidth Then
            previewDialog.Width = pageWidth
        Else
            previewDialog.Width = display.WorkingArea.Width - 50
        End If

        '\\ *** Set Height
        If display.WorkingArea.Height - 50 > pageHeight Then
            previewDialog.Height = pageHeight
        Else
            previewDialog.Height = display.WorkingArea.Height - 50
        End If

        ' Mono's preview gives its print button (tag 0 of its ToolBar) no action and keeps its own
        ' controller on the document, so there the button prints here through the printer's
        ' controller; .NET's preview has a ToolStrip and prints by itself.
        For Each bar As ToolBar In previewDialog.Controls.OfType(Of ToolBar)()
            AddHandler bar.ButtonClick,
                Sub(s, e)
                    If Not Equals(e.Button.Tag, 0) Then Exit Sub
                    Dim previewController As PrintController = document.PrintController
                    document.PrintController = New StandardPrintController
                    document.Print()
                    document.PrintController = previewController
                End Sub
        Next

        Try
            previewDialog.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '\\ *************************************************************************************************************************
    '\\ *** GESTIONE STAMPA SU CARTA
    '\\ *************************************************************************************************************************

    '\\ *** Funzione che si occupa della gestione e della formattazione delle pagina del documento
    Private Sub Report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Any error while drawing is shown in a message box. HasMorePages then stays False, so the
        ' job ends after this page.
        Try

            '\\ *** Font utilizzati in stampa (al font viene applicato il fattore di scala)
            Dim fontReport As New System.Drawing.Font("Arial", 10 * fontZoom, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            Dim fontReportB As New System.Drawing.Font("Arial", 10 * fontZoom, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
            Dim fontReportBig As New Font("Arial", 14 * fontZoom, FontStyle.Bold, GraphicsUnit.Point)

            '\\ *** Altezza delle singole righe composte con il font Arial 10
            Dim lineHeight As Single = fontReport.GetHeight(e.Graphics) * 1.5

            '\\ Dimensioni e margini del foglio
            Dim pageWidth As Integer = e.MarginBounds.Width
            Dim pageHeight As Integer = e.MarginBounds.Height
            Dim pageLeft As Integer = e.MarginBounds.Left
            Dim pageRight As Integer = e.MarginBounds.Right
            Dim pageTop As Integer = e.MarginBounds.Top
            ' One line height is kept free at the bottom of the margin area. The row loop stops
            ' above pageBottom, and the page number is drawn at pageBottom, inside that reserved
            ' line.
            Dim pageBottom As Integer = e.MarginBounds.Bottom - lineHeight

            '\\ *** Numero di righe e colonne dei dati
            Dim numRow As Integer = dataGridReport.RowCount
            Dim numCol As Integer = dataGridReport.ColumnCount

            '\\ *** Lista contenitore delle ampiezze della cella [posizione]
            Dim listWidth As New List(Of Single)

            '\\ *** Posizione verticale del cursore durante la stampa
            Dim posY As Single = pageTop
            Dim posX As Single = 0

            '\\ *** Calcola la dimensione in RELATIVA solo delle colonne visibili
            For i = 0 To numCol - 1
                If ColumnEnabled(i) = True Then
                    ' posX here is the sum of the widths of the printable columns in grid pixels.
                    ' The next loop scales each width to the page. For example, with widths 100
                    ' and 300 and a page 800 wide, the columns get 200 and 600. The division only
                    ' runs for enabled columns, so with none enabled nothing is divided.
                    posX = posX + dataGridReport.Columns(i).Width
                End If
            Next i

            '\\ *** RIPARAMETRA AL LAYOUT (CONVERSIONE DELLE DIMENSIONI COLONNA IN STAMPA)
            For i = 0 To numCol - 1
                'Considera le colonne abilitate
                If ColumnEnabled(i) = True Then
                    'Converte l'ampiezza della colonna in base alla larghezza della pagina
                    listWidth.Add((pageWidth * dataGridReport.Columns(i).Width) / posX)
                Else
                    ' Disabled columns still get a 0 entry. This keeps listWidth aligned with grid
                    ' column indexes, so listWidth(i) always matches Columns(i).
                    listWidth.Add(0)
                End If
            Next i

            '\\ *** STAMPA DELL'INTESTAZIONE NELLA PAGINA *********************************

            '\\ *** TITOLO DELLA STAMPA ************************************************************

            Dim myText As String

            'Titolo della stampa
            lineHeight = fontReportBig.GetHeight(e.Graphics) * 2
            myText = AbrString(titleReport, fontReportBig, pageLeft, pageRight, e)

            e.Graphics.DrawString(myText, fontReportBig, System.Drawing.Brushes.Black, pageLeft, posY)
            ' The title takes twice the height of the 14-point font.
            posY = posY + lineHeight

            ' HEADER DELLE COLONNE DEL REPORT ******************************************************

            Dim posHeaderX As Single

            Dim headerText As String
            Dim headerCentro As Single

            ' Restores the row height after the title used twice the big font height. The header,
            ' the row loop test and the borders all rely on this 1.5 times value.
            lineHeight = fontReport.GetHeight(e.Graphics) * 1.5

            'Stampa la linea orizzontale superiore di separazione
            e.Graphics.DrawLine(System.Drawing.Pens.Black, pageLeft, posY, pageRight, posY)

            'Stampa la linea verticale sinistra della cella
            e.Graphics.DrawLine(System.Drawing.Pens.Black, pageLeft, posY, pageLeft, posY + lineHeight)

            'Stampa la linea verticale destra della cella
            e.Graphics.DrawLine(System.Drawing.Pens.Black, pageRight, posY, pageRight, posY + lineHeight)

            posHeaderX = pageLeft

            'Stampa l'intestazione delle colonne
            For i = 0 To numCol - 1
                If ColumnEnabled(i) = True Then
                    headerText = AbrString(dataGridReport.Columns(i).HeaderText, fontReportB, posHeaderX, posHeaderX + listWidth(i), e)

                    'Misura la dimensione della stringa per ottenere il centro del testo da stampare all'interno della cella
                    headerCentro = (e.Graphics.MeasureString(headerText, fontReportB).Width) / 2

                    ' The text is centered in the cell: x = cell left + half the cell width - half
                    ' the text width. For example, a cell at 100 that is 200 wide, with text 60
                    ' wide, is drawn at 170. lineHeight / 6 drops the text slightly below the top
                    ' border.
                    e.Graphics.DrawString(headerText, fontReportB, System.Drawing.Brushes.Black, posHeaderX + listWidth(i) / 2 - headerCentro, posY + lineHeight / 6)
                    posHeaderX = posHeaderX + listWidth(i)
                End If
            Next

            posY = posY + lineHeight

            ' STAMPA RIGHE DEL REPORT ******************************************************

            Dim posContentX As Single
            Dim contentText As String
            Dim contentCentro As Single

            'Stampa le righe del report
            Dim firstRecord As Integer = recordCounter
            While (posY + lineHeight < pageBottom) And (recordCounter < numRow)

                '\\ *** GESTIONE STAMPA RIGHE A PIU' LINEE **********************************************************************

                'Calcola il numero massimo di linee che compongono il record per poter tracciare correttamente la linea di separazione
                Dim maxLineUsed As Integer = 1

                'Stampa una linea nelle varie colonne
                For i = 0 To numCol - 1
                    If ColumnEnabled(i) = True Then
                        Dim numLine As Integer = 1

                        ' The indexer takes the column first and the row second.
                        Dim cellText As String = dataGridReport(i, recordCounter).FormattedValue.ToString

                        'Verifica se il contenuto inserito su più linee
                        If cellText.Contains(vbLf) = True Then
                            Dim listStr As New List(Of String)

                            'Carica array con contenuto diviso su più linee
                            Dim arrayText As String() = cellText.Split(vbLf)
                            ' Splitting on LF and then trimming CR handles both LF and CRLF text,
                            ' so no stray CR ends up in the printed line.
                            For j = 0 To arrayText.Length - 1
                                'Costruisce array con contenuto senza "Chr(10)" e "Chr(13)"
                                Dim str As String = arrayText(j).Trim(Chr(13)).Trim(Chr(10))
                                'Carica criterio verificato
                                If str.Trim(" ") <> String.Empty Then
                                    listStr.Add(str)
                                End If
                            Next
                            ' Blank lines are dropped before counting. If every line is blank,
                            ' numLine becomes 0, but maxLineUsed starts at 1, so the row still
                            ' takes one line.
                            numLine = listStr.Count
                        End If

                        'Memorizza il numero maggiore di linee che compongono il contenuto del record
                        If maxLineUsed < numLine Then
                            maxLineUsed = numLine
                        End If

                    End If
                Next

                'Verifica se il record trova spazio nella pagina corrente, altrimenti passa alla successiva
                If Not (posY + lineHeight * maxLineUsed < pageBottom) AndAlso recordCounter > firstRecord Then
                    ' A row that does not fit is left for the next page. recordCounter is not
                    ' advanced, so the whole row, including all its lines, is printed first on the
                    ' next page. A row taller than a whole page is printed cut at the bottom, as the
                    ' first row of its page, so that the job ends.
                    Exit While
                End If

                '\\ *** STAMPA RECORD VERA E PROPRIA *********************************************************************

                posContentX = pageLeft

                'Stampa riga principale delle varie colonne
                For i = 0 To numCol - 1
                    If ColumnEnabled(i) = True Then

                        Dim cellText As String = dataGridReport(i, recordCounter).FormattedValue.ToString

                        'Verifica se il contenuto inserito su più linee
                        If cellText.Contains(vbLf) = True Then
                            ' j is the line offset within the cell. It grows only for drawn lines,
                            ' and each drawn line sits one lineHeight lower than the previous one.
                            Dim j = 0
                            Dim listStr As New List(Of String)

                            'Carica array con contenuto diviso su più linee
                            Dim arrayText As String() = cellText.Split(vbLf)
                            For k = 0 To arrayText.Length - 1
                                'Costruisce array con contenuto senza "Chr(10)" e "Chr(13)"
                                Dim str As String = arrayText(k).Trim(Chr(13)).Trim(Chr(10))
                                'Carica criterio verificato
                                If str.Trim(" ") <> String.Empty Then
                                    listStr.Add(str)
                                End If
                            Next

                            'Se contiene dei dati valorizzati
                            If listStr.Count > 0 Then
                                'Per ogni linea di contenuto da scrivere
                                For k = 0 To listStr.Count - 1
                                    'Imposta la posizione verticale del cursore
                                    Dim posYt = posY + lineHeight * j
                                    'Stampa contenuto
                                    contentText = AbrString(listStr(k), fontReport, posContentX, posContentX + listWidth(i), e)
                                    contentCentro = (e.Graphics.MeasureString(contentText, fontReport).Width) / 2
                                    e.Graphics.DrawString(contentText, fontReport, System.Drawing.Brushes.Black, posContentX + listWidth(i) / 2 - contentCentro, posYt + lineHeight / 6)
                                    j = j + 1
                                Next
                            End If
                        Else
                            'Riga senza dati su più linee
                            contentText = AbrString(cellText, fontReport, posContentX, posContentX + listWidth(i), e)
                            contentCentro = (e.Graphics.MeasureString(contentText, fontReport).Width) / 2
                            e.Graphics.DrawString(contentText, fontReport, System.Drawing.Brushes.Black, posContentX + listWidth(i) / 2 - contentCentro, posY + lineHeight / 6)
                        End If

                        'Incrementa il cursore della posizione
                        posContentX = posContentX + listWidth(i)

                    End If
                Next i

                '\\ *** DISEGNO DELLE RIGHE ORIZZONTALI E VERTICALI DELLA CELLA **************************************************

                'Stampa la linea orizzontale superiore
                e.Graphics.DrawLine(System.Drawing.Pens.Black, pageLeft, posY, pageRight, posY)

                'Stampa la linea verticale sinistra della cella
                e.Graphics.DrawLine(System.Drawing.Pens.Black, pageLeft, posY, pageLeft, posY + lineHeight * maxLineUsed)

                'Stampa la linea verticale destra della cella
                e.Graphics.DrawLine(System.Drawing.Pens.Black, pageRight, posY, pageRight, posY + lineHeight * maxLineUsed)

                'Posiziona il cursore alla linea successiva
                recordCounter += 1

                'Compensa lo spazio inserito nel caso sia stata gestita linea multilength
                posY = posY + lineHeight * maxLineUsed

            End While

            'Stampa la linea orizzontale inferiore
            e.Graphics.DrawLine(System.Drawing.Pens.Black, pageLeft, posY, pageRight, posY)

            '\\ *** NUMERO PAGINA A FONDO PAGINA ***************************************************

            Dim strPageNumber As String

            ' The counter is increased before drawing, so the first page reads "Pagina 1".
            pageCounter += 1
            strPageNumber = "Pagina " & pageCounter

            'lunghezza della dicitura paginazione
            Dim posNumPage As Single = e.Graphics.MeasureString(strPageNumber, fontReport).Width

            ' The page number is right aligned: its measured width is subtracted from the right
            ' margin.
            e.Graphics.DrawString(strPageNumber, fontReport, System.Drawing.Brushes.Black, pageRight - posNumPage, pageBottom)

            '\\ *** Se la stampa non è terminata richiede una nuova pagina
            If recordCounter < numRow Then
                ' HasMorePages defaults to False, so it is set only while rows remain. Leaving it
                ' unset ends the print job after this page.
                e.HasMorePages = True
            End If

            fontReport.Dispose()
            fontReportB.Dispose()
            fontReportBig.Dispose()

            '\\ ***************************************************************************************************************

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '\\ *** Azzera i contatori al termine della stampa
    Private Sub Report_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Resetting here lets the same document render again from the first row. This matters when
        ' the preview dialog prints the document it already previewed, because without it the
        ' second run would start past the last row and print an empty page.
        recordCounter = 0
        pageCounter = 0
    End Sub

    '\\ *************************************************************************************************************************
    '\\ *** ROUTINE UTILITA' PER LA GESTIONE DELLA STAMPA
    '\\ *************************************************************************************************************************

    '\\ *** Rimuove eventuali caratteri non ammissibili nella creazione dei file per i parametri (\ / : * ? " < > |)
    Private Function CleanText(ByVal strIn As String) As String
        Try
            ' The characters \ / : * ? " < > | are not allowed in Windows file names, and each one
            ' becomes "_". For example, "A/B: 2" becomes "A_B_ 2". If the title is Nothing, the
            ' call throws, and the Catch returns an empty string.
            Return strIn.Replace("\", "_").Replace("/", "_").Replace(":", "_").Replace("*", "_").Replace("?", "_").Replace(Chr(34), "_").Replace("<", "_").Replace(">", "_").Replace("|", "_")
        Catch
            Return String.Empty
        End Try
    End Function

    '\\ *** Raccorcia la stringa per essere contenuta all'interno dello spazio richiesto
    Private Function AbrString(ByVal str As String, ByVal strFont As System.Drawing.Font, ByVal startPos As Single, ByVal endPos As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As String
        Dim tmpStr As String = String.Empty
        Dim spaceMax As Single = 0

        '\\ *** CALCOLO LO SPAZIO MASSIMO PER CONTENERE LA STRINGA DESIDERATA
        If startPos < endPos Then
            spaceMax = endPos - startPos
        End If

        ' When the end position is not after the start, the width is zero and the function returns
        ' an empty string.
        If spaceMax > 0 Then
            '\\ *** CALCOLO LA LUNGHEZZA DELLA STRINGA
            Dim strItem As String = str.TrimEnd(" ")
            Dim strSize As Single = e.Graphics.MeasureString(strItem, strFont).Width

            '\\ *** FORMATTA LA STRINGA IN BASE ALLA LUNGHEZZA DELL'AMBIENTE CHE LA DEVE CONTENERE
            If (strItem.Length > 0) AndAlso (strSize > spaceMax) Then
                ' Characters are cut from the end until the text plus "..." fits and no longer
                ' ends in a space. If nothing fits, the result is empty rather than a bare "...".
                While (strItem.Length > 0) AndAlso ((strSize > spaceMax) Or (strItem(strItem.Length - 1) = " "))
                    strItem = strItem.Substring(0, strItem.Length - 1)
                    strSize = e.Graphics.MeasureString(strItem & "...", strFont).Width
                End While
                If strItem.Length > 0 Then
                    strItem = strItem & "..."
                End If
            End If
            tmpStr = strItem
        End If

        Return tmpStr
    End Function

    '\\ *** Verifica che la colonna debba essere gestita in stampa
    Private Function ColumnEnabled(ByVal indexColumn As Integer) As Boolean

        '\\ COLONNA VISIBILE E CON INTESTAZIONE VALORIZZATA
        If dataGridReport.Columns(indexColumn).Visible = True And _
            dataGridReport.Columns(indexColumn).HeaderText.Trim(" ") <> String.Empty Then
            ' Printing and all three exports use this test. They therefore share one set of
            ' columns: visible ones with a non-blank header.
            Return True
        Else
            Return False
        End If
    End Function

    '\\ *************************************************************************************************************************
    '\\ *** GESTIONE ESPORTAZIONE SU FILE
    '\\ *************************************************************************************************************************

    '\\ *** Costanti estessioni elenco file
    Private Const EXT_XLS As Integer = 1
    Private Const EXT_XLSX As Integer = 2
    Private Const EXT_CSV As Integer = 3
    Private Const EXT_TXT As Integer = 4

    '\\ *** Metodo che si occupa dell'esportazione del report
    Public Sub ExportToFile()
        'Definizione finestra di dialogo per l'esportazione dei dati
        Dim saveDialog As New SaveFileDialog

        saveDialog.Title = "Esportazione Dati"
        saveDialog.Filter = "Cartella di lavoro Microsoft Excel (*.xls)|*.xls|Cartella di lavoro Microsoft Excel 2007 (*.xlsx)|*.xlsx|File CSV (*.csv)|*.csv|File di testo (*.txt)|*.txt"
        saveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        saveDialog.FileName = CleanText(titleReport)
        ' FilterIndex is 1-based and follows the order of the Filter entries. The saved value
        ' preselects the last format chosen.
        saveDialog.FilterIndex = My.Settings.ExportDataExtension

        '\\ *** Apre la dialog
        If (saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            'Recupera il filtro selezionato dall'utente
            My.Settings.ExportDataExtension = saveDialog.FilterIndex

            'Esporta i dati
            Dim thExport As New Threading.Thread(AddressOf ExportData)
            ' The dialog returns at once. The export, its message boxes and the optional open of
            ' the file all run on this new thread, which receives the chosen path as an Object.
            thExport.Start(saveDialog.FileName)
        End If

    End Sub

    '\\ *** Metodo che si occupa dell'esportazione del report
    Private Sub ExportData(ByVal filePath As Object)
        Try
            '\\ *** Recupera nome completo di percorso del file
            Dim fullPath As String = CType(filePath, String)

            '\\ *** Cancella file se esistente
            If My.Computer.FileSystem.FileExists(fullPath) = True Then
                ' Any existing file is moved to the Recycle Bin first, so each export writes a new
                ' file and the Excel export creates its sheet from scratch.
                My.Computer.FileSystem.DeleteFile(fullPath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            End If

            'Salvataggio del file secondo estensione
            If fullPath.EndsWith(".xls") = True Or fullPath.EndsWith(".xlsx") = True Then
                'Esporta i dati in formato XLS
                ExportToExcel(fullPath)
            ElseIf fullPath.EndsWith(".csv") = True Then
                'Esporta i dati in formato CSV
                ExportToCsv(fullPath)
            Else
                'Esporta i dati in formato TXT
                ExportToTxt(fullPath)
            End If


            '\\ *** Gestione apertura file
            If MsgBox("Esportazione dati completata con successo. Si desidera aprire direttamente il file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    ' Opens the exported file with the program Windows associates with its
                    ' extension.
                    Process.Start(filePath.ToString)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '\\ *** Esportazione del report in XLS
    Private Sub ExportToExcel(ByVal File As String)
        '\\ *** Definizione della stringa di connessione al file dei dati
        Dim strConn As String

        ' ".xlsx" needs the ACE 12.0 OLE DB provider, and ".xls" uses Jet 4.0. The matching
        ' provider must be installed, and Jet 4.0 runs only in 32-bit processes.
        If File.EndsWith(".xlsx") = True Then
            'Stringa per il file XLSX
            strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & File & ";Extended Properties=""Excel 12.0;HDR=Yes;Format=xlsx"""
        Else
            'Stringa per il file XLS
            strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ";Extended Properties=""Excel 8.0;HDR=YES;Format=xls"""
        End If


        '\\ *** Inizializzazione della connessione ai dati
        Dim oSQLConn = New System.Data.OleDb.OleDbConnection
        oSQLConn.ConnectionString = strConn
        oSQLConn.Open()

        '\\ *** Invio del comando SQL al database per la creazione della tabella e dei relativi campi
        Dim myCommand As New System.Data.OleDb.OleDbCommand
        myCommand.Connection = oSQLConn

        '\\ *** Costruzione della stringa dei campi
        Dim strFields As String
        strFields = String.Empty

        ' Each printable column becomes a 255-character text field named after the column Name
        ' with "Column" removed. For example, "ColumnAmount" becomes [Amount]. With HDR=YES these
        ' names form the first row of the sheet.
        For j = 0 To dataGridReport.ColumnCount - 1
            'Verifica se la colonna deve essere gestita
            If ColumnEnabled(j) = True Then
                If strFields <> String.Empty Then
                    strFields = strFields & ","
                End If

                'Aggiunge la colonna alla stringa simulando la selezione dei campi.
                strFields = strFields & "[" & dataGridReport.Columns(j).Name.Replace("Column", "") & "] char(255)"
            End If
        Next

        '\\ *** Esecuzione e creazione della tabella sul database
        myCommand.CommandText = "CREATE TABLE Foglio1 (" & strFields & ")"
        ' In a new workbook, CREATE TABLE adds a worksheet named Foglio1 with the fields as header
        ' cells. The following INSERTs append rows under it.
        myCommand.ExecuteNonQuery()

        '\\ *** Ciclo di aggiornamento della tabella
        For i = 0 To dataGridReport.RowCount - 1
            Dim strValueRecord As String
            strValueRecord = String.Empty
            ' OLE DB text commands bind "?" placeholders by position, so the "@p" names are not
            ' used for matching. The parameters must be added in the same column order as the
            ' field list, and they are rebuilt for every row.
            myCommand.Parameters.Clear()

            For j = 0 To dataGridReport.ColumnCount - 1
                'Verifica se la colonna deve essere gestita
                If ColumnEnabled(j) = True Then
                    If strValueRecord <> String.Empty Then
                        strValueRecord = strValueRecord & ","
                    End If

                    'Aggiunge un parametro per il valore della colonna
                    strValueRecord = strValueRecord & "?"
                    ' Values are written as the grid shows them (FormattedValue), so every cell
                    ' arrives in Excel as text.
                    myCommand.Parameters.AddWithValue("@p" & j, dataGridReport(j, i).FormattedValue.ToString)
                End If
            Next

            '\\ *** Gestione del comando SQL per l'aggiornamento dei record
            ' Pulisce fields per gestione dei tipi
            Dim strFieldClean As String = strFields.Replace("] char(255)", "]")

            ' This removes the type from each field of the list so it can name the INSERT
            ' columns. For example, "[Amount] char(255),[Code] char(255)" becomes
            ' "[Amount],[Code]".
            myCommand.CommandText = "INSERT INTO Foglio1 (" & strFieldClean & ") values (" & strValueRecord & ")"
            myCommand.ExecuteNonQuery()
        Next

        '\\ *** Chiusura della connessione ai dati
        oSQLConn.Close()
    End Sub

    '\\ *** Esportazione del report in CSV
    Private Sub ExportToCsv(ByVal file As String)
        Using writer As New StreamWriter(file)
            For i = 0 To dataGridReport.RowCount - 1
                Dim strRecord As String = String.Empty

                For j = 0 To dataGridReport.ColumnCount - 1
                    'Verifica se la colonna deve essere gestita
                    If ColumnEnabled(j) = True Then
                        If strRecord <> String.Empty Then
                            strRecord = strRecord & ","
                        End If

                        ' Each value is wrapped in double quotes, a double quote in it is doubled, and
                        ' commas become periods, so a decimal like 1,5 is written as "1.5". No header
                        ' row is written.
                        strRecord = strRecord & Chr(34) & dataGridReport(j, i).FormattedValue.ToString.Replace(",", ".").Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34)
                    End If
                Next

                'Aggiunge il record al file
                writer.WriteLine(strRecord)
            Next
            writer.Close()
        End Using
    End Sub

    '\\ *** Esportazione del report in TXT
    Private Sub ExportToTxt(ByVal file As String)
        '\\ *** Ricerca allineamento colonne di costruzione della riga con lunghezza fissa
        Dim colTxtLength(dataGridReport.ColumnCount - 1) As Integer

        'Per tutte le colonne
        For j = 0 To dataGridReport.ColumnCount - 1
            'Verifica se la colonna deve essere gestita
            If ColumnEnabled(j) = True Then
                'Carica tutti i dati della colonna e determina il massimo utilizzato
                For i = 0 To dataGridReport.RowCount - 1
                    ' Column widths are the longest formatted value in characters across all rows.
                    ' Header texts are not included.
                    Dim item As String = dataGridReport(j, i).FormattedValue.ToString
                    If colTxtLength(j) < item.Length Then
                        colTxtLength(j) = item.Length
                    End If
                Next
            End If
        Next

        '\\ *** Scrive le righe del report
        Using writer As New StreamWriter(file)
            'Per tutte le righe
            For i = 0 To dataGridReport.RowCount - 1
                ' Each field is padded on the right to its column width and followed by ";". For
                ' example, with widths 3 and 5, the values "ab" and "hello" give "ab ;hello;".
                Dim rowLine As String = String.Empty

                'Per tutte le colonne
                For j = 0 To dataGridReport.ColumnCount - 1
                    'Verifica se la colonna deve essere gestita
                    If ColumnEnabled(j) = True Then
                        'Allinea il campo alla dimensione massima della colonna
                        rowLine = rowLine & dataGridReport(j, i).FormattedValue.ToString.PadRight(colTxtLength(j)) & ";"
                    End If
                Next

                'Aggiunge il record al file
                writer.WriteLine(rowLine)
            Next
            writer.Close()
        End Using
    End Sub

End Class
