' Stand-in for the radio at the other end of the CI-V link (a device, not rebuilt here). It reads
' CI-V frames, FE FE <to> <from> <command> ... FD, on standard input and answers a frame sent to its
' address: command 03 with its frequency as five BCD bytes, least significant first, and command 04
' with its mode code and a filter byte, as FE FE <sender> <its address> <command> ... FD on standard
' output. Each frame it gets goes to standard error as a hex line.
' Usage: Radio.exe ADDRESS FREQUENCY_HZ MODE, address and mode code in hex (94 7025000 03).
Module Radio
    Sub Main(args As String())
        Dim address As Byte = Convert.ToByte(args(0), 16)
        Dim frequency As String = CLng(args(1)).ToString("D10")
        Dim mode As Byte = Convert.ToByte(args(2), 16)
        Dim input = Console.OpenStandardInput(), output = Console.OpenStandardOutput()
        Dim frame As New List(Of Byte)
        Dim received As Integer = input.ReadByte()
        Do While received >= 0
            frame.Add(CByte(received))
            If received = &HFD Then
                Console.Error.WriteLine(String.Concat(frame.Select(Function(b) b.ToString("X2"))))
                If frame.Count >= 6 AndAlso frame(0) = &HFE AndAlso frame(1) = &HFE AndAlso frame(2) = address Then
                    Dim reply As New List(Of Byte) From {&HFE, &HFE, frame(3), address, frame(4)}
                    If frame(4) = 3 Then
                        For digit As Integer = 8 To 0 Step -2
                            reply.Add(Convert.ToByte(frequency.Substring(digit, 2), 16))
                        Next
                    ElseIf frame(4) = 4 Then
                        reply.AddRange({mode, CByte(1)})
                    End If
                    If reply.Count > 5 Then
                        reply.Add(&HFD)
                        output.Write(reply.ToArray(), 0, reply.Count)
                        output.Flush()
                    End If
                End If
                frame.Clear()
            End If
            received = input.ReadByte()
        Loop
    End Sub
End Module
