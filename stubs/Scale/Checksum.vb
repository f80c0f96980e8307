' Checksum.vb - the frame checksum of the scale stand-in. It stands in for the scale's own
' checksum and is a copy of SerialConnection.Checksum in src/, so the program accepts the
' frames: XOR of the body's character codes as two hex digits. Option Strict is off here only
' because the copy keeps the original's "/" division.
Option Strict Off

Public Module FrameChecksum
    Function Checksum(ByVal check As String) As String
        Dim ctrl As Integer, h As Integer, l As Integer
        For i = 1 To check.Length
            ctrl = ctrl Xor Asc(check.Chars(i - 1))
        Next
        l = (ctrl And 15) + 48
        If l > 57 Then l += 7
        h = (ctrl And 240) / 16 + 48
        If h > 57 Then h += 7
        Return Chr(h) & Chr(l)
    End Function
End Module
