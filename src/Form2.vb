Option Explicit On

Public Class Form2

    Dim ds2 As New DataSet
    Public numQSO As Integer

    'SQL文字列リテラル用のエスケープ
    Private Shared Function EscapeSql(ByVal s As String) As String
        If s Is Nothing Then
            Return s
        End If
        ' Backslashes are doubled as well as quotes, since MySQL treats a backslash as an escape
        ' inside a literal by default; "O'\" becomes "O''\\", so a trailing backslash cannot
        ' swallow the closing quote.
        Return s.Replace("\", "\\").Replace("'", "''")
    End Function

    'フォームを閉じるときの処理
    Private Sub Form2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ds2.Dispose()
        Form1.Form2xyCoodinate = Me.Location
        Form1.Form2size = Me.Size
    End Sub

    'フォームがロードされる時の処理
    Private Sub Form2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' If ListCommand matches no branch, this stays empty and no condition or ordering is
        ' added.
        Dim strWhere As String = ""

        Me.Location = Form1.Form2xyCoodinate
        Me.Size = Form1.Form2size

        'ListCommandテキストボックスの内容をもとにSQL文を生成し、データセットに格納する
        If Form1.ListCommand = "Latest" Then
            strWhere = "order by Date desc limit 20"
        ElseIf Form1.ListCommand = "Call" Then
            'Late:     SELECT * FROM qsolog WHERE Callsign = 'JA1ABC' and Date >= '2010-01-01'
            'ContestNo SELECT * FROM qsolog WHERE Callsign = 'JA1ABC' 
            If Form1.CheckBoxContest.Checked Then
                strWhere = "where Callsign = '" & EscapeSql(Form1.TextBoxCall.Text) & "' and Date >= '" & EscapeSql(Form1.TextBoxContestBegin.Text) & "'"
            Else
                strWhere = "where Callsign = '" & EscapeSql(Form1.TextBoxCall.Text) & "'"
            End If
        ElseIf Form1.ListCommand = "Partial" Then
            strWhere = "where Callsign like '%" & EscapeSql(Form1.TextBoxCall.Text) & "%'"
        ElseIf Form1.ListCommand = "Date" Then
            ' Only the first ten characters are matched as a prefix, so any time part stored after
            ' the date still matches; shorter text, as after Apply in the editor once the date box
            ' has been cleared, is matched as it is.
            strWhere = "where Date like '" & EscapeSql(Strings.Left(Form1.TextBoxDate.Text, 10)) & "%'"
        ElseIf Form1.ListCommand = "All" Then
            strWhere = "order by Date desc"
        Else
            'Form1.ListCommandが上のどれにも当てはまらない場合は、何もしない
        End If

        'SELCT文から生成したデータセットを２次元のデータテーブル（ds2.Table(0)）として、データグリッドビューに表示する。
        If Not DataBaseModule.FillTablePartial(ds2, "QsoLog", "*", strWhere, Form1.connectionString) Then
            Dim NowDateTime As String = Now & ": 該当するデータが見当たりません"
            DataBaseModule.OutputLog(NowDateTime)
            ds2.Dispose()
            Me.Close()
        Else
            ' Mono's grid fails to bind while it sizes columns to their cells, so sizing resumes after.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.DataSource = ds2.Tables("QsoLog")
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        End If
    End Sub

    Private Sub EditEToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditEToolStripMenuItem.Click

        'QSO=No　を取得する
        If DataGridView1.CurrentCellAddress.Y < 0 Then Exit Sub
        numQSO = CInt(DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("QSO").Value)

        Form3.ShowDialog()

    End Sub

    Private Sub CloseCToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseCToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DeleteDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteDToolStripMenuItem.Click
        Dim i As Integer  '選んでいる行のインデックス
        Dim sqlStr As String
        Dim strQSO As String

        ' The default button is No, so pressing Enter does not delete; Cancel acts like No.
        If Windows.Forms.MessageBox.Show("本当にデータを削除しますか？", _
                   Me.GetType().Name, Windows.Forms.MessageBoxButtons.YesNoCancel, _
                   Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2) _
                                                                 = Windows.Forms.DialogResult.Yes Then

            ' This is -1 when the grid has no current cell, and then nothing is deleted.
            i = DataGridView1.CurrentCellAddress.Y
            If i < 0 Then Exit Sub
            ' Column 0 is used as the QSO number; user column reordering changes only the display
            ' order, not this index.
            strQSO = CStr(DataGridView1(0, i).Value)
            sqlStr = "DELETE FROM qsolog WHERE QSO = '" & EscapeSql(strQSO) & "'"

            'sql文を実行してデータを消去する
            If Not DataBaseModule.ExecuteNonQuery(Form1.conDB, sqlStr) Then
                MsgBox("QSOデータの削除に失敗しました")
            Else
                ' The grid row is removed only after the database delete succeeds, through its data
                ' row, as Mono's grid leaves the data row in place on RemoveAt.
                CType(DataGridView1.Rows(i).DataBoundItem, DataRowView).Delete()
            End If
        End If

    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Me.Close()
                ' Marking the key handled keeps Enter from also moving the grid to the next row.
                e.Handled = True
        End Select
    End Sub
End Class
