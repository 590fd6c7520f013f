''' <summary>
''' Exports contest QSOs for a chosen time window to a CSV file. The start button validates the
''' start time and period, derives the window's bounds, and passes them to WriteFileFromDB, which
''' fills ds5 through DataBaseModule and writes one line per row. FreqToBand turns each row's Freq
''' into a band label. The form closes after a successful write and also when the query fills
''' nothing.
''' </summary>
Public Class Form5
    ''' <summary>
    ''' Holds the QsoLog table filled by WriteFileFromDB. It is disposed there when the query fills
    ''' nothing.
    ''' </summary>
    Dim ds5 As New DataSet

    Private Sub TextBoxBegin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxBegin.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If (TextBoxBegin.TextLength = 0) Then
                    ' Pressing Enter in an empty start box fills it with Form1.strUTC. Marking the
                    ' key handled stops further handling of that Enter.
                    TextBoxBegin.Text = Form1.strUTC
                    e.Handled = True : Return
                End If
        End Select
    End Sub
    Private Sub ConvertDateTimeFormat(ByVal before As String, ByRef after As String)
        '"2012-07-11 07:20:00.000"から　2012-07-11 07:20を取り出す
        Dim tmp As String = ""

        tmp = Replace(before, "/", "-")
        ' Keeps the text up to the minutes. For "2012-07-11 7:20:00", index 15 is ":", so the 15
        ' characters "2012-07-11 7:20" are kept. For "2012-07-11 07:20:00", 16 are kept. The input
        ' must have at least 16 characters, or the indexing throws.
        If tmp(15) = ":" Then
            after = tmp.Substring(0, 15)
        Else
            after = tmp.Substring(0, 16)
        End If

    End Sub
    Private Sub FreqToBand(ByVal Freq As Integer, ByRef Band As String)

        ' Starts as "ERROR", so any frequency outside the listed ranges, including gaps like
        ' 10100, stays "ERROR". The 1.8 and 3.5 upper bounds are inclusive; the others are
        ' exclusive. For example, 7050 gives "7".
        Band = "ERROR"
        If (Freq < 1810) Then
            Exit Sub
        ElseIf (Freq <= 1912) Then
            Band = "1.8" : Exit Sub
        ElseIf (Freq < 3500) Then
            Exit Sub
        ElseIf (Freq <= 3805) Then
            Band = "3.5" : Exit Sub
        ElseIf (Freq < 7000) Then
            Exit Sub
        ElseIf (Freq < 7200) Then
            Band = "7" : Exit Sub
        ElseIf (Freq < 14000) Then
            Exit Sub
        ElseIf (Freq < 14350) Then
            Band = "14" : Exit Sub
        ElseIf (Freq < 21000) Then
            Exit Sub
        ElseIf (Freq < 21450) Then
            Band = "21" : Exit Sub
        ElseIf (Freq < 28000) Then
            Exit Sub
        ElseIf (Freq < 29700) Then
            Band = "28" : Exit Sub
        ElseIf (Freq < 50000) Then
            Exit Sub
        ElseIf (Freq < 54000) Then
            Band = "50" : Exit Sub
        End If

    End Sub
    Private Sub WriteFileFromDB(ByVal Filename As String, ByVal TimeBegin As String, ByVal TimeEnd As String, ByVal JST As Boolean)

        Dim Row As DataRow
        Dim Cond As String
        Dim Band As String = ""
        Dim QsoDate As Date
        Dim Temp As String

        ' Both bounds are inclusive, and only rows whose contest field is true are selected, in
        ' date order.
        Cond = "where Date >= '" + TimeBegin + "' and Date <= '" + TimeEnd + "' and contest = true order by Date"
        Debug.Print("write: " + Filename)
        Debug.Print("begin: " + TimeBegin)
        Debug.Print("end:   " + TimeEnd)
        Debug.Print("cond:  " + Cond)
        ' When the fill reports failure, a timestamped message is logged and the form closes
        ' without creating a file.
        If Not (DataBaseModule.FillTablePartial(ds5, "QsoLog", "*", Cond, Form1.connectionString)) Then
            Temp = Now() & ": 該当するデータが見当たりません"
            OutputLog(Temp)
            ds5.Dispose()
            Me.Close()
            Exit Sub
        End If
        Using sw As New IO.StreamWriter(Filename)
            For Each Row In ds5.Tables("QsoLog").Rows
                ' Date, Mode, Band, Callsign, hisRST, myLoc, myRST, hisName
                QsoDate = Date.Parse(Row("Date"))
                If JST Then
                    ' Shifts each stored time forward by nine hours when the JST box is checked.
                    QsoDate += New TimeSpan(9, 0, 0)
                End If
                ' Band is reused across rows. This is harmless because FreqToBand resets it to
                ' "ERROR" on every call.
                FreqToBand(Integer.Parse(Row("Freq")), Band)
                ' Writes the column order Date, Mode, Band, Callsign, hisRST, myLoc, myRST,
                ' hisName, separated by ", ".
                sw.WriteLine(QsoDate.ToString() + ", " & Row("Mode") & ", " & Band & ", " & Row("Callsign") & ", " _
                    & Row("hisRST") & ", " & Row("myLoc") & ", " & Row("myRST") & ", " & Row("hisName"))
            Next
        End Using
        MsgBox("ファイルを書き出しました")
        Me.Close()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        '未入力があれば警告
        Dim TimeBeginDate, TimeEndDate As DateTime
        Dim HourPeriod As Integer
        Dim TimeBeginStr As String = ""
        Dim TimeEndStr As String = ""

        If Not ((TextBoxFileName.TextLength = 0) Or (TextBoxBegin.TextLength = 0) Or (TextBoxPeriod.TextLength = 0)) Then
            '時間指定が文法的に正しくなければ警告してリターン
            Try
                TimeBeginDate = DateTime.Parse(TextBoxBegin.Text)
                HourPeriod = Integer.Parse(TextBoxPeriod.Text)
                ' Periods from 1 to 48 hours are accepted. For a start of 2012-07-11 07:00 and a
                ' period of 24, the end becomes 2012-07-12 06:59:59, one second before the next
                ' period.
                If ((HourPeriod <= 0) Or (HourPeriod > 48)) Then
                    MsgBox("有効な値（時間）を入力してください", MsgBoxStyle.Exclamation, "ERROR")
                    Exit Sub
                End If
            Catch
                MsgBox("有効な値（時間）を入力してください", MsgBoxStyle.Exclamation, "ERROR")
                Exit Sub
            End Try
            'ここまで来たら時間が有効であることを保証された
            TimeEndDate = TimeBeginDate + New TimeSpan(HourPeriod, 0, 0) - New TimeSpan(0, 0, 1)
            ' The start is cut to minute precision, so QSOs from its first second onward match.
            ConvertDateTimeFormat(TimeBeginDate.ToString(), TimeBeginStr)
            ' The end keeps its seconds, so QSOs in the period's last minute are exported too.
            TimeEndStr = TimeEndDate.ToString("yyyy-MM-dd HH:mm:ss")
            '未入力がなく，時間指定が文法的に正しければ書き込み開始
            WriteFileFromDB(Form1.ExeFileLocation + "\" + TextBoxFileName.Text + ".CSV", TimeBeginStr, TimeEndStr, CbTimeToJST.Checked)
        Else
            ' Reached when the file name, start or period box is empty.
            MsgBox("必須項目を入力してください", MsgBoxStyle.Exclamation, "ERROR")
            Exit Sub
        End If

    End Sub
End Class
