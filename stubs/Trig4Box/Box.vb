' Stand-in for the trigger box, a device that is not rebuilt here: it keeps the set-up frames the
' program sends and answers with the status packets the program parses, so that the program's own
' code can run. Frames from the PC are F0, N, then N bytes of which the last is 0A; each answer is
' one packet ending in 7F, written on its own.
Public Class Box
    Public Const Version As Byte = 5

    Private ReadOnly input As Stream
    Private ReadOnly output As Stream
    Private ReadOnly log As TextWriter
    Private ReadOnly channels As Byte()() = New Byte(4)() {}
    Private master As Byte()
    Private eeSetup As Byte = &HFF

    Public Sub New(input As Stream, output As Stream, log As TextWriter)
        Me.input = input
        Me.output = output
        Me.log = log
    End Sub

    ''' <summary>Reads and answers frames until the port ends.</summary>
    Public Sub Run()
        Do
            Dim first As Integer = input.ReadByte()
            If first < 0 Then Return
            If first <> &HF0 Then Continue Do
            Dim count As Integer = input.ReadByte()
            If count < 0 Then Return
            Dim frame(count + 1) As Byte
            frame(0) = &HF0
            frame(1) = CByte(count)
            Dim have As Integer = 0
            While have < count
                Dim got As Integer = input.Read(frame, 2 + have, count - have)
                If got <= 0 Then Return
                have += got
            End While
            log.WriteLine(String.Join(" ", frame.Select(Function(b) b.ToString("X2"))))
            log.Flush()
            Answer(frame)
        Loop
    End Sub

    Private Sub Answer(frame As Byte())
        If frame.Length < 4 Then Return
        Select Case frame(2)
            Case &H80
                If channels.Skip(1).All(Function(c) c IsNot Nothing) AndAlso master IsNot Nothing Then
                    Send(&H84, &H7F)
                Else
                    Send(&H82, &H7F)
                End If
            Case &HBE
                Send(&HA9, &HA9, Version, eeSetup, &H7F)
            Case &H81
                Dim n As Integer = frame(3) And &HF
                If frame.Length <> 26 OrElse n < 1 OrElse n > 4 Then Return
                channels(n) = frame.Skip(4).Take(21).ToArray()
                Send(&HF3, CByte(&H30 + n), &H7F)
            Case &HA0
                If frame.Length <> 15 Then Return
                master = frame.Skip(3).Take(11).ToArray()
                Send(&HF3, &H35, &H7F)
            Case &HBB
                eeSetup = frame(3)
                Send(&HF3, &H40, &H7F)
            Case &HA2
                Forget()
                Send(&HF3, &HA2, &H7F)
            Case &HAE
                For n As Integer = 1 To 4
                    If channels(n) IsNot Nothing Then Send({CByte(&HB0 + n), CByte(&HB0 + n)}.Concat(channels(n)).Concat({CByte(&H7F)}).ToArray())
                Next
                ' The master read-back adds the fixed-fire channel, count and rate, which this
                ' stand-in does not keep: they go back as zeros.
                If master IsNot Nothing Then Send({CByte(&HB5), CByte(&HB5)}.Concat(master).Concat({CByte(0), CByte(0), CByte(0), CByte(0), CByte(&H7F)}).ToArray())
            Case &H8F
                Send(&H42, &H7F)
        End Select
    End Sub

    ''' <summary>Drops the kept set-up, as a box that is cleared or powered off.</summary>
    Public Sub Forget()
        Array.Clear(channels, 0, channels.Length)
        master = Nothing
    End Sub

    ''' <summary>Writes one packet. The pause before each stands for the box's own time, so the
    ''' program gets them one at a time, after it has dealt with the one before.</summary>
    Public Sub Send(ParamArray packet As Byte())
        SyncLock output
            Thread.Sleep(40)
            output.Write(packet, 0, packet.Length)
            output.Flush()
        End SyncLock
    End Sub

    ''' <summary>Sends a line of hex bytes, such as "92 92 7F", as it is.</summary>
    Public Sub Play(line As String)
        Dim bytes As Byte() = line.Split({" "c, ","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
        If bytes.Length > 0 Then Send(bytes)
    End Sub
End Class
