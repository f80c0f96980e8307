' MemoryFile.vb - reads the scale stand-in's memory file. It stands in for the scale's fiscal
' memory: one weighing a line, "dd/MM/yyyy HH:mm net tare" (net and tare with '.' decimals),
' numbered from 1 in line order. Blank lines and lines starting with "#" are skipped.
Imports System.Globalization
Imports System.IO

Public Class Weighing
    Public Property Number As Integer
    Public Property Time As DateTime
    Public Property Net As String   ' as it goes in a frame, e.g. "1250.5"
    Public Property Tare As String
End Class

Public Module MemoryFile
    Public Const FieldWidth As Integer = 7

    ''' <summary>Reads all weighings; throws InvalidDataException naming the bad line.</summary>
    Public Function Load(path As String) As List(Of Weighing)
        Dim weighings As New List(Of Weighing)
        Dim lineNumber = 0
        For Each line In File.ReadAllLines(path)
            lineNumber += 1
            line = line.Trim()
            If line.Length = 0 OrElse line.StartsWith("#") Then Continue For
            Try
                weighings.Add(ParseLine(line, weighings.Count + 1))
            Catch ex As FormatException
                Throw New InvalidDataException($"{path} line {lineNumber}: {ex.Message}")
            End Try
        Next
        If weighings.Count > 999999 Then Throw New InvalidDataException($"{path}: more than 999999 weighings")
        Return weighings
    End Function

    Private Function ParseLine(line As String, number As Integer) As Weighing
        Dim parts = line.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        If parts.Length <> 4 Then Throw New FormatException("expected ""dd/MM/yyyy HH:mm net tare""")
        Dim time = DateTime.ParseExact(parts(0) & " " & parts(1), "dd/MM/yyyy HH:mm", CultureInfo.InvariantCulture)
        Return New Weighing With {.Number = number, .Time = time, .Net = Weight(parts(2)), .Tare = Weight(parts(3))}
    End Function

    ''' <summary>Checks a weight is a number with '.' decimals that fits its 7-character field.</summary>
    Private Function Weight(text As String) As String
        Dim value = Decimal.Parse(text, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture)
        Dim formatted = value.ToString(CultureInfo.InvariantCulture)
        If formatted.Length > FieldWidth Then Throw New FormatException($"weight {text} is wider than {FieldWidth} characters")
        Return formatted
    End Function
End Module
