''' <summary>
''' Exercises the equipment editor, the contest export dialog and the help menu, each test seeding
''' rows through seedSql and clicking menu items as a user would. Dialogs are handled by callbacks
''' registered with WhenShown before the click that opens them, and the assertions after that click
''' rely on the callback having already acted.
''' </summary>
Public Class EquipmentExportHelpTests
    <Fact>
    Public Sub EquipmentEditorShowsReplacesAndAppendsSetups()
        OnUi(Sub()
                 ' This is setup 2. Setup 1, IC-7300 100W Dipole, is already in the start data, as
                 ' StartTests expects.
                 Dim main = StartProgram(seedSql:="INSERT INTO equipment (Radio, Output, Ant, torokubi) VALUES ('IC-705', '10W', 'Whip', NOW());")
                 Dim shown As String = ""
                 ' Reads setup 2 by moving the editor's picker, then goes back to 1, changes its
                 ' output and replaces that row.
                 WhenShown(Sub(dialog)
                               Dim editor = CType(dialog, MyLog1.Form4)
                               editor.NudEquipment.Value = 2
                               shown = editor.TextBoxRadio.Text & " " & editor.TextBoxOutput.Text & " " & editor.TextBoxAntenna.Text
                               editor.NudEquipment.Value = 1
                               editor.TextBoxOutput.Text = "50W"
                               editor.ReplaceRToolStripMenuItem.PerformClick()
                           End Sub)
                 main.EqupmentEToolStripMenuItem.PerformClick()
                 Assert.Equal("IC-705 10W Whip", shown)
                 Assert.Equal("IC-7300 50W Dipole", main.LabelRIG.Text)
                 ' Replace updates both the main window's in-memory Equipment table and database
                 ' row ptn 1.
                 Assert.Equal("50W", main.ds.Tables("Equipment").Rows(0)("Output"))
                 Assert.Equal("50W", Sql("SELECT Output FROM equipment WHERE ptn = 1"))
                 WhenShown(Sub(dialog)
                               Dim editor = CType(dialog, MyLog1.Form4)
                               editor.TextBoxAntenna.Text = "Yagi"
                               ' The editor opens on setup 1 again, now 50W, so appending with
                               ' only the antenna changed adds ptn 3 as IC-7300 50W Yagi.
                               editor.AppendAToolStripMenuItem.PerformClick()
                           End Sub)
                 main.EqupmentEToolStripMenuItem.PerformClick()
                 main.Equipment.Value = 3
                 Assert.Equal("IC-7300 50W Yagi", main.LabelRIG.Text)
                 Assert.Equal("IC-7300|50W|Yagi", Sql("SELECT CONCAT_WS('|', Radio, Output, Ant) FROM equipment WHERE ptn = 3"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheContestQsosOfThePeriod()
        OnUi(Sub()
                 ' Four contest QSOs around a 10:00 to 12:00 window and one non-contest QSO inside
                 ' it.
                 Dim main = StartProgram(seedSql:="INSERT INTO qsolog (date, callsign, freq, mode, hisRST, myRST, myRadio, myLoc, hisName, contest) VALUES " &
                     "('2026-12-01 10:15', 'JA1ABC', 7025, 'CW', '599', '599', 1, '001', '25', TRUE), ('2026-12-01 11:30', 'JA3CCC', 3900, 'SSB', '59', '59', 1, '002', '27', TRUE), " &
                     "('2026-12-01 11:59:30', 'JA5EEE', 7025, 'CW', '599', '599', 1, '003', '30', TRUE), ('2026-12-01 12:00', 'JA2XYZ', 7025, 'CW', '599', '599', 1, '004', '11', TRUE), ('2026-12-01 10:20', 'JA4DDD', 7025, 'CW', '599', '599', 1, '', '', FALSE);")
                 IO.File.Delete(ExeFolder & "/TEST.CSV")
                 main.ContestCToolStripMenuItem.PerformClick()
                 Dim export = MyLog1.My.Forms.Form5
                 ' Enter in the empty begin box fills in the current UTC time.
                 Press(export.TextBoxBegin, Keys.Enter)
                 Assert.Equal(main.strUTC, export.TextBoxBegin.Text)
                 export.TextBoxFileName.Text = "TEST"
                 ' Period 0, period 49 and a begin that is no date each give the message and write
                 ' no file; 2 and 48 are accepted further down.
                 For Each wrong In {({"2026-12-01 10:00", "0"}), ({"2026-12-01 10:00", "49"}), ({"2026-12-01 xx", "2"})}
                     export.TextBoxBegin.Text = wrong(0)
                     export.TextBoxPeriod.Text = wrong(1)
                     WhenShown(Reply(DialogResult.OK))
                     export.btnStart.PerformClick()
                     Assert.Equal("有効な値（時間）を入力してください", LastMessage)
                 Next
                 Assert.False(IO.File.Exists(ExeFolder & "/TEST.CSV"))
                 export.TextBoxBegin.Text = "2026-12-01 10:00"
                 export.TextBoxPeriod.Text = "2"
                 export.CbTimeToJST.Checked = True
                 WhenShown(Reply(DialogResult.OK))
                 export.btnStart.PerformClick()
                 ' Of the five, only contest QSOs from 10:00 up to but not including 12:00 are
                 ' written: 11:59:30 is in, while 12:00 and the non-contest 10:20 are out. JST
                 ' adds nine hours, so 10:15 becomes 19:15. 3900 gets ERROR in the band column,
                 ' while 7025 gives 7.
                 Assert.Equal({"2026/12/01 19:15:00, CW, 7, JA1ABC, 599, 001, 599, 25", "2026/12/01 20:30:00, SSB, ERROR, JA3CCC, 59, 002, 59, 27",
                               "2026/12/01 20:59:30, CW, 7, JA5EEE, 599, 003, 599, 30"},
                              IO.File.ReadAllLines(ExeFolder & "/TEST.CSV"))
                 Assert.False(export.Visible)
                 main.ContestCToolStripMenuItem.PerformClick()
                 ' The export form was closed, so the default instance is fetched again from
                 ' My.Forms.
                 export = MyLog1.My.Forms.Form5
                 export.TextBoxFileName.Text = "NONE"
                 export.TextBoxBegin.Text = "2026-12-02 10:00"
                 export.TextBoxPeriod.Text = "48"
                 ' There are no QSOs on 2026-12-02: no file is written, no dialog appears, and the
                 ' no-data message goes only to the log.
                 export.btnStart.PerformClick()
                 Assert.False(export.Visible)
                 Assert.False(IO.File.Exists(ExeFolder & "/NONE.CSV"))
                 Assert.Contains("該当するデータが見当たりません", IO.File.ReadAllText(ExeFolder & "/MyLog1.log"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndManualOpensIndexHtml()
        OnUi(Sub()
                 Dim main = StartProgram()
                 WhenShown(Reply(DialogResult.OK))
                 main.VersionVToolStripMenuItem.PerformClick()
                 Assert.Equal("Verion 1.0" & vbCrLf & "     2013.10.15", LastMessage)
                 Dim viewer = ExeFolder & "/viewer.sh", opened = ExeFolder & "/viewer.out"
                 ' A shell script that writes its first argument to viewer.out stands in as the
                 ' viewer named by MONO_HELP_VIEWER.
                 IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
                 Process.Start("chmod", "+x " & viewer).WaitForExit()
                 IO.File.Delete(opened)
                 Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
                 main.ManualMToolStripMenuItem.PerformClick()
                 ' Pumps so the viewer process has time to run before its output is read.
                 Pump(1000)
                 Assert.Equal(ExeFolder & "/index.html", IO.File.ReadAllText(opened).Trim())
                 Assert.Contains("MyLog1 マニュアル", IO.File.ReadAllText(ExeFolder & "/index.html"))
             End Sub)
    End Sub
End Class
