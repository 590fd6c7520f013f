''' <summary>
''' Tests the QSO list window, Form2, which the main window's list menu items open and fill from
''' qsolog, and the QSO editor, Form3, which its Edit item opens for the selected row. Most tests
''' seed the 21 QSOs of TwentyOneQsos, open the list, pick a row by call with SelectCall and read
''' the grid back with GridCalls. Both forms are reached through My.Forms default instances, so a
''' closed Form2 is replaced by a new one on its next use. Editor dialogs are handled by WhenShown
''' callbacks registered before the click that opens them.
''' </summary>
Public Class LogListTests
    ' 21 QSOs, JH1QRP on 2026-11-02 to JH21QRP on 2026-11-22.
    Private Const TwentyOneQsos As String = "INSERT INTO qsolog (date, callsign, freq, mode, hisRST, myRST, myRadio, myLoc, hisName, memo, QSLsend) " &
        "SELECT '2026-11-01' + INTERVAL seq DAY, CONCAT('JH', seq, 'QRP'), 7025, 'CW', '579', '599', 1, 'TOKYO', 'TARO', 'memo', TRUE FROM seq_1_to_21;"

    ' The calls in the open list's grid.
    Private Function GridCalls() As String()
        ' Skips the grid's new-row placeholder and reads each row's callsign cell in grid order.
        Return MyLog1.My.Forms.Form2.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow).Select(Function(row) CStr(row.Cells("callsign").Value)).ToArray()
    End Function

    ''' <summary>
    ''' Opens the list with that menu item, returns its calls and closes it, so each use starts with
    ''' a new list.
    ''' </summary>
    Private Function Listed(item As ToolStripMenuItem) As String()
        item.PerformClick()
        Listed = GridCalls()
        MyLog1.My.Forms.Form2.Close()
    End Function

    ' Selects the row of that call in the open list.
    Private Sub SelectCall(callsign As String)
        Dim grid = MyLog1.My.Forms.Form2.DataGridView1
        ' Setting CurrentCell is what makes a row selected for Delete and Edit. First throws if no
        ' row has that call.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(row) CStr(row.Cells("callsign").Value) = callsign).Cells(0)
    End Sub

    <Fact>
    Public Sub ListMenuSelectsByItsCondition()
        OnUi(Sub()
                 Dim main = StartProgram(seedSql:=TwentyOneQsos)
                 ' Latest gives 20 of the 21 rows, starting with the newest, JH21QRP on
                 ' 2026-11-22.
                 Dim last20 = Listed(main.LatestLToolStripMenuItem)
                 Assert.Equal(20, last20.Length)
                 Assert.Equal("JH21QRP", last20(0))
                 Assert.Equal(21, Listed(main.AllAToolStripMenuItem).Length)
                 main.TextBoxCall.Text = "1QR"
                 ' Partial matches 1QR anywhere in the call: JH1QRP, JH11QRP and JH21QRP. The
                 ' result is sorted because only the set is asserted.
                 Assert.Equal({"JH11QRP", "JH1QRP", "JH21QRP"}, Listed(main.PartialPToolStripMenuItem).OrderBy(Function(c) c))
                 main.TextBoxCall.Text = "JH7QRP"
                 Assert.Equal({"JH7QRP"}, Listed(main.CallCToolStripMenuItem))
                 main.TextBoxDate.Text = "2026-11-05 0:00"
                 ' 2026-11-01 plus 4 days is JH4QRP. The call box still holds JH7QRP, which the
                 ' date search does not use.
                 Assert.Equal({"JH4QRP"}, Listed(main.DateDToolStripMenuItem))
                 main.TextBoxCall.Text = ""
                 WhenShown(Reply(DialogResult.OK))
                 ' With no call, the Call item shows the message and the list does not open.
                 main.CallCToolStripMenuItem.PerformClick()
                 Assert.Equal("Callを入力してください", LastMessage)
                 Assert.False(MyLog1.My.Forms.Form2.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub NoMatchIsLoggedAndClosesAndViewReopensWhereItWas()
        OnUi(Sub()
                 Dim main = StartProgram()
                 ' With qsolog empty, the list does not stay open and the no-data message is
                 ' logged.
                 main.AllAToolStripMenuItem.PerformClick()
                 Assert.False(MyLog1.My.Forms.Form2.Visible)
                 Assert.Contains("該当するデータが見当たりません", IO.File.ReadAllText(ExeFolder & "/MyLog1.log"))
                 Sql(TwentyOneQsos)
                 main.AllAToolStripMenuItem.PerformClick()
                 MyLog1.My.Forms.Form2.Location = New Drawing.Point(123, 45)
                 MyLog1.My.Forms.Form2.Size = New Drawing.Size(600, 250)
                 MyLog1.My.Forms.Form2.Close()
                 ' A new list opens at the location and size the closed one had.
                 main.AllAToolStripMenuItem.PerformClick()
                 Assert.Equal(New Drawing.Point(123, 45), MyLog1.My.Forms.Form2.Location)
                 Assert.Equal(New Drawing.Size(600, 250), MyLog1.My.Forms.Form2.Size)
                 MyLog1.My.Forms.Form2.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedQsoOnlyAfterYes()
        OnUi(Sub()
                 Dim main = StartProgram(seedSql:=TwentyOneQsos)
                 main.AllAToolStripMenuItem.PerformClick()
                 Dim list = MyLog1.My.Forms.Form2
                 SelectCall("JH5QRP")
                 ' No leaves all 21 rows; Yes removes only the selected JH5QRP, from both the
                 ' database and the grid.
                 WhenShown(Reply(DialogResult.No))
                 list.DeleteDToolStripMenuItem.PerformClick()
                 Assert.Equal(21L, Sql("SELECT COUNT(*) FROM qsolog"))
                 WhenShown(Reply(DialogResult.Yes))
                 list.DeleteDToolStripMenuItem.PerformClick()
                 Assert.Equal("本当にデータを削除しますか？", LastMessage)
                 Assert.Equal(0L, Sql("SELECT COUNT(*) FROM qsolog WHERE callsign = 'JH5QRP'"))
                 Assert.Equal(20L, Sql("SELECT COUNT(*) FROM qsolog"))
                 Assert.DoesNotContain("JH5QRP", GridCalls())
                 Assert.Equal(20, GridCalls().Length)
                 ' With no current cell, Yes deletes nothing.
                 list.DataGridView1.CurrentCell = Nothing
                 WhenShown(Reply(DialogResult.Yes))
                 list.DeleteDToolStripMenuItem.PerformClick()
                 Assert.Equal(20L, Sql("SELECT COUNT(*) FROM qsolog"))
                 list.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub EditShowsTheSelectedQsoAndRecallRestoresIt()
        OnUi(Sub()
                 ' Adds setup 2, IC-705, so the editor's picker can move away from the stored
                 ' setup 1.
                 Dim main = StartProgram(seedSql:=TwentyOneQsos & "INSERT INTO equipment (Radio, Output, Ant, torokubi) VALUES ('IC-705', '10W', 'Whip', NOW());")
                 main.AllAToolStripMenuItem.PerformClick()
                 Dim list = MyLog1.My.Forms.Form2
                 Dim shown As String = "", recalled As String = ""
                 ' Opening the editor twice checks that it shows the newly selected row; only the
                 ' last, JH6QRP, is asserted.
                 For Each callsign In {"JH5QRP", "JH6QRP"}
                     SelectCall(callsign)
                     WhenShown(Sub(editor)
                                   Dim edit = CType(editor, MyLog1.Form3)
                                   shown = String.Join("|", edit.TextBoxCall.Text, edit.TextBoxDate.Text, edit.TextBoxHisRST.Text, edit.TextBoxMyRST.Text,
                                                       edit.ComboBoxFreq.Text, edit.ComboBoxMode.Text, edit.TextBoxMyLoc.Text, edit.TextBoxHisName.Text,
                                                       edit.TextBoxMemo.Text, edit.LabelRIG.Text, edit.CheckBoxQSLsend.Checked, edit.CheckBoxQSLrecv.Checked)
                                   ' Changes the setup and the call, then Recall reloads the
                                   ' stored QSO and undoes both; Cancel then closes without
                                   ' saving.
                                   edit.Equipment.Value = 2
                                   edit.TextBoxCall.Text = "JA1XXX"
                                   edit.RecallRToolStripMenuItem.PerformClick()
                                   recalled = edit.TextBoxCall.Text & "|" & edit.LabelRIG.Text
                                   edit.CancelCToolStripMenuItem.PerformClick()
                               End Sub)
                     list.EditEToolStripMenuItem.PerformClick()
                 Next
                 ' JH6QRP is 2026-11-01 plus 6 days, shown with slashes. The RIG label is setup 1
                 ' from myRadio 1, and QSL sent True and received False come from the seed.
                 Assert.Equal("JH6QRP|2026/11/07 0:00|579|599|7025|CW|TOKYO|TARO|memo|IC-7300 100W Dipole|True|False", shown)
                 Assert.Equal("JH6QRP|IC-7300 100W Dipole", recalled)
                 ' With no current cell, Edit opens nothing.
                 list.DataGridView1.CurrentCell = Nothing
                 list.EditEToolStripMenuItem.PerformClick()
                 list.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyReplacesTheQsoAndListsItAgain()
        OnUi(Sub()
                 Dim main = StartProgram(seedSql:=TwentyOneQsos)
                 main.TextBoxDate.Text = "2026-11-06"
                 ' Lists only the 2026-11-06 QSO, JH5QRP.
                 main.DateDToolStripMenuItem.PerformClick()
                 ' The date box is emptied, as Register does, while the list stays open.
                 main.TextBoxDate.Text = ""
                 SelectCall("JH5QRP")
                 Dim failedApply As String = ""
                 WhenShown(Sub(editor)
                               Dim edit = CType(editor, MyLog1.Form3)
                               ' The editor is the active window, as a click into it or a window manager makes it.
                               Process.Start("xdotool", "windowfocus " & edit.Handle.ToString()).WaitForExit()
                               ' A date the database refuses: the message, and the QSO stays stored.
                               Dim storedDate As String = edit.TextBoxDate.Text
                               ' This is not a date, so the database refuses the update.
                               edit.TextBoxDate.Text = "2026/11/0x 0:00"
                               LastMessage = ""
                               WhenShown(Reply(DialogResult.OK))
                               edit.DoneDToolStripMenuItem.PerformClick()
                               ' Records the message, that the stored row is still there, and that
                               ' the editor stays open for another try.
                               failedApply = LastMessage & "|" & CStr(Sql("SELECT COUNT(*) FROM qsolog WHERE callsign = 'JH5QRP'")) & "|" & edit.Visible
                               edit.TextBoxDate.Text = storedDate
                               edit.TextBoxCall.Text = "JH5QRQ"
                               edit.CheckBoxQSLprom.Checked = True
                               edit.CheckBoxQSLrecv.Checked = True
                               ' The second Done, with the stored date put back, renames the call
                               ' and sets QSLprom and QSLrecv.
                               edit.DoneDToolStripMenuItem.PerformClick()
                           End Sub)
                 MyLog1.My.Forms.Form2.EditEToolStripMenuItem.PerformClick()
                 ' Gives the list time to be filled again after the editor closes.
                 Pump(200)
                 Assert.Equal("QSOデータの登録に失敗しました|1|True", failedApply)
                 ' The renamed row keeps its other stored values, and QSLsend 1 from the seed
                 ' joins the two flags just set.
                 Assert.Equal("2026-11-06 00:00:00|7025|CW|579|599|1|1|1", Sql("SELECT CONCAT_WS('|', date, freq, mode, hisRST, myRST, QSLprom, QSLsend, QSLrecv) FROM qsolog WHERE callsign = 'JH5QRQ'"))
                 Assert.Equal(0L, Sql("SELECT COUNT(*) FROM qsolog WHERE callsign = 'JH5QRP'"))
                 Dim list = MyLog1.My.Forms.Form2
                 ' The list is shown again with the renamed call even though the main date box was
                 ' emptied, so the relisting does not depend on that box.
                 Assert.True(list.Visible)
                 Assert.Contains("JH5QRQ", GridCalls())
                 Assert.DoesNotContain("JH5QRP", GridCalls())
                 list.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteInEditorRemovesTheQso()
        OnUi(Sub()
                 Dim main = StartProgram(seedSql:=TwentyOneQsos)
                 main.AllAToolStripMenuItem.PerformClick()
                 SelectCall("JH5QRP")
                 WhenShown(Sub(editor)
                               ' Registered inside the editor callback because the delete
                               ' confirmation appears only once the editor is open; Yes confirms
                               ' it.
                               WhenShown(Reply(DialogResult.Yes))
                               CType(editor, MyLog1.Form3).DeleteXToolStripMenuItem.PerformClick()
                           End Sub)
                 MyLog1.My.Forms.Form2.EditEToolStripMenuItem.PerformClick()
                 Assert.Equal(0L, Sql("SELECT COUNT(*) FROM qsolog WHERE callsign = 'JH5QRP'"))
                 ' The grid is refreshed too, down to 20 rows.
                 Assert.DoesNotContain("JH5QRP", GridCalls())
                 Assert.Equal(20, GridCalls().Length)
                 MyLog1.My.Forms.Form2.Close()
             End Sub)
    End Sub
End Class
