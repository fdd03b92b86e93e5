' Stand-in for the trigger box: see Box.vb. Usage: Trig4Box <device file>, the far end of the
' program's serial port. Each frame received is printed in hex; each line typed is sent as hex
' bytes, for example "92 92 7F" (shooting starts).
Module Program
    Sub Main(args As String())
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: Trig4Box <device file>")
            Environment.Exit(2)
        End If
        Dim port As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Dim back As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
        Dim device As New Box(port, back, Console.Out)
        Dim reader As New Thread(AddressOf device.Run) With {.IsBackground = True}
        reader.Start()
        Do
            Dim line As String = Console.ReadLine()
            If line Is Nothing Then
                reader.Join()
                Return
            End If
            Try
                device.Play(line)
            Catch ex As FormatException
                Console.Error.WriteLine("not hex: " & line)
            End Try
        Loop
    End Sub
End Module
