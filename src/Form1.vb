' Runs a radio contact logging window that keeps its records in a MySQL database and can read the
' frequency and mode from a radio over a serial port. The constructor reads MyLog1.ini, opens one
' shared connection and loads the Equipment, Mode and Freq tables into ds, which then fills the
' combo boxes. Enter moves the cursor through the fields: call, his name, his RST and my RST.
' Enter on the call can run a duplicate check or a prefix lookup, and in contest mode Enter on the
' name writes the record. When a port is opened, Form1_Load sends two query frames to the radio,
' and each reply arrives through COMPort_DataReceived, ParseRxbuf and FreqAndMode. FreqAndMode
' sets Frequency and Mode, and Timer1_Tick shows them on the status bar.
Option Explicit On
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports System.Diagnostics
Imports System.IO.Ports

Partial Public Class Form1
    Private utcTime As DateTime
    ''' <summary>
    ''' UTC time cut to hours and minutes, refreshed on every Timer1 tick; used as the QSO date
    ''' outside contest mode and as the default contest start.
    ''' </summary>
    Public strUTC As String
    Public connectionString As String
    ''' <summary>
    ''' Opened once in the constructor and shared by the duplicate check and the insert; closed only
    ''' on the exit paths.
    ''' </summary>
    Public conDB As MySqlConnection
    ' Form2(ログデータリスト表示画面)に渡す
    Public ListCommand As String
    ''' <summary>
    ''' Holds a call set aside by F12 or Down in the call box so that Up can bring it back.
    ''' </summary>
    Private RestoredCall As String
    Private MyCommand As MySqlCommand
    ''' <summary>
    ''' Row order in the Mode and Equipment tables matters: combo box indexes and the Equipment
    ''' value are used directly as row numbers.
    ''' </summary>
    Public ds As DataSet
    Private Const InitFileName As String = "\MyLog1.ini"
    'ローカル変数
    Private RxBuf() As Byte
    ''' <summary>
    ''' Count of received bytes at the start of RxBuf that are not yet parsed, which can be part of
    ''' an unfinished frame.
    ''' </summary>
    Private RxBufLength As Integer
    ''' <summary>
    ''' Rig state taken from replies: Mode is "" and Frequency (in kHz) is 0 until the radio reports
    ''' them.
    ''' </summary>
    Private Mode As String
    Private Frequency As Integer
    Private usrCallSign As String
    ''' <summary>
    ''' Created in Form1_Load and updated by Timer1_Tick.
    ''' </summary>
    Private toolStripStatusDateTime As ToolStripStatusLabel
    Private toolStripStatusFreq As ToolStripStatusLabel
    Private toolStripStatusMode As ToolStripStatusLabel

    Public Form2xyCoodinate As Point
    Public Form2size As Size
    Public ExeFileLocation As String

    ''' <summary>
    ''' Comes from the ini file; Form1_Load sets it to "none" when the port cannot be used.
    ''' </summary>
    Dim CIVport As String
    Dim CIVaddress As String

    '起動時: MyLog1.ini を読み、データベースを開いて Equipment, Mode, Freq を ds に読み込む
    Public Sub New()
        ' The ini file and the help page are looked up in the folder of the running executable.
        ExeFileLocation = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        ' Each line is split at the first "=" only, so a value such as the connection string may
        ' itself contain "="; unknown keys are ignored.
        For Each line As String In IO.File.ReadAllLines(ExeFileLocation & InitFileName)
            Dim item() As String = line.Split(New Char() {"="c}, 2)
            Select Case item(0).Trim()
                Case "CallSign" : usrCallSign = item(1).Trim()
                Case "CIVport" : CIVport = item(1).Trim()
                Case "CIVaddress" : CIVaddress = item(1).Trim()
                Case "ConnectionString" : connectionString = item(1).Trim()
            End Select
        Next
        ' The connection and the tables are loaded before InitializeComponent, so a missing
        ' database stops the form from being built at all.
        conDB = New MySqlConnection(connectionString)
        conDB.Open()
        ds = New DataSet
        FillTablePartial(ds, "Equipment", "*", "order by ptn", connectionString)
        FillTablePartial(ds, "Mode", "*", "", connectionString)
        FillTablePartial(ds, "Freq", "*", "", connectionString)
        ' Gives a 256-byte receive buffer; reads never go past its end.
        ReDim RxBuf(255)

        InitializeComponent()

        ' Items are added in row order, so an item's index equals its row number in the table.
        For i As Integer = 0 To ds.Tables("Freq").Rows.Count - 1
            ComboBoxFreq.Items.Add(ds.Tables("Freq").Rows(i)("freq"))
        Next i
        For i As Integer = 0 To ds.Tables("Mode").Rows.Count - 1
            ComboBoxMode.Items.Add(ds.Tables("Mode").Rows(i)("mode"))
        Next i
        ' The spinner runs from 1 to the row count, and value N selects row N-1.
        Equipment.Minimum = 1
        Equipment.Maximum = ds.Tables("Equipment").Rows.Count
        Form2xyCoodinate = New Point(40, 40)
        Form2size = New Size(770, 300)
    End Sub

    ''' <summary>
    ''' In contest mode the date takes the status bar text, which keeps seconds; otherwise it takes
    ''' the minute-level strUTC. Either way the focus returns to the call box.
    ''' </summary>
    Private Sub upDateTime()
        If CheckBoxContest.Checked Then
            TextBoxDate.Text = toolStripStatusDateTime.Text
        Else
            TextBoxDate.Text = strUTC
        End If
        TextBoxCall.Select()
    End Sub
    Private Sub TextBoxDate_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxDate.DoubleClick
        upDateTime()
    End Sub
    Private Sub Equipment_ValueChanged(sender As Object, e As EventArgs) Handles Equipment.ValueChanged
        ' For example, value 1 shows row 0 as radio, output and antenna joined by spaces.
        Dim RigNumber As Integer = CInt(Equipment.Value - 1)
        LabelRIG.Text = ds.Tables("Equipment").Rows(RigNumber).Item("Radio") & " " _
        & ds.Tables("equipment").Rows(RigNumber).Item("Output") & " " _
        & ds.Tables("equipment").Rows(RigNumber).Item("Ant")
    End Sub
    Private Sub ComboBoxFreq_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxFreq.SelectedIndexChanged
        TextBoxCall.Select()
    End Sub
    Private Sub ComboBoxMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxMode.SelectedIndexChanged
        ' SelectedIndex equals the Mode row because of the fill order in the constructor, so both
        ' RST boxes get that mode's default report.
        TextBoxMyRST.Text = ds.Tables("Mode").Rows(ComboBoxMode.SelectedIndex).Item("rst")
        TextBoxHisRST.Text = ds.Tables("Mode").Rows(ComboBoxMode.SelectedIndex).Item("rst")
        TextBoxCall.Select()
    End Sub
    ''' <summary>
    ''' Counts earlier rows for the typed call with a parameterised query and colours LabelQSO:
    ''' green for a first contact, red with the count otherwise.
    ''' </summary>
    Private Sub CheckQSOBefore()
        Dim intCount As Integer
        Dim sqlSELECT As String = "SELECT COUNT(*) FROM qsolog where Callsign = @callsign"
        If CheckBoxContest.Checked Then
            ' In contest mode only rows dated at or after the contest start text count, so
            ' contacts made before the contest are not duplicates.
            sqlSELECT = sqlSELECT & " and Date >= @contestBegin"
        End If
        Debug.Print(sqlSELECT)
        MyCommand = New MySqlCommand(sqlSELECT, conDB)
        MyCommand.Parameters.AddWithValue("@callsign", TextBoxCall.Text)
        If CheckBoxContest.Checked Then
            MyCommand.Parameters.AddWithValue("@contestBegin", TextBoxContestBegin.Text)
        End If
        ' The scalar is converted implicitly to Integer.
        intCount = MyCommand.ExecuteScalar
        If intCount = 0 Then
            LabelQSO.ForeColor = Color.ForestGreen
            LabelQSO.Text = "1st QSO"
        Else
            LabelQSO.ForeColor = Color.Red
            LabelQSO.Text = "QSO " + intCount.ToString + " times"
            ' A contest duplicate also opens the list window filtered by this call.
            If CheckBoxContest.Checked Then
                ListCommand = "Call"
                Form2.Show()
            End If
        End If

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only Yes ends the program; No and Cancel both cancel the close.
        If MessageBox.Show("プログラムを終了しますか？", Me.Text,
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If Not (conDB Is Nothing) Then DataBaseModule.Close(conDB)
            If Not (ds Is Nothing) Then ds.Dispose()
            Debug.Print("program terminated: " + Now())
            End
        Else
            e.Cancel = True
        End If
    End Sub

    'MyLocを1アップする
    Private Sub incMyNum()
        ' Raises the three-digit serial number: "009" becomes 10 and is shown as "010".
        Dim Num As Integer
        Num = Integer.Parse(TextBoxMyLoc.Text)
        Num = Num + 1
        TextBoxMyLoc.Text = Num.ToString("D3")
    End Sub

    'QSOデータをMySqlにコミットする
    Private Sub writeQSOdata()
        Dim sqlCmd As String
        ' Any empty required field stops the insert and nothing is written.
        If ((TextBoxCall.Text.Length = 0) Or (TextBoxDate.Text.Length = 0) _
        Or (TextBoxHisRST.Text.Length = 0) Or (TextBoxMyRST.Text.Length = 0) _
        Or (ComboBoxFreq.Text.Length = 0) Or (ComboBoxMode.Text.Length = 0)) Then
            MsgBox("必須データ(Call, Date, hisRST, myRST, Frequency, Mode)を入力してください", _
            MsgBoxStyle.OkOnly + MsgBoxStyle.Information, AcceptButton)
            Exit Sub
        End If
        ' Text values are escaped with MySqlHelper.EscapeString and set inside single quotes.
        sqlCmd = "INSERT INTO qsolog (date, callsign, freq, mode, hisRST, myRST, myRadio, myLoc, "
        sqlCmd = sqlCmd + "hisName, contest, QSLprom, memo) VALUES ("
        sqlCmd = sqlCmd + "'" & MySqlHelper.EscapeString(TextBoxDate.Text) & "', '" & MySqlHelper.EscapeString(TextBoxCall.Text) & "', "
        sqlCmd = sqlCmd + "'" & MySqlHelper.EscapeString(ComboBoxFreq.Text) & "', '" & MySqlHelper.EscapeString(ComboBoxMode.Text) & "', "
        sqlCmd = sqlCmd + "'" & MySqlHelper.EscapeString(TextBoxHisRST.Text) & "', '" & MySqlHelper.EscapeString(TextBoxMyRST.Text) & "', "
        ' The equipment number is numeric and written without escaping.
        sqlCmd = sqlCmd + "'" & Equipment.Value & "', '" & MySqlHelper.EscapeString(TextBoxMyLoc.Text) & "', "
        sqlCmd = sqlCmd + "'" & MySqlHelper.EscapeString(TextBoxHisName.Text) & "', "
        ' The contest and QSL flags are written unquoted as 1 or 0.
        If CheckBoxContest.Checked Then
            sqlCmd = sqlCmd & "1, "
        Else
            sqlCmd = sqlCmd & "0, "
        End If
        If CheckBoxQSLprom.Checked Then
            sqlCmd = sqlCmd & "1, "
        Else
            sqlCmd = sqlCmd & "0, "
        End If
        sqlCmd = sqlCmd & "'" & MySqlHelper.EscapeString(TextBoxMemo.Text) & "')"
        Debug.Print(sqlCmd)
        If ExecuteNonQuery(conDB, sqlCmd) = False Then
            MsgBox("QSOデータの登録に失敗しました")
        Else
            ' After a successful insert the call, date, name, memo and duplicate label are
            ' cleared, but frequency, mode and RST stay for the next contact.
            TextBoxCall.Text = ""
            TextBoxDate.Text = ""
            TextBoxHisName.Text = ""
            TextBoxMemo.Text = ""
            LabelQSO.Text = ""
            TextBoxCall.Select()
            ' The serial number only advances when contest mode and the 001 box are both checked.
            If (CheckBoxContest.Checked And CheckBox001.Checked) Then _
            incMyNum()
        End If
    End Sub
    Private Sub RegisterRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegisterRToolStripMenuItem.Click
        writeQSOdata()
    End Sub
    'CIV: 16進数 → byte 変換
    Private Function HexToByte(ByVal hex2digit As String) As Integer
        ' Turns two uppercase hex characters into 0-255, e.g. "1F" gives 1*16+15 = 31; a character
        ' not in the table, lowercase included, gives -1.
        Dim bHex As String = "0123456789ABCDEF"
        Dim iValue As Integer = -1
        Dim iDigit As Integer

        iDigit = bHex.IndexOf(hex2digit(0))
        If iDigit < 0 Then Return iValue
        iValue = iDigit * 16

        iDigit = bHex.IndexOf(hex2digit(1))
        If iDigit < 0 Then Return -1
        iValue = iValue + iDigit
        Return iValue
    End Function
    'CIV: (16進数文字列 → byte配列)変換
    Private Function HexStrToByteArray(ByVal strHex As String, ByRef arrayByte() As Byte, ByRef lenArray As Integer) As Integer
        ' Fills arrayByte two characters at a time and returns the byte count, which equals
        ' lenArray, or -1 at the first bad pair. For example "FEFE5E0003FD" gives FE FE 5E 00 03
        ' FD, with lenArray 6 and a return of 6.
        Dim iNext As Integer = 0
        Dim iValue As Integer
        lenArray = 0

        Do While strHex.Length > 0
            iValue = HexToByte(strHex.Substring(0, 2))
            If iValue < 0 Then
                iNext = -1
                Exit Do
            End If
            arrayByte(lenArray) = iValue
            lenArray = lenArray + 1
            iNext = iNext + 1
            strHex = strHex.Substring(2)
        Loop

        Return iNext
    End Function
    'CIV: control radio
    Private Sub sendCmdToRig()
        ' Sends two query frames to the radio: command 03 and then command 04, the same codes
        ' FreqAndMode reads as frequency and mode replies. The answers come back through
        ' COMPort_DataReceived.
        Dim arrayByte(100) As Byte
        Dim lenArray As Integer
        Dim strSend As String
        Dim iNext As Integer
        ' The address is put straight into the frame, so anything other than two hex characters
        ' would make a bad frame; such an address sends nothing.
        If CIVaddress.Length <> 2 Then Exit Sub

        strSend = "FEFE" + CIVaddress + "0003FD"
        iNext = HexStrToByteArray(strSend, arrayByte, lenArray)
        If iNext > 0 Then
            COMPort.Write(arrayByte, 0, lenArray)
        End If
        ' Waits 100 ms between the two frames before sending the second query.
        Threading.Thread.Sleep(100)
        strSend = "FEFE" + CIVaddress + "0004FD"
        iNext = HexStrToByteArray(strSend, arrayByte, lenArray)
        If iNext > 0 Then
            COMPort.Write(arrayByte, 0, lenArray)
        End If

    End Sub

    ''' <summary>
    ''' Resets the rig state and opens the CI-V port only if its configured name matches a port the
    ''' system reports. It then creates the status bar labels and starts the clock timer.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'CIVのポート名を自動検出により設定
        Dim findFlag As Boolean = False
        Dim FoundCOMport As String()


        LabelQSO.Text = ""
        ' リグの状態を保持する変数を「未定」に設定
        Mode = ""
        Frequency = 0

        ' CIV接続のシリアルポート名を自動的に検出する
        FoundCOMport = SerialPort.GetPortNames()
        ' Port names are compared with exact, case-sensitive equality.
        For Each portName As String In FoundCOMport
            If CIVport = portName Then findFlag = True
        Next
        ' Any spelling of "none" in the ini file turns radio control off without showing an error.
        If (CIVport <> "") And (CIVport <> "None") And (CIVport <> "NONE") And (CIVport <> "none") And (findFlag = True) Then
            COMPort.PortName = CIVport
            ' If the port is already open, the radio is not queried and CIVport is marked "none".
            If COMPort.IsOpen Then
                MessageBox.Show(COMPort.PortName & " is already OPENED", "error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                CIVport = "none"
            Else
                COMPort.Open()
                sendCmdToRig()
            End If
        Else
            If (CIVport.Length > 0) Then
                MessageBox.Show(CIVport & " is not available as a Serial Port in the Sytem", "error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            CIVport = "none"
        End If

        'アイドリング時DateTimeをステータスバーに表示する
        toolStripStatusDateTime = New ToolStripStatusLabel()
        ' The labels are created before Timer1 is enabled because Timer1_Tick reads their Text.
        toolStripStatusFreq = New ToolStripStatusLabel()
        toolStripStatusMode = New ToolStripStatusLabel()
        StatusStrip.Items.AddRange(New ToolStripItem() {toolStripStatusDateTime, toolStripStatusFreq, toolStripStatusMode})
        Timer1.Enabled = True
        'タイトルバーにCallSign を表示する
        Me.Text = "MyLog1 for " + usrCallSign
    End Sub

    Private Function IsInteger(ByVal str As String) As Boolean
        ' Matches only "0" or digits without a leading zero, so "0599" is not an integer here.
        Const ptn As String = "^(0|[1-9]\d*)$"
        Return System.Text.RegularExpressions.Regex.IsMatch(str, ptn)
    End Function
    ''' <summary>
    ''' Looks up the country for the first three characters of a prefix. Two-character input is
    ''' padded with "A".
    ''' </summary>
    Private Sub PrefixSearch(ByVal strPrefix As String)
        Dim myDS As New DataSet
        Dim retString As String
        Dim prefixCode As Integer
        Dim prefixString As String

        If strPrefix.Length = 2 Then
            strPrefix = strPrefix & "A"
        End If
        ' Each character's code becomes two decimal digits: "AB" padded to "ABA" gives 65*10000 +
        ' 66*100 + 65 = 656665, which is then matched against the start/stop ranges in ITUprefix.
        prefixCode = Asc(strPrefix) * 10000 + Asc(strPrefix.Substring(1, 1)) * 100 + Asc(strPrefix.Substring(2, 1))
        prefixString = "where start <= " & prefixCode & " and stop >= " & prefixCode
        ' When FillTablePartial returns True, the first matching row's country is shown; otherwise
        ' the text is "Unknown Prefix".
        If FillTablePartial(myDS, "ITUprefix", "country", prefixString, connectionString) Then
            retString = myDS.Tables("ITUprefix").Rows(0).Item("country")
        Else
            retString = "Unknown Prefix"
        End If
        MsgBox(retString, MsgBoxStyle.OkOnly, "Prefix Search")
        myDS.Dispose()
    End Sub
    ''' <summary>
    ''' Enter on the call box picks its action from the text: a number above 31 goes to frequency or
    ''' RST, empty text fills date, frequency, mode and RST, more than three characters runs the
    ''' duplicate check, and two or three characters run a prefix search.
    ''' </summary>
    Private Sub TextBoxCall_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxCall.KeyDown
       Select Case e.KeyCode
            Case Keys.Enter
                ' Numbers of 31 or less fall through to the length tests, so "25" becomes a prefix
                ' search and "5" beeps.
                If IsInteger(TextBoxCall.Text) And Val(TextBoxCall.Text) > 31 Then
                    ' For example "7025" goes to the frequency box and "579" to my RST; a number
                    ' from 600 to 1809 is just cleared.
                    If IsInteger(TextBoxCall.Text) And Val(TextBoxCall.Text) >= 1810 Then
                    'FreqをComboBoxに反映
                        ComboBoxFreq.Text = TextBoxCall.Text
                    ElseIf IsInteger(TextBoxCall.Text) And Val(TextBoxCall.Text) <= 599 Then
                        TextBoxMyRST.Text = TextBoxCall.Text
                    End If
                    LabelQSO.Text = ""
                    TextBoxCall.Text = ""
                ElseIf (TextBoxCall.Text.Length = 0) Then
                    ' An empty Enter starts a new contact with the current time and the radio's
                    ' frequency and mode. Voice modes get the two-digit report 59 and every other
                    ' mode gets 599.
                    upDateTime()
                    TextBoxCall.Text = ""
                    LabelQSO.Text = ""
                    If Not Frequency = 0 Then ComboBoxFreq.Text = Frequency.ToString("D")
                    If (Mode.Length > 0) Then ComboBoxMode.Text = Mode
                    If ComboBoxMode.Text = "SSB" Or ComboBoxMode.Text = "AM" _
                        Or ComboBoxMode.Text = "FM" Then
                        TextBoxHisRST.Text = "59"
                        TextBoxMyRST.Text = "59"
                    Else
                        TextBoxHisRST.Text = "599"
                        TextBoxMyRST.Text = "599"
                    End If
                ElseIf TextBoxCall.Text.Length > 3 Then
                    ' The duplicate check runs before the time is stamped, and the focus moves on
                    ' to the name. The radio frequency is then set again if one is known.
                    CheckQSOBefore()
                    upDateTime()
                    TextBoxHisName.Select()
                    If Not Frequency = 0 Then ComboBoxFreq.Text = Frequency.ToString("D")
                ElseIf (TextBoxCall.Text.Length >= 2) Then
                    PrefixSearch(TextBoxCall.Text)
                Else
                    ' A single non-numeric character only beeps.
                    Beep()
                End If
                e.Handled = True
            Case Keys.F12
                ' F12 sets the call aside and clears the contact fields, RST included.
                RestoredCall = TextBoxCall.Text
                TextBoxCall.Text = ""
                LabelQSO.Text = ""
                TextBoxDate.Text = ""
                TextBoxHisName.Text = ""
                TextBoxMemo.Text = ""
                TextBoxHisRST.Text = ""
                TextBoxMyRST.Text = ""
            Case Keys.Up
                ' Up brings back the call saved by F12 or Down.
                TextBoxCall.Text = RestoredCall
            Case Keys.Down
                RestoredCall = TextBoxCall.Text
                TextBoxCall.Text = ""
                LabelQSO.Text = ""
            Case Else
        End Select
    End Sub
    Private Sub TextBoxCall_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxCall.KeyPress

        ' KeyDown's e.Handled does not stop the KeyPress that follows, so this handler drops the
        ' Enter character separately; the other Enter handlers in this form work the same way.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True

    End Sub
    ''' <summary>
    ''' Fills Form4 from the selected equipment row and shows it as a dialog.
    ''' </summary>
    Private Sub EqupmentEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EqupmentEToolStripMenuItem.Click
        Dim RigNumber As Integer = Equipment.Value - 1
        Form4.NudEquipment.Minimum = Equipment.Minimum
        Form4.NudEquipment.Maximum = Equipment.Maximum
        Form4.NudEquipment.Value = Equipment.Value
        Form4.TextBoxRadio.Text = ds.Tables("Equipment").Rows(RigNumber).Item("Radio")
        Form4.TextBoxOutput.Text = ds.Tables("Equipment").Rows(RigNumber).Item("Output")
        Form4.TextBoxAntenna.Text = ds.Tables("Equipment").Rows(RigNumber).Item("Ant")
        Form4.TextBoxDate.Text = ds.Tables("Equipment").Rows(RigNumber).Item("torokubi")
        Form4.ShowDialog()
        ' The same row is read again after the dialog closes, so any change made to it in ds shows
        ' on the label.
        LabelRIG.Text = ds.Tables("Equipment").Rows(RigNumber).Item("Radio") & " " _
        & ds.Tables("equipment").Rows(RigNumber).Item("Output") & " " _
        & ds.Tables("equipment").Rows(RigNumber).Item("Ant")
    End Sub

    ''' <summary>
    ''' Uses the same confirmation and cleanup as FormClosing.
    ''' </summary>
    Private Sub ExitXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitXToolStripMenuItem.Click
        If MessageBox.Show("プログラムを終了しますか？", Me.Text,
                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If Not (conDB Is Nothing) Then DataBaseModule.Close(conDB)
            If Not (ds Is Nothing) Then ds.Dispose()
            Debug.Print("program terminated: " + Now())
            End
        End If
    End Sub

    ''' <summary>
    ''' Enter stamps the current time into the date box and returns to the call box.
    ''' </summary>
    Private Sub TextBoxDate_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxDate.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                upDateTime()
                TextBoxCall.Select()
                e.Handled = True
            Case Else
        End Select
    End Sub

    Private Sub TextBoxDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Places the caret at the end of the text instead of selecting it all.
    ''' </summary>
    Private Sub TextBoxDate_Enter(sender As Object, e As EventArgs) Handles TextBoxDate.Enter
        TextBoxDate.SelectionStart = TextBoxDate.TextLength
    End Sub

    ''' <summary>
    ''' ListCommand is set before Form2.Show so the list window gets the query type.
    ''' </summary>
    Private Sub LatestLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LatestLToolStripMenuItem.Click
        ListCommand = "Latest"
        Form2.Show()
    End Sub

    Private Sub CallCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CallCToolStripMenuItem.Click
        If TextBoxCall.Text = "" Then
            MsgBox("Callを入力してください", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, AcceptButton)
        Else
            ListCommand = "Call"
            Form2.Show()
        End If
    End Sub

    Private Sub PartialPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PartialPToolStripMenuItem.Click
        If TextBoxCall.Text = "" Then
            MsgBox("Callを入力してください", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, AcceptButton)
        Else
            ListCommand = "Partial"
            Form2.Show()
        End If
    End Sub

    Private Sub DateDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DateDToolStripMenuItem.Click
        ' The date list needs at least ten characters, the length of a full date part.
        If TextBoxDate.Text.Length < 10 Then
            MsgBox("Dateを入力してください", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, AcceptButton)
        Else
            ListCommand = "Date"
            Form2.Show()
        End If
    End Sub

    Private Sub AllAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllAToolStripMenuItem.Click
        ListCommand = "All"
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Drops any unread radio bytes, closes the port and stops the clock.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        COMPort.DiscardInBuffer()
        COMPort.Close()
        Timer1.Enabled = False
    End Sub

    ' リグが送ってくるBCDをMODEとFREQに変換する
    Private Sub FreqAndMode(ByVal str As String)

        ' str is the hex text of one frame ending in FD. Index 6 to 7 is the sender address, 8 to
        ' 9 the command, and from 10 on the data.
        Dim ModeArray() As String = {"SSB", "SSB", "AM", "CW", "RTTY", "FM", "", "CW", "RTTY", "", "", "", "PSK", "PSK"}
        Dim temp As String = ""
        Dim ModeValue As Integer
        ' Only frames addressed to 00 are used; any other frame, such as an echo of a sent query,
        ' is ignored.
        If str.Substring(0, 6) <> "FEFE00" Then
            Exit Sub
        ElseIf (str.Substring(8, 2) = "00") Or (str.Substring(8, 2) = "03") Then
            ' Five BCD bytes come lowest first and are reversed into decimal digits. Data
            ' "0050020700" becomes "0007025000", which is 7025000 Hz.
            temp = str.Substring(18, 2) & str.Substring(16, 2) & str.Substring(14, 2) & _
            str.Substring(12, 2) & str.Substring(10, 2)
            ' Dividing by 1000 gives kHz: 7025000 becomes 7025.
            Frequency = CInt(Integer.Parse(temp) / 1000)
        ElseIf (str.Substring(8, 2) = "01") Or (str.Substring(8, 2) = "04") Then
            ' The two hex characters are parsed as decimal, so "03" is index 3, "CW", and "12" is
            ' index 12, "PSK".
            ModeValue = Integer.Parse(str.Substring(10, 2))
            ' A value past the table leaves Mode unchanged, and an empty entry clears it.
            If ModeValue < ModeArray.Length Then Mode = ModeArray(ModeValue)
        End If
    End Sub

    Private Function ByteToHex(ByVal bin As Byte) As String
        Dim bHex As String = "0123456789ABCDEF"
        ' The high and low nibbles pick a digit each, so 0xFD gives "FD".
        Return bHex.Substring(bin >> 4, 1) & bHex.Substring(bin And &HF, 1)
    End Function

    ' Rxbufをバイナリ→16進数文字列に変換する
    Private Sub ParseRxbuf()
        ' Changes each received byte to hex text and sends every frame that ends in FD to
        ' FreqAndMode.
        Dim str As String = ""
        Dim iRet As Integer
        Dim frameStart As Integer = 0
        ' FEFEではじまる場合のデータのみ取り扱う
        For iRet = 0 To (RxBufLength - 1) Step 1
            str = str & ByteToHex(RxBuf(iRet))
            ' One read may hold several replies; each frame, ended by FD, is parsed by itself.
            If RxBuf(iRet) = &HFD Then
                FreqAndMode(str)
                str = ""
                ' For example, with 14 pending bytes and an FD at index 10, frameStart is 11 and
                ' the last 3 bytes are moved to the front.
                frameStart = iRet + 1
            End If
        Next
        ' The bytes of a frame not yet ended by FD stay at the start of the buffer, so a frame split
        ' over two reads is parsed whole after the second.
        RxBufLength = RxBufLength - frameStart
        Array.Copy(RxBuf, frameStart, RxBuf, 0, RxBufLength)
    End Sub
    ' CIV受信時、リグから送り込まれるバイト列を受信しバッファに書き込む
    Private Sub COMPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COMPort.DataReceived

        ' Appends what the port has ready to the pending bytes and parses them; any exception is
        ' shown in a message box.
        Dim ret As Integer

        Try
            ' This handler runs on the serial port's worker thread (under Mono, from the UI timer), so
            ' Frequency and Mode are written here and read by the UI timer. Reads fill RxBuf from
            ' RxBufLength up to its capacity.
            ret = COMPort.Read(RxBuf, RxBufLength, RxBuf.Length - RxBufLength)
            ' A read of zero bytes leaves the buffer as it was.
            If ret = 0 Then Exit Sub

            RxBufLength = RxBufLength + ret

            ' FEFEではじまる場合のデータのみ取り扱う
            ParseRxbuf()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim freqText As String = ""
        ' Mono never raises DataReceived, so under Mono the timer hands the waiting replies to it.
        If COMPort.IsOpen AndAlso Type.GetType("Mono.Runtime") IsNot Nothing AndAlso COMPort.BytesToRead > 0 Then COMPort_DataReceived(COMPort, Nothing)
        ' Local time is converted to UTC and the "/" separators become "-".
        utcTime = TimeZoneInfo.ConvertTimeToUtc(Now)
        Dim tempStr As String = Replace(utcTime.ToString, "/", "-")
        ' If the hour in ToString's text has one digit, index 15 is the colon before the seconds;
        ' otherwise index 16 is. Either way strUTC ends at the minutes.
        If tempStr.Chars(15) = ":" Then
            strUTC = tempStr.Substring(0, 15)
        Else
            strUTC = tempStr.Substring(0, 16)
        End If
        ' A Frequency of 0 means unknown and shows an empty text instead of "0kHz".
        If Not Frequency = 0 Then freqText = Frequency.ToString("D") + "kHz"
        ' Each label is set only when its text differs, so a value that has not changed is not
        ' assigned again on every tick.
        If (Not toolStripStatusDateTime.Text.Equals(tempStr, StringComparison.Ordinal)) Then
            ' ステータスバーに表示
            toolStripStatusDateTime.Text = tempStr
        End If
        If (Not toolStripStatusFreq.Text.Equals(freqText, StringComparison.Ordinal)) Then
            toolStripStatusFreq.Text = freqText
        End If
        If (Not toolStripStatusMode.Text.Equals(Mode, StringComparison.Ordinal)) Then
            toolStripStatusMode.Text = Mode
        End If
    End Sub

    Private Sub VersionVToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VersionVToolStripMenuItem.Click
        Dim aboutString As String = "Verion 1.0" + vbCrLf & _
        "     2013.10.15"
        MessageBox.Show(aboutString, "MyLog Info", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub ManualMToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ManualMToolStripMenuItem.Click
        Dim HelpFile As String
        ' The help page is index.html next to the executable.
        HelpFile = ExeFileLocation & "\index.html"
        Debug.Print(HelpFile)
        Help.ShowHelp(Me, HelpFile)
    End Sub

    Private Sub TextBoxHisName_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxHisName.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' In contest mode, Enter on a filled name saves the contact at once; otherwise the
                ' cursor goes back to the call box.
                If (TextBoxHisName.TextLength > 0) And CheckBoxContest.Checked Then
                    writeQSOdata()
                Else
                    TextBoxCall.Select()
                End If
                e.Handled = True
            Case Keys.F12
                ' F12 on an empty name clears the call and returns to it; otherwise it only clears
                ' the name.
                If TextBoxHisName.TextLength = 0 Then
                    TextBoxCall.Text = ""
                    LabelQSO.Text = ""
                    TextBoxCall.Select()
                Else
                    TextBoxHisName.Text = ""
                End If
                e.Handled = True
            Case Else
        End Select
    End Sub

    Private Sub TextBoxHisName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxHisName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub CheckBoxContest_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxContest.CheckedChanged
        If CheckBoxContest.Checked = True Then
            LabelContestBegin.Visible = True
            TextBoxContestBegin.Visible = True
            CheckBox001.Visible = True
            ' Turning contest mode on fills the start time with the current strUTC if it is empty;
            ' otherwise, if the serial number is empty, the cursor moves to it.
            If TextBoxContestBegin.TextLength = 0 Then
                TextBoxContestBegin.Text = strUTC
                TextBoxContestBegin.Select()
            ElseIf TextBoxMyLoc.TextLength = 0 Then
                TextBoxMyLoc.Select()
            End If
        Else
            LabelContestBegin.Visible = False
            TextBoxContestBegin.Visible = False
            CheckBox001.Visible = False
        End If
    End Sub

    Private Sub ContestCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContestCToolStripMenuItem.Click
        Form5.Show()
    End Sub

    Private Sub TextBoxContestBegin_Enter(sender As Object, e As EventArgs) Handles TextBoxContestBegin.Enter
        TextBoxContestBegin.SelectionStart = TextBoxContestBegin.TextLength
    End Sub

    Private Sub TextBoxContestBegin_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxContestBegin.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves from the contest start to the serial number.
                TextBoxMyLoc.Select()
            Case Else
        End Select
    End Sub

    Private Sub TextBoxContestBegin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxContestBegin.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub TextBoxMyLoc_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxMyLoc.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter leaves the serial number only if it is not empty.
                If TextBoxMyLoc.TextLength > 0 Then
                    TextBoxCall.Select()
                End If
            Case Keys.F12
                TextBoxMyLoc.Text = ""
            Case Else
        End Select
    End Sub

    Private Sub TextBoxMyLoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxMyLoc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub TextBoxHisRST_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxHisRST.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on a filled his-RST moves to my RST, which then moves to the name.
                If TextBoxHisRST.TextLength > 0 Then TextBoxMyRST.Select()
            Case Keys.F12
                TextBoxHisRST.Text = ""
            Case Else
        End Select
    End Sub

    Private Sub TextBoxHisRST_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxHisRST.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub TextBoxMyRST_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxMyRST.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If TextBoxMyRST.TextLength > 0 Then TextBoxHisName.Select()
            Case Keys.F12
                TextBoxMyRST.Text = ""
            Case Else
        End Select
    End Sub

    Private Sub TextBoxMyRST_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxMyRST.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Checking the box starts numbering at "001" only when no serial number is entered yet.
    ''' </summary>
    Private Sub CheckBox001_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox001.CheckedChanged
        If CheckBox001.Checked Then
            If TextBoxMyLoc.TextLength = 0 Then
                TextBoxMyLoc.Text = "001"
            End If
        End If
    End Sub
End Class
