' Wraps one System.IO.Ports.SerialPort so that connecting, sending and receiving run off the
' caller's thread, with results reported only through the three events. Connect stores the
' settings and starts a thread that reopens the port, attaches the handlers and raises CONNECTING,
' then either CONNECTED or DISCONNECTED plus an error. Incoming text is cut at the end character
' (Chr(4) unless one was set before connecting) and raised as DataReceived, either from the port's
' own event or, on Mono, from a polling thread. Write hands each string to a new thread that sends
' it in chunks. Events fire on whichever worker thread did the work, so handlers cannot assume the
' caller's thread.
Imports System.Threading

Public Class SerialConnection
    ''' <summary>
    ''' Values carried by ConnectionChange; Status only ever returns DISCONNECTED or CONNECTED.
    ''' </summary>
    Const DISCONNECTED = 0
    Const CONNECTING = 1
    Const CONNECTED = 2

    Dim serialPort As New System.IO.Ports.SerialPort()
    ''' <summary>
    ''' Port name from the last Connect or CurrentPort set, reported with every event.
    ''' </summary>
    Dim port As String
    ''' <summary>
    ''' Message delimiter; Chr(0) (Nothing) makes receiving return whatever is buffered instead of
    ''' splitting.
    ''' </summary>
    Dim endChar As Char
    Dim receiveThread As Thread
    ' Mono never raises SerialPort.DataReceived and has no ReceivedBytesThreshold setter.
    Shared ReadOnly onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    '--- Eventi Generati ---
    Public Event DataReceived(ByVal comPort As String, ByVal data As String)
    Public Event ConnectionChange(ByVal comPort As String, ByVal connection As Integer)
    Public Event ErrorMessage(ByVal comPort As String, ByVal message As String)

    ''' <summary>
    ''' Returns at once: the port is opened on another thread, so success or failure is known only
    ''' from the events.
    ''' </summary>
    Public Sub Connect(ByVal comPort As String, _
                         Optional ByVal baudRate As Integer = 9600, _
                         Optional ByVal parity As System.IO.Ports.Parity = _
                                                   System.IO.Ports.Parity.None, _
                         Optional ByVal dataBits As Integer = 8, _
                         Optional ByVal stopBits As System.IO.Ports.StopBits = _
                                                   System.IO.Ports.StopBits.One, _
                         Optional ByVal control As System.IO.Ports.Handshake = _
                                                   System.IO.Ports.Handshake.None, _
                         Optional ByVal timeout As Integer = 1000)
        port = comPort

        serialPort.BaudRate = baudRate
        serialPort.Parity = parity
        serialPort.DataBits = dataBits
        serialPort.StopBits = stopBits
        serialPort.Handshake = control
        serialPort.WriteTimeout = timeout

        Dim tConnection As Thread

        ' A new thread per call, so two quick calls both act on the same serialPort object.
        tConnection = New Thread(AddressOf ThreadConnection)
        tConnection.Start()
    End Sub

    Private Sub ThreadConnection()
        Try
            RaiseEvent ConnectionChange(port, CONNECTING)

            ' An open SerialPort refuses a PortName change, so a reconnect must close first.
            If serialPort.IsOpen = True Then serialPort.Close()
            If endChar = Nothing Then endChar = Chr(4)
            serialPort.PortName = port
            ' A threshold of 1 makes the event fire as soon as any byte arrives.
            If Not onMono Then serialPort.ReceivedBytesThreshold = 1
            serialPort.Encoding = System.Text.Encoding.Default

            ' Removing before adding keeps repeated connects from attaching the handlers twice and
            ' delivering each message more than once.
            RemoveHandler serialPort.DataReceived, AddressOf SerialPort_DataReceived
            RemoveHandler serialPort.ErrorReceived, AddressOf SerialPort_ErrorReceived
            AddHandler serialPort.DataReceived, AddressOf SerialPort_DataReceived
            AddHandler serialPort.ErrorReceived, AddressOf SerialPort_ErrorReceived

            serialPort.Open()
            ' Under Mono one background thread polls the port for the life of this object and
            ' hands what arrives to the same handler as the event would.
            If receiveThread Is Nothing AndAlso onMono Then
                receiveThread = New Thread(AddressOf PollReceived) With {.IsBackground = True}
                receiveThread.Start()
            End If

            RaiseEvent ConnectionChange(port, CONNECTED)
        Catch ex As Exception
            ' If the failure came after Open succeeded, the port stays open and only the error
            ' message is raised.
            If serialPort.IsOpen = False Then
                RaiseEvent ConnectionChange(port, DISCONNECTED)
            End If
            RaiseEvent ErrorMessage(port, ex.Message)
        End Try
    End Sub

    Private Sub ThreadDisconnection()
        Try
            If serialPort.IsOpen Then
                Try
                    serialPort.Close()
                Catch
                    serialPort.Dispose()
                End Try
                RaiseEvent ConnectionChange(port, DISCONNECTED)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the caller's thread; if Close throws, the port is disposed instead, and DISCONNECTED
    ''' is raised only when the port was open. All exceptions are swallowed.
    ''' </summary>
    Public Sub Disconnect()
        Try
            If serialPort.IsOpen Then
                Try
                    serialPort.Close()
                Catch
                    serialPort.Dispose()
                End Try
                RaiseEvent ConnectionChange(port, DISCONNECTED)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each call starts its own send thread, so strings written in quick succession have no
    ''' guaranteed order on the wire.
    ''' </summary>
    Public Sub Write(ByVal value As String)
        Try
            If serialPort.IsOpen Then
                Try
                    Dim tSend As Thread
                    tSend = New Thread(AddressOf SendData)
                    tSend.Start(value)
                Catch ex As Exception
                    RaiseEvent ErrorMessage(port, ex.Message)
                End Try
            Else
                RaiseEvent ErrorMessage(port, _
                            "Porta chiusa .  Impossibile trasmettere sulla porta " & port)
            End If
        Catch

        End Try
    End Sub

    Public Property EndOfString() As Char
        Get
            Return endChar
        End Get
        Set(ByVal value As Char)
            endChar = value
        End Set
    End Property

    ''' <summary>
    ''' Setting any value other than DISCONNECTED reconnects with 9600 8N1, no handshake, dropping
    ''' any settings given to Connect.
    ''' </summary>
    Public Property Status() As Integer

        Get
            If serialPort.IsOpen Then
                Return CONNECTED
            Else
                Return DISCONNECTED
            End If
        End Get

        Set(ByVal value As Integer)
            If value = DISCONNECTED Then
                Disconnect()
            Else
                Connect(port, 9600, System.IO.Ports.Parity.None, _
                               8, System.IO.Ports.StopBits.One, _
                               System.IO.Ports.Handshake.None, 1000)
            End If
        End Set
    End Property

    Public Property CurrentPort() As String
        Get
            Return port
        End Get

        Set(ByVal value As String)

            ' While closed this only records the name; while open it reconnects on the new port
            ' with default settings.
            If value <> port Then
                If serialPort.IsOpen Then
                    Disconnect()
                    Connect(value, 9600, System.IO.Ports.Parity.None, _
                                              8, System.IO.Ports.StopBits.One, _
                                              System.IO.Ports.Handshake.None, 1000)
                Else
                    port = value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' XORs every character code and returns the low eight bits as two uppercase hex digits, high
    ''' nibble first; "AB" gives 0x41 Xor 0x42 = 3, so "03", and an empty string gives "00".
    ''' </summary>
    Function Checksum(ByVal check As String) As String
        Dim ctrl As Integer, h As Integer, l As Integer
        For i = 1 To check.Length
            ctrl = ctrl Xor Asc(check.Chars(i - 1))
        Next

        l = (ctrl And 15) + 48
        ' Adding 7 skips from after '9' (57) to 'A' (65), so a nibble of 10 becomes 'A'.
        If l > 57 Then l += 7
        h = (ctrl And 240) / 16 + 48
        If h > 57 Then h += 7
        Return Chr(h) & Chr(l)

    End Function
    Private Sub SendData(ByVal str As Object)
        ' Every send waits 100 ms before its first write.
        Threading.Thread.Sleep(100)
        Dim bytesRemaining As Integer

        Try
            Dim s As String = str.ToString
            ' Chunks are the write buffer size: with 2048, a 5000-character string goes as 2048,
            ' 2048 and 904, 100 ms apart. If the port closes meanwhile, the rest is dropped
            ' without an event.
            bytesRemaining = serialPort.WriteBufferSize
            While serialPort.IsOpen AndAlso s.Length > 0
                If s.Length > bytesRemaining Then
                    serialPort.Write(s.Substring(0, bytesRemaining))
                    s = s.Remove(0, bytesRemaining)
                    ' Suspend the thread to allow the write to complete.
                    Threading.Thread.Sleep(100)
                Else
                    serialPort.Write(s)
                    s = String.Empty
                End If

            End While

        Catch ex As Exception
            ' raise an error event if the write fails
            RaiseEvent ErrorMessage(port, ex.ToString)
            Exit Sub
        End Try
    End Sub

    Private Sub SerialPort_DataReceived(ByVal sender As System.Object, _
                                        ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            ' One event may find several messages buffered: each is passed on before returning.
            Do
                Dim d As String = String.Empty

                If endChar <> Nothing Then
                    ' ReadTo waits for the delimiter up to ReadTimeout, which this class never
                    ' sets, so a message whose delimiter has not arrived holds this handler until
                    ' it does.
                    d = serialPort.ReadTo(endChar)
                    ' ReadTo removes the delimiter, so it is put back; with Chr(4), "OK" followed
                    ' by Chr(4) is raised as "OK" plus Chr(4), while a lone delimiter raises
                    ' nothing.
                    If d.Length > 0 Then d = d & endChar
                Else
                    d = serialPort.ReadExisting
                End If

                If d.Length > 0 Then RaiseEvent DataReceived(port, d)
            Loop While serialPort.IsOpen AndAlso serialPort.BytesToRead > 0
        Catch ex As Exception
            RaiseEvent ErrorMessage(port, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for the life of the process, checking every 10 ms; the handler ignores its event
    ''' argument, so passing Nothing is enough.
    ''' </summary>
    Private Sub PollReceived()
        Do
            Try
                If serialPort.IsOpen AndAlso serialPort.BytesToRead > 0 Then
                    SerialPort_DataReceived(serialPort, Nothing)
                Else
                    Thread.Sleep(10)
                End If
            Catch
                Thread.Sleep(10)
            End Try
        Loop
    End Sub

    Private Sub SerialPort_ErrorReceived(ByVal sender As System.Object, _
                                         ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs)
        Try
            ' Reports only the error kind name, such as Frame or Overrun.
            RaiseEvent ErrorMessage(port, e.EventType.ToString)
        Catch
        End Try
    End Sub

End Class
