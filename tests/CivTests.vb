Public Class CivTests
    <Fact>
    Public Sub J1_PortNotThereGivesMessageAndStartsWithoutRadio()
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
    Public Sub J16_RadioRepliesSetStatusBarAndEmptyEnterCopiesThem()
        OnUi(Sub()
                 Dim main = StartProgram(civPort:="/dev/ttyUSB-civ")
                 Dim deadline As Date = Now.AddSeconds(10)
                 Do While main.StatusStrip.Items(2).Text <> "CW" And Now < deadline
                     Pump(100)
                 Loop
                 Assert.Equal({"FEFE940003FD", "FEFE940004FD"}, IO.File.ReadAllLines(ExeFolder & "/../../../../stubs/civ/radio.log"))
                 Assert.Equal({"7025kHz", "CW"}, {main.StatusStrip.Items(1).Text, main.StatusStrip.Items(2).Text})
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal({"7025", "CW", "599", "599"}, {main.ComboBoxFreq.Text, main.ComboBoxMode.Text, main.TextBoxHisRST.Text, main.TextBoxMyRST.Text})
             End Sub)
    End Sub
End Class
