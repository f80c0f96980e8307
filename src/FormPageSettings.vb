' Lets the user choose printer, page size, orientation, margins and font zoom, keeping each choice
' in a field exposed through a property. On Load, LoadPageSettings resets the fields to defaults
' and the controls are filled from them. Each control's handler writes its value back, and
' SetPageValues refreshes the size boxes and preview whenever size or orientation changes. Page
' sizes are stored upright in hundredths of an inch, and orientation only swaps width and height
' on screen. The numeric controls show millimetres: stored values are those times 3.937, rounded.
Imports System.Drawing.Printing

Public Class FormPageSettings

    Private currentPrinter As String
    Public ReadOnly Property Printer As String
        Get
            Return currentPrinter
        End Get
    End Property

    ''' <summary>
    ''' Each member's value is a position in pageKindList and pageSizes, so all three must keep the
    ''' same order; CUSTOM is last.
    ''' </summary>
    Private Enum PAGE_SIZE_INDEX
        A2
        A3
        A4
        A5
        A6
        B4
        B5
        CUSTOM
    End Enum

    Private pageZoom As Single
    Public Property FontZoom As Single
        Set(value As Single)
            pageZoom = value
        End Set
        Get
            Return pageZoom
        End Get
    End Property

    Private pageLandscape As Boolean
    Public Property Landscape As Boolean
        Set(value As Boolean)
            pageLandscape = value
        End Set
        Get
            Return pageLandscape
        End Get
    End Property

    Private pageMargins As New Printing.Margins()
    Public Property Margins As Printing.Margins
        Set(value As Printing.Margins)
            pageMargins = value
        End Set
        Get
            Return pageMargins
        End Get
    End Property

    ''' <summary>
    ''' Entries of the size list in PAGE_SIZE_INDEX order; KindList hands out this same array.
    ''' </summary>
    Private pageKindList() As String = {"A2", "A3", "A4", "A5", "A6", "B4", "B5", "CUSTOM"}
    Public ReadOnly Property KindList As String()
        Get
            Return pageKindList
        End Get
    End Property

    Private pageSizeIndex As Integer
    Public Property SizeIndex As Integer
        Set(value As Integer)
            pageSizeIndex = value
        End Set
        Get
            Return pageSizeIndex
        End Get
    End Property

    ''' <summary>
    ''' Upright width and height of each kind in hundredths of an inch, e.g. A4 827 × 1169 is 210 ×
    ''' 297 mm. The CUSTOM slot is rewritten by CustomSize, LoadPageSettings and
    ''' NumCustomSize_ValueChanged, and Sizes returns this array itself.
    ''' </summary>
    Private pageSizes() As Drawing.Size = {New Drawing.Size(1654, 2339),
                                           New Drawing.Size(1169, 1654),
                                           New Drawing.Size(827, 1169),
                                           New Drawing.Size(583, 827),
                                           New Drawing.Size(413, 583),
                                           New Drawing.Size(984, 1390),
                                           New Drawing.Size(693, 984),
                                           New Drawing.Size(827, 1169)}
    Public ReadOnly Property Sizes As Drawing.Size()
        Get
            Return pageSizes
        End Get
    End Property

    Public Property CustomSize As Drawing.Size
        Set(value As Drawing.Size)
            pageSizes(PAGE_SIZE_INDEX.CUSTOM) = value
        End Set
        Get
            Return pageSizes(PAGE_SIZE_INDEX.CUSTOM)
        End Get
    End Property

    ''' <summary>
    ''' Resets every setting to fixed values: default printer, zoom 0.8, upright A4, 100 on each
    ''' margin (about 25 mm) and a custom size equal to A4.
    ''' </summary>
    Public Sub LoadPageSettings()
        currentPrinter = "<predefinita>"
        pageZoom = 0.8
        pageLandscape = False
        pageMargins.Left = 100
        pageMargins.Right = 100
        pageMargins.Top = 100
        pageMargins.Bottom = 100
        pageSizeIndex = PAGE_SIZE_INDEX.A4
        pageSizes(PAGE_SIZE_INDEX.CUSTOM) = New Drawing.Size(827, 1169)
    End Sub

    Public Sub SavePageSettings()

    End Sub

    Private Sub FormPageSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadPageSettings()

        CmbPageSize.Items.Clear()
        CmbPageSize.Items.AddRange(pageKindList)
        ' After Clear the index is -1, so this raises SelectedIndexChanged, which copies the index
        ' back and runs SetPageValues; pageSizeIndex must already hold the loaded value.
        CmbPageSize.SelectedIndex = pageSizeIndex
        RdbHorizontal.Checked = pageLandscape
        ' The track bar works in tenths: zoom 0.8 becomes 8, and TrackBarZoom_Scroll divides by 10
        ' on the way back.
        TrackBarZoom.Value = pageZoom * 10

        SetPageValues()

        ' If this changes the control, its handler stores the rounded millimetres again, so a
        ' margin of 100 becomes 25 mm and then 98.
        NumMarginLeft.Value = CInt(Math.Round(pageMargins.Left / 3.937, 0))
        NumMarginRight.Value = CInt(Math.Round(pageMargins.Right / 3.937, 0))
        NumMarginTop.Value = CInt(Math.Round(pageMargins.Top / 3.937, 0))
        NumMarginBottom.Value = CInt(Math.Round(pageMargins.Bottom / 3.937, 0))
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        SavePageSettings()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Cancel puts back the LoadPageSettings values, not those held when the dialog opened.
        LoadPageSettings()
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RdbHorizontal_CheckedChanged(sender As Object, e As EventArgs) Handles RdbHorizontal.CheckedChanged
        If RdbHorizontal.Checked Then
            pageLandscape = True
        Else
            pageLandscape = False
        End If
        SetPageValues()
    End Sub

    Private Sub CmbPageSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPageSize.SelectedIndexChanged
        ' While the list is empty, as right after Clear, SelectedIndex is -1, so the stored index
        ' is kept and SetPageValues still has a valid slot.
        If CmbPageSize.Items.Count > 0 Then
            pageSizeIndex = CmbPageSize.SelectedIndex
        End If
        SetPageValues()
    End Sub

    Private Sub SetPageValues()
        If pageSizeIndex = PAGE_SIZE_INDEX.CUSTOM Then
            PnlPageCustom.Enabled = True
        Else
            PnlPageCustom.Enabled = False
        End If

        ' Stored sizes are upright; in landscape the width box shows the stored height. Upright A4
        ' shows 210 × 297 mm, landscape 297 × 210 (1169 / 3.937 ≈ 296.9, rounded to 297).
        Dim ps As Drawing.Size = pageSizes(pageSizeIndex)

        If pageLandscape Then
            NumCustomWidth.Value = CInt(Math.Round(ps.Height / 3.937, 0))
            NumCustomHeight.Value = CInt(Math.Round(ps.Width / 3.937, 0))
            ' Image 1 of ImageListPaper is the landscape preview, image 0 the upright one.
            PnlPreview.BackgroundImage = ImageListPaper.Images.Item(1)
        Else
            NumCustomWidth.Value = CInt(Math.Round(ps.Width / 3.937, 0))
            NumCustomHeight.Value = CInt(Math.Round(ps.Height / 3.937, 0))
            PnlPreview.BackgroundImage = ImageListPaper.Images.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' Only the CUSTOM slot is written, so values that SetPageValues puts in these boxes for
    ''' another kind change nothing. In landscape the boxes are swapped back so the slot stays
    ''' upright. Each box raises its own event, so after SetPageValues the slot briefly holds the
    ''' new width with the old height until the second event arrives.
    ''' </summary>
    Private Sub NumCustomSize_ValueChanged(sender As Object, e As EventArgs) Handles NumCustomWidth.ValueChanged, NumCustomHeight.ValueChanged
        If pageSizeIndex = PAGE_SIZE_INDEX.CUSTOM Then
            ' Math.Round gives a Double that is narrowed to Integer: 210 mm × 3.937 = 826.77,
            ' rounded to 827.
            Dim customWidth As Integer = Math.Round(Convert.ToDouble(NumCustomWidth.Value) * 3.937, 0)
            Dim customHeight As Integer = Math.Round(Convert.ToDouble(NumCustomHeight.Value) * 3.937, 0)
            If pageLandscape Then
                pageSizes(PAGE_SIZE_INDEX.CUSTOM).Width = customHeight
                pageSizes(PAGE_SIZE_INDEX.CUSTOM).Height = customWidth
            Else
                pageSizes(PAGE_SIZE_INDEX.CUSTOM).Width = customWidth
                pageSizes(PAGE_SIZE_INDEX.CUSTOM).Height = customHeight
            End If
        End If
    End Sub

    Private Sub NumMarginLeft_ValueChanged(sender As Object, e As EventArgs) Handles NumMarginLeft.ValueChanged
        Dim mL As Integer = Math.Round(Convert.ToDouble(NumMarginLeft.Value) * 3.937, 0)
        Dim mR As Integer = Math.Round(Convert.ToDouble(NumMarginRight.Value) * 3.937, 0)
        Dim w As Integer = pageSizes(pageSizeIndex).Width
        Dim h As Integer = pageSizes(pageSizeIndex).Height

        If pageLandscape Then
            w = pageSizes(pageSizeIndex).Height
            h = pageSizes(pageSizeIndex).Width
        End If
        ' If both margins would be wider than the page, the margin just edited gives way. On an
        ' upright A4 page with a 200 mm right margin, a 20 mm left margin becomes 10 mm. Setting
        ' the control runs this handler again. The page is not rechecked when it changes, so the
        ' other margin alone may be wider than a smaller page: the edited one then becomes 0.
        If mL + mR > w Then
            mL = Math.Max(w - mR, 0)
            NumMarginLeft.Value = CInt(Math.Round(mL / 3.937, 0))
        End If

        pageMargins.Left = mL
    End Sub

    Private Sub NumMarginRight_ValueChanged(sender As Object, e As EventArgs) Handles NumMarginRight.ValueChanged
        Dim mL As Integer = Math.Round(Convert.ToDouble(NumMarginLeft.Value) * 3.937, 0)
        Dim mR As Integer = Math.Round(Convert.ToDouble(NumMarginRight.Value) * 3.937, 0)
        Dim w As Integer = pageSizes(pageSizeIndex).Width
        Dim h As Integer = pageSizes(pageSizeIndex).Height

        If pageLandscape Then
            w = pageSizes(pageSizeIndex).Height
            h = pageSizes(pageSizeIndex).Width
        End If
        ' Same rule as for the left margin, but here the right margin is the one cut back.
        If mL + mR > w Then
            mR = Math.Max(w - mL, 0)
            NumMarginRight.Value = CInt(Math.Round(mR / 3.937, 0))
        End If

        pageMargins.Right = mR
    End Sub

    Private Sub NumMarginTop_ValueChanged(sender As Object, e As EventArgs) Handles NumMarginTop.ValueChanged
        Dim mT As Integer = Math.Round(Convert.ToDouble(NumMarginTop.Value) * 3.937, 0)
        Dim mB As Integer = Math.Round(Convert.ToDouble(NumMarginBottom.Value) * 3.937, 0)
        Dim w As Integer = pageSizes(pageSizeIndex).Width
        Dim h As Integer = pageSizes(pageSizeIndex).Height

        If pageLandscape Then
            w = pageSizes(pageSizeIndex).Height
            h = pageSizes(pageSizeIndex).Width
        End If
        ' Top and bottom are checked against the page height after the orientation swap; the
        ' edited top margin shrinks to what the bottom leaves, never below 0.
        If mT + mB > h Then
            mT = Math.Max(h - mB, 0)
            NumMarginTop.Value = CInt(Math.Round(mT / 3.937, 0))
        End If

        pageMargins.Top = mT
    End Sub

    Private Sub NumMarginBottom_ValueChanged(sender As Object, e As EventArgs) Handles NumMarginBottom.ValueChanged
        Dim mT As Integer = Math.Round(Convert.ToDouble(NumMarginTop.Value) * 3.937, 0)
        Dim mB As Integer = Math.Round(Convert.ToDouble(NumMarginBottom.Value) * 3.937, 0)
        Dim w As Integer = pageSizes(pageSizeIndex).Width
        Dim h As Integer = pageSizes(pageSizeIndex).Height

        If pageLandscape Then
            w = pageSizes(pageSizeIndex).Height
            h = pageSizes(pageSizeIndex).Width
        End If
        ' Bottom gives way here: on upright A5 (827 high) with a 200 mm top (787), a 30 mm bottom
        ' (118) becomes 827 − 787 = 40, shown as 10 mm, and the rerun handler stores 39.
        If mT + mB > h Then
            mB = Math.Max(h - mT, 0)
            NumMarginBottom.Value = CInt(Math.Round(mB / 3.937, 0))
        End If

        pageMargins.Bottom = mB
    End Sub

    Private Sub TrackBarZoom_Scroll(sender As Object, e As EventArgs) Handles TrackBarZoom.Scroll
        ' VB's / gives a fractional result, so track bar value 8 gives zoom 0.8.
        pageZoom = TrackBarZoom.Value / 10
    End Sub
End Class
