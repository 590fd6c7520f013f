' Shows one QSO log record for editing and lets the user save, delete or reload it. On load,
' FillTablePartial fills the private ds3 with the QsoLog row whose QSO matches Form2.numQSO, and
' FillObjectsInForm3 copies that row into the controls. The frequency, mode and equipment choices
' come from Form1.ds, and SQL runs on Form1.conDB. Save and Delete find the record through the
' current row of Form2's grid, not through ds3, so that row must still be the record this form
' opened.
Imports MySql.Data.MySqlClient

Public Class Form3

    ''' <summary>
    ''' Filled once in Form3_Load and released in FormClosing; edits to the controls never write
    ''' back to it, which is what lets Recall restore the loaded values.
    ''' </summary>
    Dim ds3 As New DataSet
    Dim MyCommand As MySqlCommand

    '子フォームにデータセットを渡す
    Private Sub FillObjectsInForm3()

        'テキストボックスにコントロールにデータセットの値をセット
        TextBoxCall.text = ds3.Tables("QsoLog").Rows(0)("callsign")   'callsign
        TextBoxDate.text = ds3.Tables("QsoLog").Rows(0)("date")       'date
        TextBoxHisRST.text = ds3.Tables("QsoLog").Rows(0)("HisRST")    'HisRST
        TextBoxMyRST.text = ds3.Tables("QsoLog").Rows(0)("MyRST")     'myRST

        Dim i As Integer
        Dim ws As String
        ' Keeps the first 15 characters when character 15 is a colon, dropping that colon, and
        ' otherwise keeps 16; a date string shorter than 16 characters makes ws(15) throw.
        ws = ds3.Tables("QsoLog").Rows(0)("Date").ToString()
        If ws(15) = ":" Then
            TextBoxDate.text = ws.Substring(0, 15)
        Else
            TextBoxDate.text = ws.Substring(0, 16)
        End If

        ' The list is cleared before refilling so a Recall does not add duplicate items; the
        ' stored frequency is then set as Text even if it is not one of the items.
        ComboBoxFreq.items.clear()
        For i = 0 To Form1.ds.Tables("Freq").Rows.Count - 1 'Freq
            ComboBoxFreq.items.add(Form1.ds.Tables("Freq").Rows(i)("freq"))
        Next i
        ComboBoxFreq.Text = ds3.Tables("QsoLog").Rows(0)("Freq")

        ComboBoxMode.items.clear()
        For i = 0 To Form1.ds.Tables("Mode").Rows.Count - 1 'Mode
            ComboBoxMode.items.add(Form1.ds.Tables("Mode").Rows(i)("mode"))
        Next i
        ComboBoxMode.Text = ds3.Tables("QsoLog").Rows(0)("Mode")      'mode

        ' Only myLoc and hisName are checked for DBNull; they become an empty string.
        If IsDBNull(ds3.Tables("QsoLog").Rows(0)("myLoc")) Then
            TextBoxMyLoc.text = ""
        Else
            TextBoxMyLoc.text = ds3.Tables("QsoLog").Rows(0)("myLoc") 'myLoc
        End If
        If IsDBNull(ds3.Tables("QsoLog").Rows(0)("hisName")) Then
            TextBoxHisName.text = ""
        Else
            TextBoxHisName.text = ds3.Tables("QsoLog").Rows(0)("hisName") 'Name
        End If

        TextBoxMemo.text = ds3.Tables("QsoLog").Rows(0)("Memo")        'Memo

        ' myRadio is a 1-based position in Form1's Equipment table. For example, a stored 3 shows
        ' row index 2. A value outside 1 to the row count makes the NumericUpDown throw.
        Equipment.minimum = 1   'myRadio
        Equipment.maximum = Form1.ds.Tables("Equipment").Rows.Count   'myRadio
        Equipment.value = ds3.Tables("QsoLog").Rows(0)("myRadio")   'myRadio
        LabelRIG.text = Form1.ds.Tables("Equipment").Rows(Equipment.value - 1)("Radio") & " " & _
            Form1.ds.Tables("Equipment").Rows(Equipment.value - 1)("Output") & " " & _
            Form1.ds.Tables("Equipment").Rows(Equipment.value - 1)("Ant") 'myRadio item

        ' These columns are converted to Boolean for the checkboxes; the insert in Done writes
        ' them back as 1 or 0.
        CheckBoxContest.checked = ds3.Tables("QsoLog").Rows(0)("Contest") 'Contest
        CheckBoxQSLprom.checked = ds3.Tables("QsoLog").Rows(0)("QSLprom")          'QSLprom
        CheckBoxQSLsend.checked = ds3.Tables("QsoLog").Rows(0)("QSLsend")          'QSLsend
        CheckBoxQSLrecv.checked = ds3.Tables("QsoLog").Rows(0)("QSLrecv")          'QSLrecv 

    End Sub

    '子のフォームが終了時の、データセットの開放
    Private Sub Form3_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The dataset is cleared and disposed on every close path: Cancel, Delete and Done.
        ds3.Clear()
        ds3.Dispose()
    End Sub

    'フォームが呼ばれた時のイベントハンドラ00
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The QSO number is wrapped in quotes, and FillTablePartial selects all columns into the
        ' "QsoLog" table of ds3.
        Dim recQSO As String = "where QSO = '" & Form2.numQSO & "'" 'テーブル作成条件式作成
        ' On failure a timestamped message goes to OutputLog and the controls stay unfilled.
        If FillTablePartial(ds3, "QsoLog", "*", recQSO, Form1.connectionString) = False Then
            Dim workStr As String
            workStr = Now & ": テーブル(QsoLog)が開けませんでした"
            OutputLog(workStr)
            Exit Sub
        Else
            FillObjectsInForm3() 'データセットの内容をテキストボックスにセット
        End If
    End Sub

    Private Sub DeleteXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteXToolStripMenuItem.Click
        ' Button2 (No) is the default; No and Cancel both leave the form open and unchanged.
        If MessageBox.Show("本当にデータを削除しますか？", Me.GetType.Name, _
        MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            'delete処理

            Dim rowIndex As Integer
            Dim qsoNumber As String
            ' Column 0 of the grid's current row supplies the QSO number used in the DELETE.
            rowIndex = Form2.DataGridView1.CurrentCellAddress.Y
            qsoNumber = Form2.DataGridView1.Item(0, rowIndex).Value
            Dim SQLcommand As String
            SQLcommand = "DELETE FROM qsolog WHERE QSO = " & qsoNumber
            If Not ExecuteNonQuery(Form1.conDB, SQLcommand) Then
                MsgBox("QSOデータの削除に失敗しました")
            Else
                ' The grid row is removed only when the database delete succeeded, through its data
                ' row, as Mono's grid leaves the data row in place on RemoveAt.
                CType(Form2.DataGridView1.Rows(rowIndex).DataBoundItem, DataRowView).Delete()
            End If
            ' Closes whether or not the database delete succeeded.
            Me.Close()
        End If
    End Sub

    Private Sub CancelCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCToolStripMenuItem.Click
        ' Unsaved edits are discarded; the FormClosing handler releases ds3.
        Me.Close()
    End Sub

    Private Sub RecallRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecallRToolStripMenuItem.Click
        ' Because ds3 still holds the loaded record, this undoes all edits made so far.
        FillObjectsInForm3() 'データセットの内容をテキストボックスにセット
    End Sub

    Private Sub Equipment_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Equipment.ValueChanged
        Dim iRec As Integer
        ' Converts the 1-based equipment number into a 0-based row index.
        iRec = Equipment.value - 1
        ' "equipment" resolves to the same table as "Equipment" because DataSet table lookup falls
        ' back to a case-insensitive match.
        LabelRIG.text = Form1.ds.Tables("Equipment").Rows(iRec)("Radio") & " " & _
            Form1.ds.Tables("equipment").Rows(iRec)("Output") & " " & _
            Form1.ds.Tables("equipment").Rows(iRec)("Ant") 'myRadio item
    End Sub

    ''' <summary>
    ''' Apply replaces the record by inserting the form's values and then deleting the old record,
    ''' so a failed insert leaves it in place. QSO is not in the insert's column list, so the new
    ''' row does not keep the old QSO value.
    ''' </summary>
    Private Sub DoneDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoneDToolStripMenuItem.Click
        ' Taken from Form2's current grid row before the insert so that the old record can be
        ' deleted afterwards.
        Dim rowIndex As Integer
        Dim qsoNumber As String
        rowIndex = Form2.DataGridView1.CurrentCellAddress.Y
        qsoNumber = Form2.DataGridView1.Item(0, rowIndex).Value
        Dim SQLcommand As String

        'insert処理
        SQLcommand = "INSERT INTO qsolog (date, callsign, freq, mode, hisRST, myRST, myRadio, myLoc, "
        SQLcommand += "hisName, contest, QSLprom, memo, QSLsend, QSLrecv) VALUES ("
        ' Text values are escaped and quoted. Equipment.value is a quoted number, and the
        ' checkboxes become bare 1 or 0. The VALUES order must match the column list, where memo
        ' sits between QSLprom and QSLsend.
        SQLcommand += "'" & MySqlHelper.EscapeString(TextBoxDate.Text) & "', '" & MySqlHelper.EscapeString(TextBoxCall.Text) & "', "
        SQLcommand += "'" & MySqlHelper.EscapeString(ComboBoxFreq.Text) & "', '" & MySqlHelper.EscapeString(ComboBoxMode.Text) & "', "
        SQLcommand += "'" & MySqlHelper.EscapeString(TextBoxHisRST.Text) & "', '" & MySqlHelper.EscapeString(TextBoxMyRST.Text) & "', "
        SQLcommand += "'" & Equipment.value & "', '" & MySqlHelper.EscapeString(TextBoxMyLoc.Text) & "', "
        SQLcommand += "'" & MySqlHelper.EscapeString(TextBoxHisName.Text) & "', "
        If CheckBoxContest.checked Then SQLcommand += "1, " Else SQLcommand += "0, "
        If CheckBoxQSLprom.checked Then SQLcommand += "1, " Else SQLcommand += "0, "
        SQLcommand += "'" & MySqlHelper.EscapeString(TextBoxMemo.Text) & "', "
        If CheckBoxQSLsend.checked Then SQLcommand += "1, " Else SQLcommand += "0, "
        If CheckBoxQSLrecv.checked Then SQLcommand += "1)" Else SQLcommand += "0)"

        ' An insert failure exits before the delete, so the old record stays and the form stays
        ' open.
        If Not ExecuteNonQuery(Form1.conDB, SQLcommand) Then
            MsgBox("QSOデータの登録に失敗しました")
            Exit Sub
        End If

        'delete処理
        SQLcommand = "DELETE FROM qsolog WHERE QSO = " & qsoNumber
        ' A delete failure is only reported; the new row is already inserted, so both rows remain.
        If Not ExecuteNonQuery(Form1.conDB, SQLcommand) Then MsgBox("QSOデータの削除に失敗しました")
        ' Form2 is closed and shown again once this dialog has closed, so its default instance is
        ' created and loaded anew; Mono does not close a form while a modal dialog is active.
        Me.Close()
        ' BeginInvoke queues the close and reshow on Form2's message loop, so they run after this
        ' handler and Me.Close have returned.
        Form2.BeginInvoke(Sub()
                              Form2.Close()
                              Form2.Show()
                          End Sub)
    End Sub

End Class
