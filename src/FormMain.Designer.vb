<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.LblSerialNumber = New System.Windows.Forms.Label()
        Me.PnlSerialNumber = New System.Windows.Forms.Panel()
        Me.BtnDownload = New System.Windows.Forms.Button()
        Me.CmbSerialNumber = New System.Windows.Forms.ComboBox()
        Me.PnlProgress = New System.Windows.Forms.Panel()
        Me.PnlBorder = New System.Windows.Forms.Panel()
        Me.PnlPercent = New System.Windows.Forms.Panel()
        Me.LblPercent = New System.Windows.Forms.Label()
        Me.LblPercentBackground = New System.Windows.Forms.Label()
        Me.LblCancel = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.PnlBackground = New System.Windows.Forms.Panel()
        Me.TimerApplication = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TransactionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetMain = New Fiscal_Manager.DataSetMain()
        Me.TransactionsTableAdapter = New Fiscal_Manager.DataSetMainTableAdapters.TransactionsTableAdapter()
        Me.LostTransactionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LostTransactionsTableAdapter = New Fiscal_Manager.DataSetMainTableAdapters.LostTransactionsTableAdapter()
        Me.PnlMain.SuspendLayout()
        Me.PnlSerialNumber.SuspendLayout()
        Me.PnlProgress.SuspendLayout()
        Me.PnlBorder.SuspendLayout()
        Me.PnlPercent.SuspendLayout()
        Me.PnlBackground.SuspendLayout()
        CType(Me.TransactionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LostTransactionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.LblSerialNumber)
        Me.PnlMain.Controls.Add(Me.PnlSerialNumber)
        Me.PnlMain.Controls.Add(Me.PnlProgress)
        Me.PnlMain.Controls.Add(Me.LblCancel)
        Me.PnlMain.Controls.Add(Me.LblStatus)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(298, 118)
        Me.PnlMain.TabIndex = 0
        '
        'LblSerialNumber
        '
        Me.LblSerialNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblSerialNumber.AutoSize = True
        Me.LblSerialNumber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblSerialNumber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSerialNumber.ForeColor = System.Drawing.Color.DarkGray
        Me.LblSerialNumber.Location = New System.Drawing.Point(22, 92)
        Me.LblSerialNumber.Name = "LblSerialNumber"
        Me.LblSerialNumber.Size = New System.Drawing.Size(170, 26)
        Me.LblSerialNumber.TabIndex = 4
        Me.LblSerialNumber.Text = "S/N: 123456C"
        '
        'PnlSerialNumber
        '
        Me.PnlSerialNumber.Controls.Add(Me.BtnDownload)
        Me.PnlSerialNumber.Controls.Add(Me.CmbSerialNumber)
        Me.PnlSerialNumber.Location = New System.Drawing.Point(3, 49)
        Me.PnlSerialNumber.Name = "PnlSerialNumber"
        Me.PnlSerialNumber.Size = New System.Drawing.Size(292, 38)
        Me.PnlSerialNumber.TabIndex = 3
        '
        'BtnDownload
        '
        Me.BtnDownload.BackgroundImage = CType(resources.GetObject("BtnDownload.BackgroundImage"), System.Drawing.Image)
        Me.BtnDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnDownload.FlatAppearance.BorderSize = 0
        Me.BtnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDownload.Location = New System.Drawing.Point(237, 3)
        Me.BtnDownload.Name = "BtnDownload"
        Me.BtnDownload.Size = New System.Drawing.Size(31, 31)
        Me.BtnDownload.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.BtnDownload, "Avvia download...")
        Me.BtnDownload.UseVisualStyleBackColor = True
        '
        'CmbSerialNumber
        '
        Me.CmbSerialNumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CmbSerialNumber.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbSerialNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.CmbSerialNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbSerialNumber.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSerialNumber.ForeColor = System.Drawing.Color.Gainsboro
        Me.CmbSerialNumber.FormattingEnabled = True
        Me.CmbSerialNumber.Location = New System.Drawing.Point(58, 6)
        Me.CmbSerialNumber.Name = "CmbSerialNumber"
        Me.CmbSerialNumber.Size = New System.Drawing.Size(175, 44)
        Me.CmbSerialNumber.TabIndex = 0
        '
        'PnlProgress
        '
        Me.PnlProgress.Controls.Add(Me.PnlBorder)
        Me.PnlProgress.Location = New System.Drawing.Point(13, 49)
        Me.PnlProgress.Name = "PnlProgress"
        Me.PnlProgress.Size = New System.Drawing.Size(272, 38)
        Me.PnlProgress.TabIndex = 2
        '
        'PnlBorder
        '
        Me.PnlBorder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlBorder.BackColor = System.Drawing.Color.White
        Me.PnlBorder.Controls.Add(Me.PnlPercent)
        Me.PnlBorder.Controls.Add(Me.LblPercentBackground)
        Me.PnlBorder.Location = New System.Drawing.Point(9, 7)
        Me.PnlBorder.Name = "PnlBorder"
        Me.PnlBorder.Padding = New System.Windows.Forms.Padding(1)
        Me.PnlBorder.Size = New System.Drawing.Size(255, 24)
        Me.PnlBorder.TabIndex = 0
        '
        'PnlPercent
        '
        Me.PnlPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.PnlPercent.Controls.Add(Me.LblPercent)
        Me.PnlPercent.Dock = System.Windows.Forms.DockStyle.Right
        Me.PnlPercent.Location = New System.Drawing.Point(116, 1)
        Me.PnlPercent.Name = "PnlPercent"
        Me.PnlPercent.Size = New System.Drawing.Size(138, 22)
        Me.PnlPercent.TabIndex = 0
        '
        'LblPercent
        '
        Me.LblPercent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPercent.AutoEllipsis = True
        Me.LblPercent.Location = New System.Drawing.Point(-111, 1)
        Me.LblPercent.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblPercent.Name = "LblPercent"
        Me.LblPercent.Size = New System.Drawing.Size(245, 20)
        Me.LblPercent.TabIndex = 3
        Me.LblPercent.Text = "50% Completato..."
        Me.LblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPercentBackground
        '
        Me.LblPercentBackground.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblPercentBackground.AutoEllipsis = True
        Me.LblPercentBackground.ForeColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.LblPercentBackground.Location = New System.Drawing.Point(5, 2)
        Me.LblPercentBackground.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblPercentBackground.Name = "LblPercentBackground"
        Me.LblPercentBackground.Size = New System.Drawing.Size(245, 20)
        Me.LblPercentBackground.TabIndex = 1
        Me.LblPercentBackground.Text = "50% Completato..."
        Me.LblPercentBackground.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCancel
        '
        Me.LblCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCancel.AutoSize = True
        Me.LblCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCancel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblCancel.Location = New System.Drawing.Point(230, 90)
        Me.LblCancel.Name = "LblCancel"
        Me.LblCancel.Size = New System.Drawing.Size(111, 32)
        Me.LblCancel.TabIndex = 1
        Me.LblCancel.Text = "Annulla"
        '
        'LblStatus
        '
        Me.LblStatus.Anchor = ((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right))
        Me.LblStatus.AutoEllipsis = True
        Me.LblStatus.Location = New System.Drawing.Point(15, 15)
        Me.LblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(268, 69)
        Me.LblStatus.TabIndex = 0
        Me.LblStatus.Text = "Ricerca dispositivo in corso." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Attendere . . ."
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PnlBackground
        '
        Me.PnlBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.PnlBackground.BackgroundImage = CType(resources.GetObject("PnlBackground.BackgroundImage"), System.Drawing.Image)
        Me.PnlBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PnlBackground.Controls.Add(Me.PnlMain)
        Me.PnlBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBackground.Location = New System.Drawing.Point(1, 1)
        Me.PnlBackground.Name = "PnlBackground"
        Me.PnlBackground.Size = New System.Drawing.Size(298, 118)
        Me.PnlBackground.TabIndex = 1
        '
        'TimerApplication
        '
        Me.TimerApplication.Interval = 200
        '
        'TransactionsBindingSource
        '
        Me.TransactionsBindingSource.DataMember = "Transactions"
        Me.TransactionsBindingSource.DataSource = Me.DataSetMain
        '
        'DataSetMain
        '
        Me.DataSetMain.DataSetName = "DataSetMain"
        Me.DataSetMain.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TransactionsTableAdapter
        '
        Me.TransactionsTableAdapter.ClearBeforeFill = True
        '
        'LostTransactionsBindingSource
        '
        Me.LostTransactionsBindingSource.DataMember = "LostTransactions"
        Me.LostTransactionsBindingSource.DataSource = Me.DataSetMain
        '
        'LostTransactionsTableAdapter
        '
        Me.LostTransactionsTableAdapter.ClearBeforeFill = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 32.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.PnlBackground)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormMain"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ixdezo Fiscal Manager"
        Me.TopMost = True
        Me.PnlMain.ResumeLayout(False)
        Me.PnlMain.PerformLayout()
        Me.PnlSerialNumber.ResumeLayout(False)
        Me.PnlProgress.ResumeLayout(False)
        Me.PnlBorder.ResumeLayout(False)
        Me.PnlPercent.ResumeLayout(False)
        Me.PnlBackground.ResumeLayout(False)
        CType(Me.TransactionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LostTransactionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlMain As Panel
    Friend WithEvents LblCancel As Label
    Friend WithEvents LblStatus As Label
    Friend WithEvents PnlBackground As Panel
    Friend WithEvents PnlProgress As Panel
    Friend WithEvents PnlBorder As Panel
    Friend WithEvents PnlPercent As Panel
    Friend WithEvents LblPercent As Label
    Friend WithEvents LblPercentBackground As Label
    Friend WithEvents TimerApplication As System.Windows.Forms.Timer
    Friend WithEvents PnlSerialNumber As Panel
    Friend WithEvents BtnDownload As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents CmbSerialNumber As ComboBox
    Friend WithEvents TransactionsBindingSource As BindingSource
    Friend WithEvents DataSetMain As DataSetMain
    Friend WithEvents TransactionsTableAdapter As DataSetMainTableAdapters.TransactionsTableAdapter
    Friend WithEvents LostTransactionsBindingSource As BindingSource
    Friend WithEvents LostTransactionsTableAdapter As DataSetMainTableAdapters.LostTransactionsTableAdapter
    Friend WithEvents LblSerialNumber As Label
End Class
