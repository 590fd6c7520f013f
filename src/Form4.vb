' Edits rows of the "Equipment" table in the dataset shared through Form1 and mirrors each edit
' into the MySQL equipment table through ExecuteNonQuery on Form1's connection. NudEquipment picks
' a row, and changing it loads that row into the text boxes. Replace writes the boxes back to that
' row and sends an UPDATE. Append adds a new row, raises Form1.Equipment's maximum and sends an
' INSERT. Both then close the form.
Imports MySql.Data.MySqlClient

Public Class Form4

    Private Sub CancelCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub NudEquipment_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NudEquipment.ValueChanged

        ' The up-down counts from 1 but DataTable rows count from 0, so a value of 3 reads
        ' Rows(2).
        Dim rowPosition As Integer = NudEquipment.Value - 1

        TextBoxRadio.Text = Form1.ds.Tables("Equipment").Rows(rowPosition).Item("Radio")
        TextBoxOutput.Text = Form1.ds.Tables("Equipment").Rows(rowPosition).Item("Output")
        TextBoxAntenna.Text = Form1.ds.Tables("Equipment").Rows(rowPosition).Item("Ant")
        TextBoxDate.Text = Form1.ds.Tables("Equipment").Rows(rowPosition).Item("torokubi")

    End Sub

    Private Sub ReplaceRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceRToolStripMenuItem.Click
        Dim rowPosition As Integer = NudEquipment.Value - 1

        ' The in-memory row changes before the database call, so a failed UPDATE leaves the
        ' dataset holding the new values.
        Form1.ds.Tables("Equipment").Rows(rowPosition).Item("Radio") = TextBoxRadio.Text
        Form1.ds.Tables("Equipment").Rows(rowPosition).Item("Output") = TextBoxOutput.Text
        Form1.ds.Tables("Equipment").Rows(rowPosition).Item("Ant") = TextBoxAntenna.Text
        ' The dataset gets today's date, while the SQL uses now(), so the database also stores the
        ' time of day.
        Form1.ds.Tables("Equipment").Rows(rowPosition).Item("torokubi") = DateTime.Today

        Dim strSQL As String = "UPDATE equipment SET Radio = '" & MySqlHelper.EscapeString(TextBoxRadio.Text) & "', "
        strSQL &= "Output = '" & MySqlHelper.EscapeString(TextBoxOutput.Text) & "', "
        strSQL &= "Ant = '" & MySqlHelper.EscapeString(TextBoxAntenna.Text) & "', "
        ' The WHERE clause uses the up-down value itself as ptn, not the row index: value 3
        ' updates ptn = 3.
        strSQL &= "torokubi = now() WHERE ptn = " & NudEquipment.Value

        If Not (ExecuteNonQuery(Form1.conDB, strSQL)) Then MsgBox("EquipmentテーブルのUPDATEに失敗しました")

        Me.Close()
    End Sub

    Private Sub AppendAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendAToolStripMenuItem.Click
        ' NewRow only takes the table's columns. The row joins the table at Rows.Add.
        Dim row As DataRow = Form1.ds.Tables("Equipment").NewRow

        ''編集結果をテーブルに格納
        row("Radio") = TextBoxRadio.Text
        row("Output") = TextBoxOutput.Text
        row("Ant") = TextBoxAntenna.Text
        row("torokubi") = DateTime.Today
        Form1.ds.Tables("Equipment").Rows.Add(row)

        'Numbericupdownの上限を増やす
        Form1.Equipment.Maximum = Form1.Equipment.Maximum + 1

        Dim strSQL As String = "INSERT INTO equipment (Radio, Output, Ant, torokubi) VALUES ('" & MySqlHelper.EscapeString(TextBoxRadio.Text) & "', "
        strSQL &= "'" & MySqlHelper.EscapeString(TextBoxOutput.Text) & "', '" & MySqlHelper.EscapeString(TextBoxAntenna.Text) & "', "
        strSQL &= "Now() )"
        ' On failure only a message appears. The added row and the raised maximum stay in place.
        If Not (ExecuteNonQuery(Form1.conDB, strSQL)) Then MsgBox("EquipmentテーブルのINSERTに失敗しました")

        Me.Close()
    End Sub
End Class
