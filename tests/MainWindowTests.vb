Imports System.Drawing

Public Class MainWindowTests
    ''' <summary>
    ''' A QSO with JA1ABC in January 2026, well before a contest begin set to now, used to show that
    ''' contest counting leaves it out.
    ''' </summary>
    Private Const EarlierQso As String = "INSERT INTO qsolog (date, callsign, freq, mode, hisRST, myRST, myRadio) VALUES ('2026-01-02 3:04', 'JA1ABC', 7025, 'CW', '599', '599', 1);"

    <Fact>
    Public Sub CallCheckCountsEarlierQsosAndFillsDate()
        OnUi(Sub()
                 Dim main = StartProgram()
                 main.TextBoxCall.Text = "JA1ABC"
                 ' With no earlier QSO, the label says 1st QSO in green, the date box gets the
                 ' current UTC time and focus moves to the name box.
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal("1st QSO", main.LabelQSO.Text)
                 Assert.Equal(Color.ForestGreen, main.LabelQSO.ForeColor)
                 Assert.Equal(main.strUTC, main.TextBoxDate.Text)
                 Assert.Same(main.TextBoxHisName, main.ActiveControl)
                 main.ComboBoxMode.Text = "CW"
                 main.ComboBoxFreq.Text = "7025"
                 main.RegisterRToolStripMenuItem.PerformClick()
                 main.TextBoxCall.Text = "JA1ABC"
                 ' After one registered QSO, the same call shows the count in red.
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal("QSO 1 times", main.LabelQSO.Text)
                 Assert.Equal(Color.Red, main.LabelQSO.ForeColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub ShortCallSearchesPrefix()
        OnUi(Sub()
                 Dim main = StartProgram()
                 main.TextBoxCall.Text = "JA1"
                 WhenShown(Reply(DialogResult.OK))
                 ' JA1 is looked up as a prefix and its country is shown in a message box; QA
                 ' matches no prefix.
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal("Japan", LastMessage)
                 main.TextBoxCall.Text = "QA"
                 WhenShown(Reply(DialogResult.OK))
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal("Unknown Prefix", LastMessage)
             End Sub)
    End Sub

    <Fact>
    Public Sub NumbersSetFrequencyOrReportAndEmptyEnterFillsDefaults()
        OnUi(Sub()
                 Dim main = StartProgram()
                 main.TextBoxCall.Text = "7025"
                 ' Numbers in the call box go to fields: 7025 to the frequency and 559 to my
                 ' report. 1000 changes neither, and the box ends empty.
                 Press(main.TextBoxCall, Keys.Enter)
                 main.TextBoxCall.Text = "559"
                 Press(main.TextBoxCall, Keys.Enter)
                 main.TextBoxCall.Text = "1000"
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal({"7025", "559", ""}, {main.ComboBoxFreq.Text, main.TextBoxMyRST.Text, main.TextBoxCall.Text})
                 main.ComboBoxMode.Text = "CW"
                 main.TextBoxHisRST.Text = ""
                 ' Enter on an empty call box with CW fills both reports with 599, replacing the
                 ' 559, and fills the date with the current UTC time.
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal({"599", "599", main.strUTC}, {main.TextBoxHisRST.Text, main.TextBoxMyRST.Text, main.TextBoxDate.Text})
                 main.ComboBoxMode.Text = "SSB"
                 main.TextBoxMyRST.Text = "57"
                 ' SSB gives 59 for both reports, replacing the 57.
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal({"59", "59"}, {main.TextBoxHisRST.Text, main.TextBoxMyRST.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub F12KeepsCallForUpAndHisNameF12TwiceClearsCall()
        OnUi(Sub()
                 Dim main = StartProgram()
                 main.TextBoxCall.Text = "JA1ABC"
                 main.TextBoxHisRST.Text = "599"
                 ' F12 in the call box clears the call and his report; Up brings the cleared call
                 ' back.
                 Press(main.TextBoxCall, Keys.F12)
                 Assert.Equal({"", ""}, {main.TextBoxCall.Text, main.TextBoxHisRST.Text})
                 Press(main.TextBoxCall, Keys.Up)
                 Assert.Equal("JA1ABC", main.TextBoxCall.Text)
                 main.TextBoxHisName.Text = "TARO"
                 ' F12 in the name box clears the name first, and a second F12 clears the call
                 ' too.
                 Press(main.TextBoxHisName, Keys.F12)
                 Assert.Equal({"JA1ABC", ""}, {main.TextBoxCall.Text, main.TextBoxHisName.Text})
                 Press(main.TextBoxHisName, Keys.F12)
                 Assert.Equal("", main.TextBoxCall.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ModeSetsBothReports()
        OnUi(Sub()
                 Dim main = StartProgram()
                 ' Index 1 is CW and index 3 is FM, in the mode list order that StartTests checks.
                 main.ComboBoxMode.SelectedIndex = 1
                 Assert.Equal({"599", "599"}, {main.TextBoxHisRST.Text, main.TextBoxMyRST.Text})
                 main.ComboBoxMode.SelectedIndex = 3
                 Assert.Equal({"59", "59"}, {main.TextBoxHisRST.Text, main.TextBoxMyRST.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub PickerShowsThatSetup()
        OnUi(Sub()
                 Dim main = StartProgram(seedSql:="INSERT INTO equipment (Radio, Output, Ant, torokubi) VALUES ('IC-705', '10W', 'Whip', NOW());")
                 ' The picker's maximum is the number of setups: the start one and the seeded
                 ' IC-705.
                 Assert.Equal(2D, main.Equipment.Maximum)
                 main.Equipment.Value = 2
                 Assert.Equal("IC-705 10W Whip", main.LabelRIG.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ContestCountsSinceBeginOpensListAndNumbers001()
        OnUi(Sub()
                 Dim main = StartProgram(seedSql:=EarlierQso)
                 main.CheckBoxContest.Checked = True
                 ' Checking Contest shows the begin box, set to the current UTC time, and the 001
                 ' check box.
                 Assert.True(main.TextBoxContestBegin.Visible And main.CheckBox001.Visible)
                 Assert.Equal(main.strUTC, main.TextBoxContestBegin.Text)
                 main.CheckBox001.Checked = True
                 Assert.Equal("001", main.TextBoxMyLoc.Text)
                 main.TextBoxCall.Text = "JA1ABC"
                 ' QSOs are counted only since the contest begin, so the January QSO does not make
                 ' this a repeat.
                 Press(main.TextBoxCall, Keys.Enter)
                 Assert.Equal("1st QSO", main.LabelQSO.Text)
                 main.ComboBoxMode.Text = "CW"
                 main.ComboBoxFreq.Text = "7025"
                 main.TextBoxHisName.Text = "25"
                 ' In contest mode, Enter in the name box registers the QSO and steps the serial
                 ' from 001 to 002. The count of 2 includes the seeded row.
                 Press(main.TextBoxHisName, Keys.Enter)
                 Assert.Equal("002", main.TextBoxMyLoc.Text)
                 Assert.Equal(2L, Sql("SELECT COUNT(*) FROM qsolog WHERE callsign = 'JA1ABC'"))
                 main.TextBoxCall.Text = "JA1ABC"
                 Press(main.TextBoxCall, Keys.Enter)
                 ' Now the call counts once, and the list opens with just the contest QSO; Single
                 ' fails on any other row count.
                 Assert.Equal("QSO 1 times", main.LabelQSO.Text)
                 Dim list = MyLog1.My.Forms.Form2
                 Assert.True(list.Visible)
                 Assert.Equal("25", CType(list.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).Single()("hisName"))
                 list.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DateBoxFillsUtcWithSecondsInContest()
        OnUi(Sub()
                 Dim main = StartProgram()
                 ' Double-click fills the date box with UTC time without seconds; in contest mode,
                 ' Enter adds the seconds that the pattern requires.
                 Fire(main.TextBoxDate, "OnDoubleClick", EventArgs.Empty)
                 Assert.Equal(main.strUTC, main.TextBoxDate.Text)
                 main.TextBoxDate.Text = ""
                 main.CheckBoxContest.Checked = True
                 Press(main.TextBoxDate, Keys.Enter)
                 Assert.Matches("^" & main.strUTC & ":\d\d$", main.TextBoxDate.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub NoKeepsTheWindowOpen()
        OnUi(Sub()
                 Dim main = StartProgram()
                 ' No on Exit and Cancel on closing the window both keep the program running after
                 ' the same question.
                 WhenShown(Reply(DialogResult.No))
                 main.ExitXToolStripMenuItem.PerformClick()
                 Assert.Equal("プログラムを終了しますか？", LastMessage)
                 LastMessage = ""
                 WhenShown(Reply(DialogResult.Cancel))
                 main.Close()
                 Assert.Equal("プログラムを終了しますか？", LastMessage)
                 Assert.True(main.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub YesEndsTheProgram()
        OnUi(Sub() StartProgram().Hide())
        Using program = Process.Start(New ProcessStartInfo("mono", "MyLog1.exe") With {.WorkingDirectory = ExeFolder, .UseShellExecute = False})
            ' Drives the real program by keys: it waits for the window by its title, focuses it,
            ' opens the menu on alt+f and picks its x item.
            Process.Start("xdotool", "search --sync --onlyvisible --name ""MyLog1 for JA1TST"" windowfocus sleep 2 key alt+f sleep 1 key x").WaitForExit()
            ' In the confirmation, shift+Tab moves focus to another button and Return presses it.
            ' The exit code 0 below requires that this answers Yes.
            Process.Start("xdotool", "sleep 2 key shift+Tab sleep 0.5 key Return").WaitForExit()
            Assert.True(program.WaitForExit(10000))
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub
End Class
