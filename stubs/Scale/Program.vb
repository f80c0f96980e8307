' Program.vb - entry point of the scale stand-in. It stands in for a weighing scale with fiscal
' memory on a serial port: reads requests (STX body EOT) on standard input and writes answer
' frames on standard output; socat joins both to the pty /dev/ttyACM0. Diagnostics go to
' standard error only.
'   Scale.dll <memoryfile> [--short] [--no-fiscal] [--lose 3,5]
Imports System.IO
Imports System.Text

''' <summary>
''' Loads the weighings and flags from the command line, then reads standard input in 256-byte
''' chunks, gathering the bytes between STX (2) and EOT (4) into a request and dropping any request
''' longer than 16 characters. Each complete request goes to Answer, whose frames Send writes to the
''' output stream that Main opens first. A failure while parsing arguments or loading the file exits
''' with 2; end of input exits with 0.
''' </summary>
Module Program
    Private weighings As List(Of Weighing)
    Private shortForm As Boolean
    Private fiscal As Boolean = True
    Private ReadOnly lost As New HashSet(Of Integer)
    Private output As Stream

    Function Main(args As String()) As Integer
        Try
            ParseArguments(args)
        Catch ex As Exception
            Console.Error.WriteLine("scale: " & ex.Message)
            Console.Error.WriteLine("usage: Scale.dll <memoryfile> [--short] [--no-fiscal] [--lose 3,5]")
            Return 2
        End Try
        Console.Error.WriteLine($"scale: {weighings.Count} weighings, {If(shortForm, "short", "long")} frames, " &
                                $"{If(fiscal, "fiscal", "no fiscal")} memory, lose [{String.Join(",", lost)}]")

        output = Console.OpenStandardOutput()
        Dim input = Console.OpenStandardInput()
        Dim buffer(255) As Byte
        Dim request As StringBuilder = Nothing   ' Nothing while outside a request
        Do
            Dim count = input.Read(buffer, 0, buffer.Length)
            If count = 0 Then Exit Do
            For i = 0 To count - 1
                Select Case buffer(i)
                    Case 2
                        request = New StringBuilder()
                    Case 4
                        If request IsNot Nothing Then Answer(request.ToString())
                        request = Nothing
                    Case Else
                        ' Anything outside STX..EOT, or a request grown too long, is line noise.
                        If request IsNot Nothing Then request.Append(ChrW(buffer(i)))
                        If request IsNot Nothing AndAlso request.Length > 16 Then request = Nothing
                End Select
            Next
        Loop
        Console.Error.WriteLine("scale: end of input")
        Return 0
    End Function

    Private Sub ParseArguments(args As String())
        Dim path As String = Nothing
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--short" : shortForm = True
                Case "--no-fiscal" : fiscal = False
                Case "--lose"
                    i += 1
                    If i >= args.Length Then Throw New ArgumentException("--lose needs a list of numbers, e.g. 3,5")
                    For Each n In args(i).Split(","c, StringSplitOptions.RemoveEmptyEntries)
                        lost.Add(Integer.Parse(n, Globalization.CultureInfo.InvariantCulture))
                    Next
                Case Else
                    If args(i).StartsWith("-") OrElse path IsNot Nothing Then Throw New ArgumentException("unknown argument " & args(i))
                    path = args(i)
            End Select
            i += 1
        End While
        If path Is Nothing Then Throw New ArgumentException("no memory file given")
        weighings = MemoryFile.Load(path)
    End Sub

    ''' <summary>Answers "N", "FALL" + six digits and "F" + six digits; ignores anything else.</summary>
    Private Sub Answer(request As String)
        If request = "N" Then
            Console.Error.WriteLine("scale: N -> status")
            Send(StatusFrame(DateTime.Now, fiscal, weighings.Count))
        ElseIf request.Length = 10 AndAlso request.StartsWith("FALL") AndAlso IsSixDigits(request.Substring(4)) Then
            Dim first = Math.Max(1, Integer.Parse(request.Substring(4)))
            Dim sent = 0
            For n = first To weighings.Count
                If lost.Contains(n) Then Continue For
                Send(RecordFrame(weighings(n - 1), shortForm))
                sent += 1
            Next
            Console.Error.WriteLine($"scale: {request} -> {sent} records")
        ElseIf request.Length = 7 AndAlso request.StartsWith("F") AndAlso IsSixDigits(request.Substring(1)) Then
            Dim n = Integer.Parse(request.Substring(1))
            Dim exists = n >= 1 AndAlso n <= weighings.Count
            If exists Then Send(RecordFrame(weighings(n - 1), shortForm))
            Console.Error.WriteLine($"scale: {request} -> {If(exists, "1 record", "no such weighing")}")
        Else
            Console.Error.WriteLine("scale: ignored request of " & request.Length & " characters")
        End If
    End Sub

    Private Function IsSixDigits(text As String) As Boolean
        Return text.Length = 6 AndAlso text.All(Function(c) c >= "0"c AndAlso c <= "9"c)
    End Function

    Private Sub Send(frame As String)
        Dim bytes = Encoding.ASCII.GetBytes(frame)
        output.Write(bytes, 0, bytes.Length)
        output.Flush()
    End Sub
End Module
