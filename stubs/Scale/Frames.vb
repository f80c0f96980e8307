' Frames.vb - builds the answer frames of the scale stand-in. It stands in for the scale's
' firmware: STX, body, end char (ETX), two checksum characters over the body, EOT.
Imports System.Globalization

Public Module Frames
    Private ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture

    Public Function Frame(body As String) As String
        Return Chr(2) & body & Chr(3) & Checksum(body) & Chr(4)
    End Function

    ''' <summary>
    ''' Status frame, 53 characters. Body (indexes 1..48): 1 "N"; 2-9 date dd/MM/yy; 10-14 time
    ''' HH:mm; 15-21 gross weight; 22-28 tare; 29-36 serial number; 37-41 firmware version;
    ''' 42 "F" with fiscal memory or "-" without; 43-48 the last fiscal number.
    ''' </summary>
    Public Function StatusFrame(now As DateTime, fiscal As Boolean, lastNumber As Integer) As String
        Dim body = "N" &
            now.ToString("dd/MM/yyHH:mm", Invariant) &
            "0.0".PadLeft(FieldWidth) & "0.0".PadLeft(FieldWidth) &
            "SN123456" & "V1.00" &
            If(fiscal, "F", "-") &
            lastNumber.ToString("D6", Invariant)
        Return Frame(body)
    End Function

    ''' <summary>
    ''' Record frame. Long, 39 characters: 1 "F"; 2-7 number; 8-15 dd/MM/yy; 16-20 HH:mm;
    ''' 21-27 net; 28-34 tare. Short, 27 characters: 1 "F"; 2-7 number; 8-15 dd/MM/yy; 16-22 net.
    ''' </summary>
    Public Function RecordFrame(w As Weighing, shortForm As Boolean) As String
        Dim body = "F" & w.Number.ToString("D6", Invariant) & w.Time.ToString("dd/MM/yy", Invariant)
        If shortForm Then
            body &= w.Net.PadLeft(FieldWidth)
        Else
            body &= w.Time.ToString("HH:mm", Invariant) & w.Net.PadLeft(FieldWidth) & w.Tare.PadLeft(FieldWidth)
        End If
        Return Frame(body)
    End Function
End Module
