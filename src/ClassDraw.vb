' Holds the private state of a partial drawing class: error flag and text buffers, a PrintDocument
' declared WithEvents so Handles clauses can bind its events, pen, brush, font, zoom, and page
' layout values such as margins, line counts and current row.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class ClassDraw

    Private drawError As Boolean = False
    Private errorText As StringBuilder

    Private WithEvents drawJob As PrintDocument
    Private drawGraphics As ClassDraw
    Private drawFontZoom As Single
    Private drawPenJob As Pen
    Private drawBrush As Brush
    Private drawFont As Font
    Private Const drawPenWidth As Single = 0.1F

    Private drawGraphicPage As Drawing.Point

    Private pagePrinterMargins As Printing.Margins
    Private pagePrintableLines As Integer
    Private pagePrintableVrtLines As Integer
    Private pagePrinterRotale As PaperKind
    Private pageMarginsTop As Integer
    Private pageMarginsLeft As Integer
    Private pageCurrentRow As Integer
    Private currentDrawError As StringBuilder
End Class
