<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPageSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPageSettings))
        Me.TlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GrbLandscape = New System.Windows.Forms.GroupBox()
        Me.RdbHorizontal = New System.Windows.Forms.RadioButton()
        Me.RdbVertical = New System.Windows.Forms.RadioButton()
        Me.GrbMargins = New System.Windows.Forms.GroupBox()
        Me.NumMarginBottom = New System.Windows.Forms.NumericUpDown()
        Me.NumMarginTop = New System.Windows.Forms.NumericUpDown()
        Me.NumMarginRight = New System.Windows.Forms.NumericUpDown()
        Me.NumMarginLeft = New System.Windows.Forms.NumericUpDown()
        Me.LblDescrMarginBottom = New System.Windows.Forms.Label()
        Me.LblDescrMarginTop = New System.Windows.Forms.Label()
        Me.LblDescrMarginRight = New System.Windows.Forms.Label()
        Me.LblDescrMarginLeft = New System.Windows.Forms.Label()
        Me.GrbPageSize = New System.Windows.Forms.GroupBox()
        Me.LblDescrPage = New System.Windows.Forms.Label()
        Me.PnlPageCustom = New System.Windows.Forms.Panel()
        Me.NumCustomHeight = New System.Windows.Forms.NumericUpDown()
        Me.NumCustomWidth = New System.Windows.Forms.NumericUpDown()
        Me.LblDescrCustomWidth = New System.Windows.Forms.Label()
        Me.LblDescrCustomHeight = New System.Windows.Forms.Label()
        Me.CmbPageSize = New System.Windows.Forms.ComboBox()
        Me.PnlPreview = New System.Windows.Forms.Panel()
        Me.TrackBarZoom = New System.Windows.Forms.TrackBar()
        Me.LblDescrZoom = New System.Windows.Forms.Label()
        Me.ImageListPaper = New System.Windows.Forms.ImageList(Me.components)
        Me.TlpButtons.SuspendLayout()
        Me.GrbLandscape.SuspendLayout()
        Me.GrbMargins.SuspendLayout()
        CType(Me.NumMarginBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumMarginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumMarginRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumMarginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbPageSize.SuspendLayout()
        Me.PnlPageCustom.SuspendLayout()
        CType(Me.NumCustomHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumCustomWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TlpButtons
        '
        resources.ApplyResources(Me.TlpButtons, "TlpButtons")
        Me.TlpButtons.Controls.Add(Me.BtnOk, 2, 0)
        Me.TlpButtons.Controls.Add(Me.BtnCancel, 0, 0)
        Me.TlpButtons.Name = "TlpButtons"
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        '
        'GrbLandscape
        '
        Me.GrbLandscape.Controls.Add(Me.RdbHorizontal)
        Me.GrbLandscape.Controls.Add(Me.RdbVertical)
        resources.ApplyResources(Me.GrbLandscape, "GrbLandscape")
        Me.GrbLandscape.Name = "GrbLandscape"
        Me.GrbLandscape.TabStop = False
        '
        'RdbHorizontal
        '
        resources.ApplyResources(Me.RdbHorizontal, "RdbHorizontal")
        Me.RdbHorizontal.Name = "RdbHorizontal"
        Me.RdbHorizontal.UseVisualStyleBackColor = True
        '
        'RdbVertical
        '
        resources.ApplyResources(Me.RdbVertical, "RdbVertical")
        Me.RdbVertical.Checked = True
        Me.RdbVertical.Name = "RdbVertical"
        Me.RdbVertical.TabStop = True
        Me.RdbVertical.UseVisualStyleBackColor = True
        '
        'GrbMargins
        '
        resources.ApplyResources(Me.GrbMargins, "GrbMargins")
        Me.GrbMargins.Controls.Add(Me.NumMarginBottom)
        Me.GrbMargins.Controls.Add(Me.NumMarginTop)
        Me.GrbMargins.Controls.Add(Me.NumMarginRight)
        Me.GrbMargins.Controls.Add(Me.NumMarginLeft)
        Me.GrbMargins.Controls.Add(Me.LblDescrMarginBottom)
        Me.GrbMargins.Controls.Add(Me.LblDescrMarginTop)
        Me.GrbMargins.Controls.Add(Me.LblDescrMarginRight)
        Me.GrbMargins.Controls.Add(Me.LblDescrMarginLeft)
        Me.GrbMargins.Name = "GrbMargins"
        Me.GrbMargins.TabStop = False
        '
        'NumMarginBottom
        '
        resources.ApplyResources(Me.NumMarginBottom, "NumMarginBottom")
        Me.NumMarginBottom.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumMarginBottom.Name = "NumMarginBottom"
        '
        'NumMarginTop
        '
        resources.ApplyResources(Me.NumMarginTop, "NumMarginTop")
        Me.NumMarginTop.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumMarginTop.Name = "NumMarginTop"
        '
        'NumMarginRight
        '
        resources.ApplyResources(Me.NumMarginRight, "NumMarginRight")
        Me.NumMarginRight.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumMarginRight.Name = "NumMarginRight"
        '
        'NumMarginLeft
        '
        resources.ApplyResources(Me.NumMarginLeft, "NumMarginLeft")
        Me.NumMarginLeft.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumMarginLeft.Name = "NumMarginLeft"
        '
        'LblDescrMarginBottom
        '
        resources.ApplyResources(Me.LblDescrMarginBottom, "LblDescrMarginBottom")
        Me.LblDescrMarginBottom.Name = "LblDescrMarginBottom"
        '
        'LblDescrMarginTop
        '
        resources.ApplyResources(Me.LblDescrMarginTop, "LblDescrMarginTop")
        Me.LblDescrMarginTop.Name = "LblDescrMarginTop"
        '
        'LblDescrMarginRight
        '
        resources.ApplyResources(Me.LblDescrMarginRight, "LblDescrMarginRight")
        Me.LblDescrMarginRight.Name = "LblDescrMarginRight"
        '
        'LblDescrMarginLeft
        '
        resources.ApplyResources(Me.LblDescrMarginLeft, "LblDescrMarginLeft")
        Me.LblDescrMarginLeft.Name = "LblDescrMarginLeft"
        '
        'GrbPageSize
        '
        resources.ApplyResources(Me.GrbPageSize, "GrbPageSize")
        Me.GrbPageSize.Controls.Add(Me.LblDescrPage)
        Me.GrbPageSize.Controls.Add(Me.PnlPageCustom)
        Me.GrbPageSize.Controls.Add(Me.CmbPageSize)
        Me.GrbPageSize.Name = "GrbPageSize"
        Me.GrbPageSize.TabStop = False
        '
        'LblDescrPage
        '
        resources.ApplyResources(Me.LblDescrPage, "LblDescrPage")
        Me.LblDescrPage.Name = "LblDescrPage"
        '
        'PnlPageCustom
        '
        resources.ApplyResources(Me.PnlPageCustom, "PnlPageCustom")
        Me.PnlPageCustom.Controls.Add(Me.NumCustomHeight)
        Me.PnlPageCustom.Controls.Add(Me.NumCustomWidth)
        Me.PnlPageCustom.Controls.Add(Me.LblDescrCustomWidth)
        Me.PnlPageCustom.Controls.Add(Me.LblDescrCustomHeight)
        Me.PnlPageCustom.Name = "PnlPageCustom"
        '
        'NumCustomHeight
        '
        resources.ApplyResources(Me.NumCustomHeight, "NumCustomHeight")
        Me.NumCustomHeight.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumCustomHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumCustomHeight.Name = "NumCustomHeight"
        Me.NumCustomHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumCustomWidth
        '
        resources.ApplyResources(Me.NumCustomWidth, "NumCustomWidth")
        Me.NumCustomWidth.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumCustomWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumCustomWidth.Name = "NumCustomWidth"
        Me.NumCustomWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LblDescrCustomWidth
        '
        resources.ApplyResources(Me.LblDescrCustomWidth, "LblDescrCustomWidth")
        Me.LblDescrCustomWidth.Name = "LblDescrCustomWidth"
        '
        'LblDescrCustomHeight
        '
        resources.ApplyResources(Me.LblDescrCustomHeight, "LblDescrCustomHeight")
        Me.LblDescrCustomHeight.Name = "LblDescrCustomHeight"
        '
        'CmbPageSize
        '
        resources.ApplyResources(Me.CmbPageSize, "CmbPageSize")
        Me.CmbPageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPageSize.FormattingEnabled = True
        Me.CmbPageSize.Items.AddRange(New Object() {resources.GetString("CmbPageSize.Items"), resources.GetString("CmbPageSize.Items1"), resources.GetString("CmbPageSize.Items2"), resources.GetString("CmbPageSize.Items3"), resources.GetString("CmbPageSize.Items4"), resources.GetString("CmbPageSize.Items5"), resources.GetString("CmbPageSize.Items6"), resources.GetString("CmbPageSize.Items7")})
        Me.CmbPageSize.Name = "CmbPageSize"
        '
        'PnlPreview
        '
        resources.ApplyResources(Me.PnlPreview, "PnlPreview")
        Me.PnlPreview.Name = "PnlPreview"
        '
        'TrackBarZoom
        '
        resources.ApplyResources(Me.TrackBarZoom, "TrackBarZoom")
        Me.TrackBarZoom.Maximum = 15
        Me.TrackBarZoom.Minimum = 5
        Me.TrackBarZoom.Name = "TrackBarZoom"
        Me.TrackBarZoom.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBarZoom.Value = 10
        '
        'LblDescrZoom
        '
        resources.ApplyResources(Me.LblDescrZoom, "LblDescrZoom")
        Me.LblDescrZoom.Name = "LblDescrZoom"
        '
        'ImageListPaper
        '
        Me.ImageListPaper.ImageStream = CType(resources.GetObject("ImageListPaper.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListPaper.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListPaper.Images.SetKeyName(0, "Paper Vertical.png")
        Me.ImageListPaper.Images.SetKeyName(1, "Paper Horizontal.png")
        '
        'FormPageSettings
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.LblDescrZoom)
        Me.Controls.Add(Me.GrbPageSize)
        Me.Controls.Add(Me.GrbMargins)
        Me.Controls.Add(Me.GrbLandscape)
        Me.Controls.Add(Me.PnlPreview)
        Me.Controls.Add(Me.TlpButtons)
        Me.Controls.Add(Me.TrackBarZoom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPageSettings"
        Me.ShowInTaskbar = False
        Me.TlpButtons.ResumeLayout(False)
        Me.GrbLandscape.ResumeLayout(False)
        Me.GrbLandscape.PerformLayout()
        Me.GrbMargins.ResumeLayout(False)
        CType(Me.NumMarginBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumMarginTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumMarginRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumMarginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbPageSize.ResumeLayout(False)
        Me.PnlPageCustom.ResumeLayout(False)
        CType(Me.NumCustomHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumCustomWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents PnlPreview As System.Windows.Forms.Panel
    Friend WithEvents GrbLandscape As System.Windows.Forms.GroupBox
    Friend WithEvents RdbHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents RdbVertical As System.Windows.Forms.RadioButton
    Friend WithEvents GrbMargins As System.Windows.Forms.GroupBox
    Friend WithEvents LblDescrMarginBottom As System.Windows.Forms.Label
    Friend WithEvents LblDescrMarginTop As System.Windows.Forms.Label
    Friend WithEvents LblDescrMarginRight As System.Windows.Forms.Label
    Friend WithEvents LblDescrMarginLeft As System.Windows.Forms.Label
    Friend WithEvents GrbPageSize As System.Windows.Forms.GroupBox
    Friend WithEvents PnlPageCustom As System.Windows.Forms.Panel
    Friend WithEvents LblDescrCustomHeight As System.Windows.Forms.Label
    Friend WithEvents CmbPageSize As System.Windows.Forms.ComboBox
    Friend WithEvents LblDescrPage As System.Windows.Forms.Label
    Friend WithEvents LblDescrCustomWidth As System.Windows.Forms.Label
    Friend WithEvents NumMarginBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumMarginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumMarginRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumMarginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumCustomHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumCustomWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBarZoom As System.Windows.Forms.TrackBar
    Friend WithEvents LblDescrZoom As System.Windows.Forms.Label
    Friend WithEvents ImageListPaper As System.Windows.Forms.ImageList
End Class
