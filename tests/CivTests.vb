Public Class CivTests
    <Fact>
    Public Sub PortNotThereGivesMessageAndStartsWithoutRadio()
        OnUi(Sub()
                 WhenShown(Reply(DialogResult.OK))
                 Dim main = StartProgram(civPort:="/dev/ttyUSB-none")
                 Assert.Equal("/dev/ttyUSB-none is not available as a Serial Port in the Sytem", LastMessage)
                 Assert.Equal("MyLog1 for JA1TST", main.Text)
                 Assert.False(main.COMPort.IsOpen)
             End Sub)
    End Sub

    ' Runs against the stand-in radio of stubs/civ, address 94 at 7025000 Hz in CW (tests/run starts it).
    <Fact>
    Public Sub RadioRepliesSetStatusBarAndEmptyEnterCopiesThem()
        OnUi(Sub()
                 Dim main = StartProgram(civPort:="/dev/ttyUSB-civ")
                 Dim deadline As Date = Now.AddSeconds(10)
                 ' Polls for up to ten seconds. The mode comes from the reply to command 04, the
                 ' second request, so once it reads CW both replies are in.
                 Do While main.StatusStrip.Items(2).Text <> "CW" And Now < deadline
                     Pump(100)
                 Loop
                 Assert.Equal({"FEFE940003FD", "FEFE940004FD"}, IO.File.ReadAllLines(ExeFolder & "/../../../../stubs/civ/radio.log"))
                 Assert.Equal({"7025kHz", "CW"}, {main.StatusStrip.Items(1).Text, main.StatusStrip.Items(2).Text})
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal({"7025", "CW", "599", "599"}, {main.ComboBoxFreq.Text, main.ComboBoxMode.Text, main.TextBoxHisRST.Text, main.TextBoxMyRST.Text})
             End Sub)
    End Sub

    ' The radio's reply comes after the echo of the request and over two reads, as socat hands the
    ' test's two writes to the program's port.
    <Fact>
    Public Sub ReplyAfterEchoAndSplitOverTwoReadsIsParsedWhole()
        Using radio = Process.Start(New ProcessStartInfo("socat", "PTY,link=/dev/ttyUSB-civtest,raw,echo=0 STDIO") With {
                                    .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            OnUi(Sub()
                     ' socat makes the link only after it has started, so the program must not
                     ' open the port before the link exists.
                     Do Until IO.File.Exists("/dev/ttyUSB-civtest")
                         Pump(50)
                     Loop
                     Dim main = StartProgram(civPort:="/dev/ttyUSB-civtest")
                     LastMessage = Nothing
                     Dim errorBox = WhenShown(Reply(DialogResult.OK))
                     ' The first piece is the echoed request FE FE 94 00 03 FD plus the start of
                     ' the reply. With 02 14 00 FD the BCD bytes 00 50 02 14 00, least significant
                     ' first, read 0014025000 Hz, so 14025kHz.
                     For Each piece In {New Byte() {&HFE, &HFE, &H94, 0, 3, &HFD, &HFE, &HFE, 0, &H94, 3, 0, &H50}, New Byte() {2, &H14, 0, &HFD}}
                         radio.StandardInput.BaseStream.Write(piece, 0, piece.Length)
                         radio.StandardInput.BaseStream.Flush()
                         Pump(500)
                     Next
                     errorBox.Dispose()
                     Assert.Null(LastMessage)
                     Assert.Equal("14025kHz", main.StatusStrip.Items(1).Text)
                     main.Dispose() ' the port closes before its other end goes
                 End Sub)
            radio.Kill()
        End Using
    End Sub
End Class
