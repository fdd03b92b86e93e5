' Replacement for the serial component Comm64.Comm, which cannot be had here: only the members
' that the program calls. Port n is the device file named by the environment variable
' COMM64_PORTS followed by n (default /dev/ttyUSB, so port 3 is /dev/ttyUSB3). Mono's SerialPort
' cannot open a pseudo-terminal, so the file is read on a reader thread and written with a
' FileStream; the line settings, DTR and RTS are kept as values only.

Namespace Comm64

    Public Enum CommEventConstants
        comEvReceive = 2
        comEvEOF = 7
    End Enum

    Public Enum FLOWTYPES
        comNone = 0
    End Enum

    Public Class Comm
        ''' <summary>Raised on ParentForm's thread: comEvReceive while rThreshold bytes wait, then
        ''' comEvEOF when EOFChar came in with them and EOFEnable is set.</summary>
        Public Event OnComm()

        Public Property CommPort As Integer
        Public Property Settings As String
        Public Property DTREnable As Boolean
        Public Property RTSEnable As Boolean
        Public Property EOFChar As Byte
        Public Property EOFEnable As Boolean
        Public Property rThreshold As Integer
        Public Property sThreshold As Integer
        Public Property InputLen As Integer
        Public Property RxTimeout As Integer
        Public Property TxTimeout As Integer
        Public Property InBufferSize As Integer
        Public Property OutBufferSize As Integer
        Public Property Handshaking As FLOWTYPES
        Public Property NullDisgard As Boolean
        Public Property ParityReplace As Char
        Public Property ParentForm As Form
        Public ReadOnly Property CommEvent As CommEventConstants

        Private output As FileStream
        Private input As PortReader
        Private ReadOnly waiting As New List(Of Byte)
        Private eofSeen As Boolean

        Private Shared Function PortPath(n As Integer) As String
            Dim prefix As String = Environment.GetEnvironmentVariable("COMM64_PORTS")
            If String.IsNullOrEmpty(prefix) Then prefix = "/dev/ttyUSB"
            Return prefix & n
        End Function

        Public Function PortExists(n As Integer) As Boolean
            Return File.Exists(PortPath(n))
        End Function

        Public Property PortOpen As Boolean
            Get
                Return output IsNot Nothing
            End Get
            Set(value As Boolean)
                If value = PortOpen Then Return
                If value Then
                    Dim path As String = PortPath(CommPort)
                    output = New FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
                    InBufferCount = 0
                    input = PortReader.For(path)
                    input.Listener = Me
                Else
                    input.Listener = Nothing
                    input = Nothing
                    output.Dispose()
                    output = Nothing
                End If
            End Set
        End Property

        ''' <summary>Bytes waiting to be read; setting it (to 0) throws them away.</summary>
        Public Property InBufferCount As Integer
            Get
                SyncLock waiting
                    Return waiting.Count
                End SyncLock
            End Get
            Set(value As Integer)
                SyncLock waiting
                    waiting.Clear()
                    eofSeen = False
                End SyncLock
            End Set
        End Property

        Public Function readBytes(max As Integer) As Byte()
            SyncLock waiting
                Dim count As Integer = Math.Min(max, waiting.Count)
                Dim taken As Byte() = waiting.GetRange(0, count).ToArray()
                waiting.RemoveRange(0, count)
                Return taken
            End SyncLock
        End Function

        Public Function readString(max As Integer) As String
            Return Text.Encoding.ASCII.GetString(readBytes(max))
        End Function

        Public Function writeBytes(data As Byte()) As Integer
            If output Is Nothing Then Throw New IOException("Port is not open")
            If data Is Nothing Then Return 0
            output.Write(data, 0, data.Length)
            output.Flush()
            Return data.Length
        End Function

        ' Called on the reader thread with each chunk that came in.
        Friend Sub Arrived(chunk As Byte())
            SyncLock waiting
                waiting.AddRange(chunk)
                If EOFEnable AndAlso Array.IndexOf(chunk, EOFChar) >= 0 Then eofSeen = True
            End SyncLock
            Dim form As Form = ParentForm
            If form IsNot Nothing AndAlso form.IsHandleCreated Then form.BeginInvoke(New MethodInvoker(AddressOf Deliver))
        End Sub

        Private Sub Deliver()
            Dim eof As Boolean
            SyncLock waiting
                eof = eofSeen
                eofSeen = False
            End SyncLock
            Do While rThreshold > 0 AndAlso PortOpen
                Dim before As Integer = InBufferCount
                If before < rThreshold Then Exit Do
                _CommEvent = CommEventConstants.comEvReceive
                RaiseEvent OnComm()
                If InBufferCount >= before Then Exit Do
            Loop
            If eof AndAlso PortOpen Then
                _CommEvent = CommEventConstants.comEvEOF
                RaiseEvent OnComm()
            End If
        End Sub

        ''' <summary>One reader thread for each device file, kept for the life of the program: a
        ''' read blocked on a closed FileStream would otherwise take the next bytes from the port
        ''' that is opened again. What comes in while no port has it open is dropped.</summary>
        Private Class PortReader
            Private Shared ReadOnly readers As New Dictionary(Of String, PortReader)
            Public Listener As Comm
            Private ReadOnly stream As FileStream

            Private Sub New(path As String)
                stream = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
                Dim worker As New Thread(AddressOf Run) With {.IsBackground = True, .Name = "Comm64 " & path}
                worker.Start()
            End Sub

            Public Shared Function [For](path As String) As PortReader
                SyncLock readers
                    If Not readers.ContainsKey(path) Then readers(path) = New PortReader(path)
                    Return readers(path)
                End SyncLock
            End Function

            Private Sub Run()
                Dim chunk(4095) As Byte
                Do
                    Dim count As Integer
                    Try
                        count = stream.Read(chunk, 0, chunk.Length)
                    Catch ex As IOException
                        count = 0
                    End Try
                    If count = 0 Then
                        Thread.Sleep(20)
                        Continue Do
                    End If
                    Dim target As Comm = Listener
                    If target IsNot Nothing Then target.Arrived(chunk.Take(count).ToArray())
                Loop
            End Sub
        End Class

    End Class

End Namespace
