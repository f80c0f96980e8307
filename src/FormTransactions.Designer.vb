<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTransactions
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
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTransactions))
		Me.PnlBorder = New System.Windows.Forms.Panel()
		Me.PnlMain = New System.Windows.Forms.Panel()
		Me.DataGridTransactions = New System.Windows.Forms.DataGridView()
		Me.ColumnID = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnNet = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnTare = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnSerialNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnEmpty = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.TransactionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
		Me.DataSetMain = New Fiscal_Manager.DataSetMain()
		Me.TlpNavigator = New System.Windows.Forms.TableLayoutPanel()
		Me.PnlSearch = New System.Windows.Forms.Panel()
		Me.PnlSearch1 = New System.Windows.Forms.Panel()
		Me.PnlCancelIcon = New System.Windows.Forms.Panel()
		Me.PnlSearchIcon = New System.Windows.Forms.Panel()
		Me.TxbSearch = New System.Windows.Forms.TextBox()
		Me.BtnDownload = New System.Windows.Forms.Button()
		Me.BtnSave = New System.Windows.Forms.Button()
		Me.PnlSeparator3 = New System.Windows.Forms.Panel()
		Me.PnlSeparator2 = New System.Windows.Forms.Panel()
		Me.BtnLast = New System.Windows.Forms.Button()
		Me.BtnFirst = New System.Windows.Forms.Button()
		Me.BtnAdd = New System.Windows.Forms.Button()
		Me.PnlSeparator1 = New System.Windows.Forms.Panel()
		Me.BtnDelete = New System.Windows.Forms.Button()
		Me.BtnModify = New System.Windows.Forms.Button()
		Me.LblNumRecords = New System.Windows.Forms.Label()
		Me.BtnNext = New System.Windows.Forms.Button()
		Me.BtnBack = New System.Windows.Forms.Button()
		Me.PnlConfirmDelete = New System.Windows.Forms.Panel()
		Me.BtnConfirmDelete = New System.Windows.Forms.Button()
		Me.BtnExport = New System.Windows.Forms.Button()
		Me.BtnPrint = New System.Windows.Forms.Button()
		Me.BtnSettings = New System.Windows.Forms.Button()
		Me.BtnInfo = New System.Windows.Forms.Button()
		Me.TlpMain = New System.Windows.Forms.TableLayoutPanel()
		Me.LblStatus = New System.Windows.Forms.Label()
		Me.PnlTop = New System.Windows.Forms.Panel()
		Me.TlpDateTime = New System.Windows.Forms.TableLayoutPanel()
		Me.CmbSerialNumber = New System.Windows.Forms.ComboBox()
		Me.LblDateEnd = New System.Windows.Forms.Label()
		Me.LblWorkstation = New System.Windows.Forms.Label()
		Me.LblDescrDateStart = New System.Windows.Forms.Label()
		Me.LblDateStart = New System.Windows.Forms.Label()
		Me.LblDescrDateEnd = New System.Windows.Forms.Label()
		Me.PnlSeparatorTop = New System.Windows.Forms.Panel()
		Me.PnlNavigator = New System.Windows.Forms.Panel()
		Me.TimerBackNext = New System.Windows.Forms.Timer(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TransactionsTableAdapter = New Fiscal_Manager.DataSetMainTableAdapters.TransactionsTableAdapter()
		Me.PnlBorder.SuspendLayout()
		Me.PnlMain.SuspendLayout()
		CType(Me.DataGridTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TransactionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.DataSetMain, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TlpNavigator.SuspendLayout()
		Me.PnlSearch.SuspendLayout()
		Me.PnlSearch1.SuspendLayout()
		Me.PnlConfirmDelete.SuspendLayout()
		Me.TlpMain.SuspendLayout()
		Me.PnlTop.SuspendLayout()
		Me.TlpDateTime.SuspendLayout()
		Me.PnlNavigator.SuspendLayout()
		Me.SuspendLayout()
		'
		'PnlBorder
		'
		Me.PnlBorder.BackColor = System.Drawing.Color.DodgerBlue
		Me.PnlBorder.Controls.Add(Me.PnlMain)
		Me.PnlBorder.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlBorder.Location = New System.Drawing.Point(3, 93)
		Me.PnlBorder.Name = "PnlBorder"
		Me.PnlBorder.Padding = New System.Windows.Forms.Padding(1)
		Me.PnlBorder.Size = New System.Drawing.Size(772, 439)
		Me.PnlBorder.TabIndex = 0
		'
		'PnlMain
		'
		Me.PnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
		Me.PnlMain.Controls.Add(Me.DataGridTransactions)
		Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlMain.Location = New System.Drawing.Point(1, 1)
		Me.PnlMain.Name = "PnlMain"
		Me.PnlMain.Padding = New System.Windows.Forms.Padding(6)
		Me.PnlMain.Size = New System.Drawing.Size(770, 437)
		Me.PnlMain.TabIndex = 0
		'
		'DataGridTransactions
		'
		Me.DataGridTransactions.AllowUserToAddRows = False
		Me.DataGridTransactions.AllowUserToDeleteRows = False
		Me.DataGridTransactions.AutoGenerateColumns = False
		Me.DataGridTransactions.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
		Me.DataGridTransactions.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.DataGridTransactions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
		Me.DataGridTransactions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.DarkGray
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer))
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DarkGray
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer))
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DataGridTransactions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.DataGridTransactions.ColumnHeadersHeight = 32
		Me.DataGridTransactions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.DataGridTransactions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnID, Me.ColumnCode, Me.ColumnDateTime, Me.ColumnNet, Me.ColumnTare, Me.ColumnSerialNumber, Me.ColumnEmpty})
		Me.DataGridTransactions.DataSource = Me.TransactionsBindingSource
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DarkGray
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridTransactions.DefaultCellStyle = DataGridViewCellStyle2
		Me.DataGridTransactions.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DataGridTransactions.EnableHeadersVisualStyles = False
		Me.DataGridTransactions.GridColor = System.Drawing.Color.WhiteSmoke
		Me.DataGridTransactions.Location = New System.Drawing.Point(6, 6)
		Me.DataGridTransactions.Margin = New System.Windows.Forms.Padding(2, 5, 2, 2)
		Me.DataGridTransactions.Name = "DataGridTransactions"
		Me.DataGridTransactions.ReadOnly = True
		Me.DataGridTransactions.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Gainsboro
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DataGridTransactions.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
		Me.DataGridTransactions.RowHeadersWidth = 32
		Me.DataGridTransactions.RowTemplate.Height = 32
		Me.DataGridTransactions.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridTransactions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DataGridTransactions.Size = New System.Drawing.Size(758, 425)
		Me.DataGridTransactions.TabIndex = 20
		'
		'ColumnID
		'
		Me.ColumnID.DataPropertyName = "ID"
		Me.ColumnID.HeaderText = "ID"
		Me.ColumnID.Name = "ColumnID"
		Me.ColumnID.ReadOnly = True
		Me.ColumnID.Visible = False
		'
		'ColumnCode
		'
		Me.ColumnCode.DataPropertyName = "Code"
		DataGridViewCellStyle4.Format = "000000"
		DataGridViewCellStyle4.NullValue = Nothing
		Me.ColumnCode.DefaultCellStyle = DataGridViewCellStyle4
		Me.ColumnCode.HeaderText = "Codice"
		Me.ColumnCode.Name = "ColumnCode"
		Me.ColumnCode.ReadOnly = True
		Me.ColumnCode.Width = 110
		'
		'ColumnDateTime
		'
		Me.ColumnDateTime.DataPropertyName = "DateTime"
		DataGridViewCellStyle5.Format = "d"
		DataGridViewCellStyle5.NullValue = Nothing
		Me.ColumnDateTime.DefaultCellStyle = DataGridViewCellStyle5
		Me.ColumnDateTime.HeaderText = "Data"
		Me.ColumnDateTime.Name = "ColumnDateTime"
		Me.ColumnDateTime.ReadOnly = True
		Me.ColumnDateTime.Width = 110
		'
		'ColumnNet
		'
		Me.ColumnNet.DataPropertyName = "Net"
		Me.ColumnNet.HeaderText = "Netto (kg)"
		Me.ColumnNet.Name = "ColumnNet"
		Me.ColumnNet.ReadOnly = True
		Me.ColumnNet.Width = 110
		'
		'ColumnTare
		'
		Me.ColumnTare.DataPropertyName = "Tare"
		Me.ColumnTare.HeaderText = "Tara (kg)"
		Me.ColumnTare.Name = "ColumnTare"
		Me.ColumnTare.ReadOnly = True
		Me.ColumnTare.Width = 110
		'
		'ColumnSerialNumber
		'
		Me.ColumnSerialNumber.DataPropertyName = "S/N"
		Me.ColumnSerialNumber.HeaderText = "Serial Number"
		Me.ColumnSerialNumber.Name = "ColumnSerialNumber"
		Me.ColumnSerialNumber.ReadOnly = True
		Me.ColumnSerialNumber.Width = 110
		'
		'ColumnEmpty
		'
		Me.ColumnEmpty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.ColumnEmpty.HeaderText = " "
		Me.ColumnEmpty.Name = "ColumnEmpty"
		Me.ColumnEmpty.ReadOnly = True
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
		'TlpNavigator
		'
		Me.TlpNavigator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TlpNavigator.ColumnCount = 22
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
		Me.TlpNavigator.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TlpNavigator.Controls.Add(Me.PnlSearch, 18, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnDownload, 14, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnSave, 10, 0)
		Me.TlpNavigator.Controls.Add(Me.PnlSeparator3, 15, 0)
		Me.TlpNavigator.Controls.Add(Me.PnlSeparator2, 11, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnLast, 4, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnFirst, 0, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnAdd, 6, 0)
		Me.TlpNavigator.Controls.Add(Me.PnlSeparator1, 5, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnDelete, 8, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnModify, 7, 0)
		Me.TlpNavigator.Controls.Add(Me.LblNumRecords, 2, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnNext, 3, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnBack, 1, 0)
		Me.TlpNavigator.Controls.Add(Me.PnlConfirmDelete, 9, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnExport, 13, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnPrint, 12, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnSettings, 16, 0)
		Me.TlpNavigator.Controls.Add(Me.BtnInfo, 20, 0)
		Me.TlpNavigator.Location = New System.Drawing.Point(0, 4)
		Me.TlpNavigator.Name = "TlpNavigator"
		Me.TlpNavigator.RowCount = 1
		Me.TlpNavigator.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TlpNavigator.Size = New System.Drawing.Size(774, 32)
		Me.TlpNavigator.TabIndex = 0
		'
		'PnlSearch
		'
		Me.PnlSearch.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.PnlSearch.BackColor = System.Drawing.Color.DimGray
		Me.PnlSearch.Controls.Add(Me.PnlSearch1)
		Me.PnlSearch.Location = New System.Drawing.Point(564, 2)
		Me.PnlSearch.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.PnlSearch.Name = "PnlSearch"
		Me.PnlSearch.Padding = New System.Windows.Forms.Padding(1)
		Me.PnlSearch.Size = New System.Drawing.Size(165, 28)
		Me.PnlSearch.TabIndex = 15
		'
		'PnlSearch1
		'
		Me.PnlSearch1.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
		Me.PnlSearch1.Controls.Add(Me.PnlCancelIcon)
		Me.PnlSearch1.Controls.Add(Me.PnlSearchIcon)
		Me.PnlSearch1.Controls.Add(Me.TxbSearch)
		Me.PnlSearch1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlSearch1.Location = New System.Drawing.Point(1, 1)
		Me.PnlSearch1.Margin = New System.Windows.Forms.Padding(0)
		Me.PnlSearch1.Name = "PnlSearch1"
		Me.PnlSearch1.Padding = New System.Windows.Forms.Padding(3)
		Me.PnlSearch1.Size = New System.Drawing.Size(163, 26)
		Me.PnlSearch1.TabIndex = 1
		'
		'PnlCancelIcon
		'
		Me.PnlCancelIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PnlCancelIcon.BackgroundImage = CType(resources.GetObject("PnlCancelIcon.BackgroundImage"), System.Drawing.Image)
		Me.PnlCancelIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.PnlCancelIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.PnlCancelIcon.Location = New System.Drawing.Point(137, 0)
		Me.PnlCancelIcon.Name = "PnlCancelIcon"
		Me.PnlCancelIcon.Size = New System.Drawing.Size(26, 26)
		Me.PnlCancelIcon.TabIndex = 14
		Me.PnlCancelIcon.Visible = False
		'
		'PnlSearchIcon
		'
		Me.PnlSearchIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.PnlSearchIcon.BackgroundImage = CType(resources.GetObject("PnlSearchIcon.BackgroundImage"), System.Drawing.Image)
		Me.PnlSearchIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.PnlSearchIcon.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PnlSearchIcon.Location = New System.Drawing.Point(0, 0)
		Me.PnlSearchIcon.Name = "PnlSearchIcon"
		Me.PnlSearchIcon.Size = New System.Drawing.Size(26, 26)
		Me.PnlSearchIcon.TabIndex = 13
		'
		'TxbSearch
		'
		Me.TxbSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TxbSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
		Me.TxbSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.TxbSearch.Font = New System.Drawing.Font("Arial", 12.0!)
		Me.TxbSearch.ForeColor = System.Drawing.Color.LightGray
		Me.TxbSearch.Location = New System.Drawing.Point(6, 4)
		Me.TxbSearch.Name = "TxbSearch"
		Me.TxbSearch.Size = New System.Drawing.Size(131, 19)
		Me.TxbSearch.TabIndex = 0
		'
		'BtnDownload
		'
		Me.BtnDownload.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnDownload.BackgroundImage = CType(resources.GetObject("BtnDownload.BackgroundImage"), System.Drawing.Image)
		Me.BtnDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnDownload.FlatAppearance.BorderSize = 0
		Me.BtnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnDownload.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnDownload.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnDownload.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnDownload.Location = New System.Drawing.Point(485, 0)
		Me.BtnDownload.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnDownload.Name = "BtnDownload"
		Me.BtnDownload.Size = New System.Drawing.Size(32, 32)
		Me.BtnDownload.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me.BtnDownload, "Avvio download...")
		Me.BtnDownload.UseVisualStyleBackColor = True
		'
		'BtnSave
		'
		Me.BtnSave.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnSave.BackgroundImage = CType(resources.GetObject("BtnSave.BackgroundImage"), System.Drawing.Image)
		Me.BtnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnSave.FlatAppearance.BorderSize = 0
		Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnSave.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnSave.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnSave.Location = New System.Drawing.Point(382, 0)
		Me.BtnSave.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnSave.Name = "BtnSave"
		Me.BtnSave.Size = New System.Drawing.Size(32, 32)
		Me.BtnSave.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.BtnSave, "Salva modifiche")
		Me.BtnSave.UseVisualStyleBackColor = True
		Me.BtnSave.Visible = False
		'
		'PnlSeparator3
		'
		Me.PnlSeparator3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
		Me.PnlSeparator3.BackColor = System.Drawing.Color.DimGray
		Me.PnlSeparator3.Location = New System.Drawing.Point(520, 0)
		Me.PnlSeparator3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.PnlSeparator3.Name = "PnlSeparator3"
		Me.PnlSeparator3.Size = New System.Drawing.Size(1, 32)
		Me.PnlSeparator3.TabIndex = 8
		Me.PnlSeparator3.Visible = False
		'
		'PnlSeparator2
		'
		Me.PnlSeparator2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
		Me.PnlSeparator2.BackColor = System.Drawing.Color.DimGray
		Me.PnlSeparator2.Location = New System.Drawing.Point(417, 0)
		Me.PnlSeparator2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.PnlSeparator2.Name = "PnlSeparator2"
		Me.PnlSeparator2.Size = New System.Drawing.Size(1, 32)
		Me.PnlSeparator2.TabIndex = 7
		Me.PnlSeparator2.Visible = False
		'
		'BtnLast
		'
		Me.BtnLast.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnLast.BackgroundImage = CType(resources.GetObject("BtnLast.BackgroundImage"), System.Drawing.Image)
		Me.BtnLast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnLast.FlatAppearance.BorderSize = 0
		Me.BtnLast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnLast.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnLast.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnLast.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnLast.Location = New System.Drawing.Point(150, 0)
		Me.BtnLast.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnLast.Name = "BtnLast"
		Me.BtnLast.Size = New System.Drawing.Size(32, 32)
		Me.BtnLast.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.BtnLast, "Ultima posizione")
		Me.BtnLast.UseVisualStyleBackColor = True
		'
		'BtnFirst
		'
		Me.BtnFirst.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnFirst.BackgroundImage = CType(resources.GetObject("BtnFirst.BackgroundImage"), System.Drawing.Image)
		Me.BtnFirst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnFirst.FlatAppearance.BorderSize = 0
		Me.BtnFirst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnFirst.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnFirst.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnFirst.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnFirst.Location = New System.Drawing.Point(0, 0)
		Me.BtnFirst.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnFirst.Name = "BtnFirst"
		Me.BtnFirst.Size = New System.Drawing.Size(32, 32)
		Me.BtnFirst.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.BtnFirst, "Prima posizione")
		Me.BtnFirst.UseVisualStyleBackColor = True
		'
		'BtnAdd
		'
		Me.BtnAdd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnAdd.BackgroundImage = CType(resources.GetObject("BtnAdd.BackgroundImage"), System.Drawing.Image)
		Me.BtnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnAdd.FlatAppearance.BorderSize = 0
		Me.BtnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnAdd.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnAdd.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnAdd.Location = New System.Drawing.Point(192, 0)
		Me.BtnAdd.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnAdd.Name = "BtnAdd"
		Me.BtnAdd.Size = New System.Drawing.Size(32, 32)
		Me.BtnAdd.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.BtnAdd, "Aggiungi...")
		Me.BtnAdd.UseVisualStyleBackColor = True
		Me.BtnAdd.Visible = False
		'
		'PnlSeparator1
		'
		Me.PnlSeparator1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
		Me.PnlSeparator1.BackColor = System.Drawing.Color.DimGray
		Me.PnlSeparator1.Location = New System.Drawing.Point(186, 0)
		Me.PnlSeparator1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.PnlSeparator1.Name = "PnlSeparator1"
		Me.PnlSeparator1.Size = New System.Drawing.Size(1, 32)
		Me.PnlSeparator1.TabIndex = 6
		'
		'BtnDelete
		'
		Me.BtnDelete.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnDelete.BackgroundImage = CType(resources.GetObject("BtnDelete.BackgroundImage"), System.Drawing.Image)
		Me.BtnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnDelete.FlatAppearance.BorderSize = 0
		Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnDelete.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnDelete.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnDelete.Location = New System.Drawing.Point(256, 0)
		Me.BtnDelete.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnDelete.Name = "BtnDelete"
		Me.BtnDelete.Size = New System.Drawing.Size(32, 32)
		Me.BtnDelete.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.BtnDelete, "Elimina...")
		Me.BtnDelete.UseVisualStyleBackColor = True
		Me.BtnDelete.Visible = False
		'
		'BtnModify
		'
		Me.BtnModify.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnModify.BackgroundImage = CType(resources.GetObject("BtnModify.BackgroundImage"), System.Drawing.Image)
		Me.BtnModify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnModify.FlatAppearance.BorderSize = 0
		Me.BtnModify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnModify.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnModify.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnModify.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnModify.Location = New System.Drawing.Point(224, 0)
		Me.BtnModify.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnModify.Name = "BtnModify"
		Me.BtnModify.Size = New System.Drawing.Size(32, 32)
		Me.BtnModify.TabIndex = 6
		Me.ToolTip1.SetToolTip(Me.BtnModify, "Modifica...")
		Me.BtnModify.UseVisualStyleBackColor = True
		Me.BtnModify.Visible = False
		'
		'LblNumRecords
		'
		Me.LblNumRecords.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LblNumRecords.AutoEllipsis = True
		Me.LblNumRecords.AutoSize = True
		Me.LblNumRecords.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LblNumRecords.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblNumRecords.Location = New System.Drawing.Point(67, 7)
		Me.LblNumRecords.Name = "LblNumRecords"
		Me.LblNumRecords.Size = New System.Drawing.Size(48, 17)
		Me.LblNumRecords.TabIndex = 5
		Me.LblNumRecords.Text = "1 di 25"
		'
		'BtnNext
		'
		Me.BtnNext.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnNext.BackgroundImage = CType(resources.GetObject("BtnNext.BackgroundImage"), System.Drawing.Image)
		Me.BtnNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnNext.FlatAppearance.BorderSize = 0
		Me.BtnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnNext.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnNext.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnNext.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnNext.Location = New System.Drawing.Point(118, 0)
		Me.BtnNext.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnNext.Name = "BtnNext"
		Me.BtnNext.Size = New System.Drawing.Size(32, 32)
		Me.BtnNext.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.BtnNext, "Avanti")
		Me.BtnNext.UseVisualStyleBackColor = True
		'
		'BtnBack
		'
		Me.BtnBack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnBack.BackgroundImage = CType(resources.GetObject("BtnBack.BackgroundImage"), System.Drawing.Image)
		Me.BtnBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnBack.FlatAppearance.BorderSize = 0
		Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnBack.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnBack.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnBack.Location = New System.Drawing.Point(32, 0)
		Me.BtnBack.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnBack.Name = "BtnBack"
		Me.BtnBack.Size = New System.Drawing.Size(32, 32)
		Me.BtnBack.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.BtnBack, "Indietro")
		Me.BtnBack.UseVisualStyleBackColor = True
		'
		'PnlConfirmDelete
		'
		Me.PnlConfirmDelete.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.PnlConfirmDelete.BackgroundImage = CType(resources.GetObject("PnlConfirmDelete.BackgroundImage"), System.Drawing.Image)
		Me.PnlConfirmDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PnlConfirmDelete.Controls.Add(Me.BtnConfirmDelete)
		Me.PnlConfirmDelete.Location = New System.Drawing.Point(288, 0)
		Me.PnlConfirmDelete.Margin = New System.Windows.Forms.Padding(0)
		Me.PnlConfirmDelete.Name = "PnlConfirmDelete"
		Me.PnlConfirmDelete.Size = New System.Drawing.Size(94, 32)
		Me.PnlConfirmDelete.TabIndex = 7
		Me.PnlConfirmDelete.Visible = False
		'
		'BtnConfirmDelete
		'
		Me.BtnConfirmDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.BtnConfirmDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer))
		Me.BtnConfirmDelete.FlatAppearance.BorderSize = 0
		Me.BtnConfirmDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnConfirmDelete.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.BtnConfirmDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.BtnConfirmDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnConfirmDelete.Location = New System.Drawing.Point(13, 2)
		Me.BtnConfirmDelete.Name = "BtnConfirmDelete"
		Me.BtnConfirmDelete.Size = New System.Drawing.Size(78, 28)
		Me.BtnConfirmDelete.TabIndex = 3
		Me.BtnConfirmDelete.Text = "Conferma"
		Me.BtnConfirmDelete.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.BtnConfirmDelete.UseVisualStyleBackColor = False
		'
		'BtnExport
		'
		Me.BtnExport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnExport.BackgroundImage = CType(resources.GetObject("BtnExport.BackgroundImage"), System.Drawing.Image)
		Me.BtnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnExport.FlatAppearance.BorderSize = 0
		Me.BtnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnExport.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnExport.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnExport.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnExport.Location = New System.Drawing.Point(453, 0)
		Me.BtnExport.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnExport.Name = "BtnExport"
		Me.BtnExport.Size = New System.Drawing.Size(32, 32)
		Me.BtnExport.TabIndex = 11
		Me.ToolTip1.SetToolTip(Me.BtnExport, "Esportazione dati...")
		Me.BtnExport.UseVisualStyleBackColor = True
		'
		'BtnPrint
		'
		Me.BtnPrint.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnPrint.BackgroundImage = CType(resources.GetObject("BtnPrint.BackgroundImage"), System.Drawing.Image)
		Me.BtnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnPrint.FlatAppearance.BorderSize = 0
		Me.BtnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnPrint.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnPrint.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnPrint.Location = New System.Drawing.Point(421, 0)
		Me.BtnPrint.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnPrint.Name = "BtnPrint"
		Me.BtnPrint.Size = New System.Drawing.Size(32, 32)
		Me.BtnPrint.TabIndex = 10
		Me.ToolTip1.SetToolTip(Me.BtnPrint, "Stampa...")
		Me.BtnPrint.UseVisualStyleBackColor = True
		'
		'BtnSettings
		'
		Me.BtnSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnSettings.BackgroundImage = CType(resources.GetObject("BtnSettings.BackgroundImage"), System.Drawing.Image)
		Me.BtnSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnSettings.FlatAppearance.BorderSize = 0
		Me.BtnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnSettings.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnSettings.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnSettings.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnSettings.Location = New System.Drawing.Point(524, 0)
		Me.BtnSettings.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnSettings.Name = "BtnSettings"
		Me.BtnSettings.Size = New System.Drawing.Size(32, 32)
		Me.BtnSettings.TabIndex = 13
		Me.ToolTip1.SetToolTip(Me.BtnSettings, "Impostazioni...")
		Me.BtnSettings.UseVisualStyleBackColor = True
		Me.BtnSettings.Visible = False
		'
		'BtnInfo
		'
		Me.BtnInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnInfo.BackgroundImage = CType(resources.GetObject("BtnInfo.BackgroundImage"), System.Drawing.Image)
		Me.BtnInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.BtnInfo.FlatAppearance.BorderSize = 0
		Me.BtnInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnInfo.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold)
		Me.BtnInfo.ForeColor = System.Drawing.Color.DarkGray
		Me.BtnInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.BtnInfo.Location = New System.Drawing.Point(737, 0)
		Me.BtnInfo.Margin = New System.Windows.Forms.Padding(0)
		Me.BtnInfo.Name = "BtnInfo"
		Me.BtnInfo.Size = New System.Drawing.Size(32, 32)
		Me.BtnInfo.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.BtnInfo, "Informazioni su...")
		Me.BtnInfo.UseVisualStyleBackColor = True
		'
		'TlpMain
		'
		Me.TlpMain.ColumnCount = 1
		Me.TlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TlpMain.Controls.Add(Me.LblStatus, 0, 4)
		Me.TlpMain.Controls.Add(Me.PnlTop, 0, 0)
		Me.TlpMain.Controls.Add(Me.PnlSeparatorTop, 0, 1)
		Me.TlpMain.Controls.Add(Me.PnlBorder, 0, 3)
		Me.TlpMain.Controls.Add(Me.PnlNavigator, 0, 2)
		Me.TlpMain.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TlpMain.ForeColor = System.Drawing.Color.DarkGray
		Me.TlpMain.Location = New System.Drawing.Point(3, 3)
		Me.TlpMain.Name = "TlpMain"
		Me.TlpMain.RowCount = 5
		Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
		Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
		Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
		Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TlpMain.Size = New System.Drawing.Size(778, 555)
		Me.TlpMain.TabIndex = 1
		'
		'LblStatus
		'
		Me.LblStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LblStatus.AutoEllipsis = True
		Me.LblStatus.AutoSize = True
		Me.LblStatus.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LblStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblStatus.Location = New System.Drawing.Point(3, 536)
		Me.LblStatus.Name = "LblStatus"
		Me.LblStatus.Size = New System.Drawing.Size(56, 17)
		Me.LblStatus.TabIndex = 7
		Me.LblStatus.Text = "Pronto..."
		'
		'PnlTop
		'
		Me.PnlTop.Controls.Add(Me.TlpDateTime)
		Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlTop.Location = New System.Drawing.Point(0, 0)
		Me.PnlTop.Margin = New System.Windows.Forms.Padding(0)
		Me.PnlTop.Name = "PnlTop"
		Me.PnlTop.Size = New System.Drawing.Size(778, 40)
		Me.PnlTop.TabIndex = 2
		'
		'TlpDateTime
		'
		Me.TlpDateTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.TlpDateTime.ColumnCount = 8
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TlpDateTime.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TlpDateTime.Controls.Add(Me.CmbSerialNumber, 6, 0)
		Me.TlpDateTime.Controls.Add(Me.LblDateEnd, 3, 0)
		Me.TlpDateTime.Controls.Add(Me.LblWorkstation, 5, 0)
		Me.TlpDateTime.Controls.Add(Me.LblDescrDateStart, 0, 0)
		Me.TlpDateTime.Controls.Add(Me.LblDateStart, 1, 0)
		Me.TlpDateTime.Controls.Add(Me.LblDescrDateEnd, 2, 0)
		Me.TlpDateTime.Location = New System.Drawing.Point(3, 3)
		Me.TlpDateTime.Name = "TlpDateTime"
		Me.TlpDateTime.RowCount = 1
		Me.TlpDateTime.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TlpDateTime.Size = New System.Drawing.Size(772, 34)
		Me.TlpDateTime.TabIndex = 14
		'
		'CmbSerialNumber
		'
		Me.CmbSerialNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.CmbSerialNumber.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.CmbSerialNumber.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CmbSerialNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
		Me.CmbSerialNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbSerialNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CmbSerialNumber.Font = New System.Drawing.Font("Courier New", 12.0!)
		Me.CmbSerialNumber.ForeColor = System.Drawing.Color.White
		Me.CmbSerialNumber.FormattingEnabled = True
		Me.CmbSerialNumber.Location = New System.Drawing.Point(552, 4)
		Me.CmbSerialNumber.Margin = New System.Windows.Forms.Padding(0, 4, 3, 3)
		Me.CmbSerialNumber.MaxDropDownItems = 5
		Me.CmbSerialNumber.Name = "CmbSerialNumber"
		Me.CmbSerialNumber.Size = New System.Drawing.Size(165, 26)
		Me.CmbSerialNumber.TabIndex = 19
		'
		'LblDateEnd
		'
		Me.LblDateEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LblDateEnd.AutoEllipsis = True
		Me.LblDateEnd.AutoSize = True
		Me.LblDateEnd.Cursor = System.Windows.Forms.Cursors.Hand
		Me.LblDateEnd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
		Me.LblDateEnd.ForeColor = System.Drawing.Color.DodgerBlue
		Me.LblDateEnd.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblDateEnd.Location = New System.Drawing.Point(274, 8)
		Me.LblDateEnd.Name = "LblDateEnd"
		Me.LblDateEnd.Size = New System.Drawing.Size(167, 17)
		Me.LblDateEnd.TabIndex = 17
		Me.LblDateEnd.Text = "martedì 25 dicembre 2015"
		Me.ToolTip1.SetToolTip(Me.LblDateEnd, "Seleziona data...")
		'
		'LblWorkstation
		'
		Me.LblWorkstation.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.LblWorkstation.AutoEllipsis = True
		Me.LblWorkstation.AutoSize = True
		Me.LblWorkstation.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LblWorkstation.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblWorkstation.Location = New System.Drawing.Point(457, 8)
		Me.LblWorkstation.Name = "LblWorkstation"
		Me.LblWorkstation.Size = New System.Drawing.Size(92, 17)
		Me.LblWorkstation.TabIndex = 18
		Me.LblWorkstation.Text = "Serial number:"
		Me.LblWorkstation.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'LblDescrDateStart
		'
		Me.LblDescrDateStart.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LblDescrDateStart.AutoEllipsis = True
		Me.LblDescrDateStart.AutoSize = True
		Me.LblDescrDateStart.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LblDescrDateStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblDescrDateStart.Location = New System.Drawing.Point(3, 8)
		Me.LblDescrDateStart.Name = "LblDescrDateStart"
		Me.LblDescrDateStart.Size = New System.Drawing.Size(68, 17)
		Me.LblDescrDateStart.TabIndex = 14
		Me.LblDescrDateStart.Text = "Pesate dal"
		'
		'LblDateStart
		'
		Me.LblDateStart.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LblDateStart.AutoEllipsis = True
		Me.LblDateStart.AutoSize = True
		Me.LblDateStart.Cursor = System.Windows.Forms.Cursors.Hand
		Me.LblDateStart.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
		Me.LblDateStart.ForeColor = System.Drawing.Color.DodgerBlue
		Me.LblDateStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblDateStart.Location = New System.Drawing.Point(77, 8)
		Me.LblDateStart.Name = "LblDateStart"
		Me.LblDateStart.Size = New System.Drawing.Size(167, 17)
		Me.LblDateStart.TabIndex = 15
		Me.LblDateStart.Text = "martedì 25 dicembre 2015"
		Me.ToolTip1.SetToolTip(Me.LblDateStart, "Seleziona data...")
		'
		'LblDescrDateEnd
		'
		Me.LblDescrDateEnd.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LblDescrDateEnd.AutoEllipsis = True
		Me.LblDescrDateEnd.AutoSize = True
		Me.LblDescrDateEnd.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LblDescrDateEnd.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.LblDescrDateEnd.Location = New System.Drawing.Point(250, 8)
		Me.LblDescrDateEnd.Name = "LblDescrDateEnd"
		Me.LblDescrDateEnd.Size = New System.Drawing.Size(18, 17)
		Me.LblDescrDateEnd.TabIndex = 16
		Me.LblDescrDateEnd.Text = "al"
		'
		'PnlSeparatorTop
		'
		Me.PnlSeparatorTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PnlSeparatorTop.BackColor = System.Drawing.Color.DimGray
		Me.PnlSeparatorTop.Location = New System.Drawing.Point(3, 44)
		Me.PnlSeparatorTop.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
		Me.PnlSeparatorTop.Name = "PnlSeparatorTop"
		Me.PnlSeparatorTop.Size = New System.Drawing.Size(772, 1)
		Me.PnlSeparatorTop.TabIndex = 7
		'
		'PnlNavigator
		'
		Me.PnlNavigator.Controls.Add(Me.TlpNavigator)
		Me.PnlNavigator.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlNavigator.Location = New System.Drawing.Point(0, 50)
		Me.PnlNavigator.Margin = New System.Windows.Forms.Padding(0)
		Me.PnlNavigator.Name = "PnlNavigator"
		Me.PnlNavigator.Size = New System.Drawing.Size(778, 40)
		Me.PnlNavigator.TabIndex = 16
		'
		'TimerBackNext
		'
		Me.TimerBackNext.Interval = 1000
		'
		'TransactionsTableAdapter
		'
		Me.TransactionsTableAdapter.ClearBeforeFill = True
		'
		'FormTransactions
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(784, 561)
		Me.Controls.Add(Me.TlpMain)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "FormTransactions"
		Me.Padding = New System.Windows.Forms.Padding(3)
		Me.Text = "Ixdezo Fiscal Manager"
		Me.PnlBorder.ResumeLayout(False)
		Me.PnlMain.ResumeLayout(False)
		CType(Me.DataGridTransactions, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TransactionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.DataSetMain, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TlpNavigator.ResumeLayout(False)
		Me.TlpNavigator.PerformLayout()
		Me.PnlSearch.ResumeLayout(False)
		Me.PnlSearch1.ResumeLayout(False)
		Me.PnlSearch1.PerformLayout()
		Me.PnlConfirmDelete.ResumeLayout(False)
		Me.TlpMain.ResumeLayout(False)
		Me.TlpMain.PerformLayout()
		Me.PnlTop.ResumeLayout(False)
		Me.TlpDateTime.ResumeLayout(False)
		Me.TlpDateTime.PerformLayout()
		Me.PnlNavigator.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents TransactionsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSetMain As Fiscal_Manager.DataSetMain
    Friend WithEvents TransactionsTableAdapter As Fiscal_Manager.DataSetMainTableAdapters.TransactionsTableAdapter
    Friend WithEvents PnlBorder As System.Windows.Forms.Panel
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents TlpNavigator As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnInfo As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents PnlSeparator1 As System.Windows.Forms.Panel
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnModify As System.Windows.Forms.Button
    Friend WithEvents LblNumRecords As System.Windows.Forms.Label
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents PnlConfirmDelete As System.Windows.Forms.Panel
    Friend WithEvents BtnConfirmDelete As System.Windows.Forms.Button
    Friend WithEvents DataGridTransactions As System.Windows.Forms.DataGridView
    Friend WithEvents TlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnExport As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents PnlSeparator3 As Panel
    Friend WithEvents BtnSettings As Button
    Friend WithEvents BtnDownload As Button
    Friend WithEvents PnlSeparator2 As Panel
    Friend WithEvents BtnSave As Button
    Friend WithEvents PnlSeparatorTop As Panel
    Friend WithEvents TimerBackNext As Timer
    Friend WithEvents TlpDateTime As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblDateEnd As System.Windows.Forms.Label
    Friend WithEvents LblDescrDateStart As System.Windows.Forms.Label
    Friend WithEvents LblDateStart As System.Windows.Forms.Label
    Friend WithEvents LblDescrDateEnd As System.Windows.Forms.Label
    Friend WithEvents PnlNavigator As Panel
    Friend WithEvents PnlTop As Panel
    Friend WithEvents CmbSerialNumber As ComboBox
    Friend WithEvents LblWorkstation As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ColumnProgressive As DataGridViewTextBoxColumn
    Friend WithEvents ColumnGross As DataGridViewTextBoxColumn
    Friend WithEvents ColumnPmu As DataGridViewTextBoxColumn
    Friend WithEvents ColumnPieces As DataGridViewTextBoxColumn
    Friend WithEvents ColumnCode_1 As DataGridViewTextBoxColumn
    Friend WithEvents ColumnCode_2 As DataGridViewTextBoxColumn
    Friend WithEvents ColumnPlatform As DataGridViewTextBoxColumn
    Friend WithEvents ColumnDevice As DataGridViewTextBoxColumn
    Friend WithEvents ColumnWorkstation As DataGridViewTextBoxColumn
    Friend WithEvents LblStatus As Label
    Friend WithEvents PnlSearch As Panel
    Friend WithEvents PnlSearch1 As Panel
    Friend WithEvents PnlCancelIcon As Panel
    Friend WithEvents PnlSearchIcon As Panel
    Friend WithEvents TxbSearch As TextBox
    Friend WithEvents ColumnID As DataGridViewTextBoxColumn
    Friend WithEvents ColumnCode As DataGridViewTextBoxColumn
    Friend WithEvents ColumnDateTime As DataGridViewTextBoxColumn
    Friend WithEvents ColumnNet As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTare As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSerialNumber As DataGridViewTextBoxColumn
    Friend WithEvents ColumnEmpty As DataGridViewTextBoxColumn
End Class
