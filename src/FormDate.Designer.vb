<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDate))
        Me.TlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.PnlBorder = New System.Windows.Forms.Panel()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PnlDate = New System.Windows.Forms.Panel()
        Me.PnlBorderDate = New System.Windows.Forms.Panel()
        Me.Calendar = New System.Windows.Forms.MonthCalendar()
        Me.TlpMain.SuspendLayout()
        Me.PnlBorder.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlDate.SuspendLayout()
        Me.PnlBorderDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlpMain
        '
        Me.TlpMain.ColumnCount = 1
        Me.TlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpMain.Controls.Add(Me.PnlTop, 0, 0)
        Me.TlpMain.Controls.Add(Me.PnlBorder, 0, 1)
        Me.TlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlpMain.Location = New System.Drawing.Point(0, 0)
        Me.TlpMain.Name = "TlpMain"
        Me.TlpMain.RowCount = 2
        Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpMain.Size = New System.Drawing.Size(265, 220)
        Me.TlpMain.TabIndex = 0
        '
        'PnlTop
        '
        Me.PnlTop.BackgroundImage = CType(resources.GetObject("PnlTop.BackgroundImage"), System.Drawing.Image)
        Me.PnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Margin = New System.Windows.Forms.Padding(0, 0, 60, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(205, 20)
        Me.PnlTop.TabIndex = 2
        '
        'PnlBorder
        '
        Me.PnlBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.PnlBorder.Controls.Add(Me.PnlMain)
        Me.PnlBorder.Location = New System.Drawing.Point(0, 20)
        Me.PnlBorder.Margin = New System.Windows.Forms.Padding(0)
        Me.PnlBorder.Name = "PnlBorder"
        Me.PnlBorder.Padding = New System.Windows.Forms.Padding(10)
        Me.PnlBorder.Size = New System.Drawing.Size(265, 200)
        Me.PnlBorder.TabIndex = 3
        '
        'PnlMain
        '
        Me.PnlMain.BackColor = System.Drawing.Color.White
        Me.PnlMain.Controls.Add(Me.PnlDate)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(10, 10)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Padding = New System.Windows.Forms.Padding(1)
        Me.PnlMain.Size = New System.Drawing.Size(245, 180)
        Me.PnlMain.TabIndex = 0
        '
        'PnlDate
        '
        Me.PnlDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlDate.Controls.Add(Me.PnlBorderDate)
        Me.PnlDate.Location = New System.Drawing.Point(5, 5)
        Me.PnlDate.Name = "PnlDate"
        Me.PnlDate.Size = New System.Drawing.Size(235, 170)
        Me.PnlDate.TabIndex = 0
        '
        'PnlBorderDate
        '
        Me.PnlBorderDate.Controls.Add(Me.Calendar)
        Me.PnlBorderDate.Location = New System.Drawing.Point(6, 2)
        Me.PnlBorderDate.Name = "PnlBorderDate"
        Me.PnlBorderDate.Size = New System.Drawing.Size(223, 158)
        Me.PnlBorderDate.TabIndex = 24
        '
        'Calendar
        '
        Me.Calendar.BackColor = System.Drawing.Color.White
        Me.Calendar.Location = New System.Drawing.Point(-2, -2)
        Me.Calendar.MaxSelectionCount = 1
        Me.Calendar.Name = "Calendar"
        Me.Calendar.TabIndex = 0
        '
        'FormDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(265, 220)
        Me.Controls.Add(Me.TlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Date"
        Me.TlpMain.ResumeLayout(False)
        Me.PnlBorder.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlDate.ResumeLayout(False)
        Me.PnlBorderDate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents PnlBorder As System.Windows.Forms.Panel
    Friend WithEvents PnlDate As System.Windows.Forms.Panel
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents PnlBorderDate As System.Windows.Forms.Panel
    Friend WithEvents Calendar As System.Windows.Forms.MonthCalendar
End Class
