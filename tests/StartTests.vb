''' <summary>
''' Checks the main window right after start, the Register path for a complete, a refused and an
''' empty entry, and the two DataBaseModule functions called directly against the test database.
''' Each test starts the program on the UI thread and reads results back from the form, from qsolog
''' through Sql, or from MyLog1.log.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTitleListsSetupAndUtcClock()
        OnUi(Sub()
                 Dim main = StartProgram()
                 Assert.Equal("MyLog1 for JA1TST", main.Text)
                 ' Frequencies are listed in kHz, one per band from 1810 to 50000.
                 Assert.Equal({"1810", "3500", "7000", "14000", "21000", "28000", "50000"}, main.ComboBoxFreq.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                 Assert.Equal({"SSB", "CW", "AM", "FM", "RTTY", "PSK"}, main.ComboBoxMode.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                 Assert.Equal(1D, main.Equipment.Maximum)
                 Assert.Equal("IC-7300 100W Dipole", main.LabelRIG.Text)
                 Dim clock As String = main.StatusStrip.Items(0).Text
                 ' Compares up to the last colon, so only the date, hour and minute of the UTC
                 ' clock must match.
                 Assert.Equal(Date.UtcNow.ToString("yyyy-MM-dd H:mm"), clock.Substring(0, clock.LastIndexOf(":"c)))
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisterInsertsQsoAndClearsPerContactFields()
        OnUi(Sub()
                 Dim main = StartProgram()
                 main.TextBoxCall.Text = "JA1ABC"
                 ' An hour without a leading zero is stored as 09:05:00.
                 main.TextBoxDate.Text = "2026-12-01 9:05"
                 main.ComboBoxFreq.Text = "7025"
                 main.ComboBoxMode.Text = "CW"
                 main.TextBoxHisRST.Text = "579"
                 main.TextBoxMyRST.Text = "599"
                 main.TextBoxHisName.Text = "TARO"
                 main.TextBoxMyLoc.Text = "TOKYO"
                 main.TextBoxMemo.Text = "it's fine"
                 main.CheckBoxQSLprom.Checked = True
                 main.RegisterRToolStripMenuItem.PerformClick()
                 ' The apostrophe in the memo is stored as is, contest is 0 when unchecked, and
                 ' myRadio is 1 from the picker.
                 Assert.Equal("2026-12-01 09:05:00|JA1ABC|7025|CW|579|599|1|TOKYO|TARO|it's fine|0|1",
                              Sql("SELECT CONCAT_WS('|', date, callsign, freq, mode, hisRST, myRST, myRadio, myLoc, hisName, memo, contest, QSLprom) FROM qsolog"))
                 ' Call, date, name and memo are cleared for the next contact; frequency, mode,
                 ' reports and location stay.
                 Assert.Equal({"", "", "", "", "7025", "CW", "579", "599", "TOKYO"},
                              {main.TextBoxCall.Text, main.TextBoxDate.Text, main.TextBoxHisName.Text, main.TextBoxMemo.Text,
                               main.ComboBoxFreq.Text, main.ComboBoxMode.Text, main.TextBoxHisRST.Text, main.TextBoxMyRST.Text, main.TextBoxMyLoc.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub FailedInsertGivesMessageAndKeepsFields()
        OnUi(Sub()
                 Dim main = StartProgram()
                 main.TextBoxCall.Text = "JA1ABC"
                 main.TextBoxDate.Text = "no date"
                 main.ComboBoxFreq.Text = "7025"
                 main.ComboBoxMode.Text = "CW"
                 WhenShown(Reply(DialogResult.OK))
                 main.RegisterRToolStripMenuItem.PerformClick()
                 ' The database refuses no date, so the message appears, the fields are kept, and
                 ' the log line holds the error naming that value.
                 Assert.Equal("QSOデータの登録に失敗しました", LastMessage)
                 Assert.Equal("JA1ABC", main.TextBoxCall.Text)
                 Assert.Equal(0L, Sql("SELECT COUNT(*) FROM qsolog"))
                 Assert.Contains("no date", IO.File.ReadAllText(ExeFolder & "/MyLog1.log"))
             End Sub)
    End Sub

    <Fact>
    Public Sub DataBaseModule_FalseOnFailureOrNoRows_AndRefillReplacesRows()
        OnUi(Sub()
                 Dim main = StartProgram()
                 Assert.False(MyLog1.DataBaseModule.ExecuteNonQuery(main.conDB, "DELETE FROM nosuchtable"))
                 Dim ds As New DataSet
                 Assert.True(MyLog1.DataBaseModule.FillTablePartial(ds, "Mode", "*", "", TestDb))
                 ' The second fill replaces the first one's rows rather than adding to them: 3
                 ' modes have rst 59.
                 Assert.True(MyLog1.DataBaseModule.FillTablePartial(ds, "Mode", "mode", "where rst = '59'", TestDb))
                 Assert.Equal(3, ds.Tables("Mode").Rows.Count)
                 Assert.False(MyLog1.DataBaseModule.FillTablePartial(ds, "Mode", "*", "where rst = '1'", TestDb))
                 ' A statement that fails gives False, just as a query with no rows does.
                 Assert.False(MyLog1.DataBaseModule.FillTablePartial(ds, "Mode", "*", "where", TestDb))
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingFieldGivesMessage()
        OnUi(Sub()
                 Dim main = StartProgram()
                 WhenShown(Reply(DialogResult.OK))
                 ' With every field empty, the required-field message is shown.
                 main.RegisterRToolStripMenuItem.PerformClick()
                 Assert.Equal("必須データ(Call, Date, hisRST, myRST, Frequency, Mode)を入力してください", LastMessage)
             End Sub)
    End Sub
End Class
