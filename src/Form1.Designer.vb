<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBoxCall = New System.Windows.Forms.TextBox()
        Me.TextBoxHisRST = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxMyRST = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxHisName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxDate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBoxFreq = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContestCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EqupmentEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatestLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CallCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PartialPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelContestBegin = New System.Windows.Forms.Label()
        Me.TextBoxContestBegin = New System.Windows.Forms.TextBox()
        Me.LabelQSO = New System.Windows.Forms.Label()
        Me.LabelRIG = New System.Windows.Forms.Label()
        Me.CheckBoxQSLprom = New System.Windows.Forms.CheckBox()
        Me.CheckBoxContest = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxMemo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxMyLoc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Equipment = New System.Windows.Forms.NumericUpDown()
        Me.COMPort = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.CheckBox001 = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Equipment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxCall
        '
        Me.TextBoxCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxCall.Location = New System.Drawing.Point(10, 34)
        Me.TextBoxCall.Name = "TextBoxCall"
        Me.TextBoxCall.Size = New System.Drawing.Size(121, 19)
        Me.TextBoxCall.TabIndex = 0
        '
        'TextBoxHisRST
        '
        Me.TextBoxHisRST.Location = New System.Drawing.Point(10, 74)
        Me.TextBoxHisRST.Name = "TextBoxHisRST"
        Me.TextBoxHisRST.Size = New System.Drawing.Size(53, 19)
        Me.TextBoxHisRST.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Call"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "hisRST"
        '
        'TextBoxMyRST
        '
        Me.TextBoxMyRST.Location = New System.Drawing.Point(78, 74)
        Me.TextBoxMyRST.Name = "TextBoxMyRST"
        Me.TextBoxMyRST.Size = New System.Drawing.Size(53, 19)
        Me.TextBoxMyRST.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(76, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "myRST"
        '
        'TextBoxHisName
        '
        Me.TextBoxHisName.Location = New System.Drawing.Point(10, 117)
        Me.TextBoxHisName.Name = "TextBoxHisName"
        Me.TextBoxHisName.Size = New System.Drawing.Size(121, 19)
        Me.TextBoxHisName.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "hisName/Num"
        '
        'TextBoxDate
        '
        Me.TextBoxDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBoxDate.Location = New System.Drawing.Point(137, 34)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(132, 19)
        Me.TextBoxDate.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(135, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Date/Time (UTC)"
        '
        'ComboBoxFreq
        '
        Me.ComboBoxFreq.FormattingEnabled = True
        Me.ComboBoxFreq.Location = New System.Drawing.Point(174, 75)
        Me.ComboBoxFreq.Name = "ComboBoxFreq"
        Me.ComboBoxFreq.Size = New System.Drawing.Size(95, 20)
        Me.ComboBoxFreq.TabIndex = 11
        Me.ComboBoxFreq.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(172, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Frequency"
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.FormattingEnabled = True
        Me.ComboBoxMode.Location = New System.Drawing.Point(173, 116)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(95, 20)
        Me.ComboBoxMode.TabIndex = 13
        Me.ComboBoxMode.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(172, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 12)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Mode"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileFToolStripMenuItem, Me.EditEToolStripMenuItem, Me.ViewVToolStripMenuItem, Me.RegisterRToolStripMenuItem, Me.HelpHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(431, 26)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileFToolStripMenuItem
        '
        Me.FileFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportIToolStripMenuItem, Me.ExportXToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitXToolStripMenuItem})
        Me.FileFToolStripMenuItem.Name = "FileFToolStripMenuItem"
        Me.FileFToolStripMenuItem.Size = New System.Drawing.Size(57, 22)
        Me.FileFToolStripMenuItem.Text = "File(&F)"
        '
        'ImportIToolStripMenuItem
        '
        Me.ImportIToolStripMenuItem.Name = "ImportIToolStripMenuItem"
        Me.ImportIToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ImportIToolStripMenuItem.Text = "Inport(&I)"
        '
        'ExportXToolStripMenuItem
        '
        Me.ExportXToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContestCToolStripMenuItem})
        Me.ExportXToolStripMenuItem.Name = "ExportXToolStripMenuItem"
        Me.ExportXToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ExportXToolStripMenuItem.Text = "Export(&E)"
        '
        'ContestCToolStripMenuItem
        '
        Me.ContestCToolStripMenuItem.Name = "ContestCToolStripMenuItem"
        Me.ContestCToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ContestCToolStripMenuItem.Text = "Contest(&C)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(128, 6)
        '
        'ExitXToolStripMenuItem
        '
        Me.ExitXToolStripMenuItem.Name = "ExitXToolStripMenuItem"
        Me.ExitXToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ExitXToolStripMenuItem.Text = "Exit(&X)"
        '
        'EditEToolStripMenuItem
        '
        Me.EditEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EqupmentEToolStripMenuItem})
        Me.EditEToolStripMenuItem.Name = "EditEToolStripMenuItem"
        Me.EditEToolStripMenuItem.Size = New System.Drawing.Size(59, 22)
        Me.EditEToolStripMenuItem.Text = "Edit(&E)"
        '
        'EqupmentEToolStripMenuItem
        '
        Me.EqupmentEToolStripMenuItem.Name = "EqupmentEToolStripMenuItem"
        Me.EqupmentEToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.EqupmentEToolStripMenuItem.Text = "Equipment(&E)"
        '
        'ViewVToolStripMenuItem
        '
        Me.ViewVToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LatestLToolStripMenuItem, Me.CallCToolStripMenuItem, Me.PartialPToolStripMenuItem, Me.DateDToolStripMenuItem, Me.AllAToolStripMenuItem})
        Me.ViewVToolStripMenuItem.Name = "ViewVToolStripMenuItem"
        Me.ViewVToolStripMenuItem.Size = New System.Drawing.Size(58, 22)
        Me.ViewVToolStripMenuItem.Text = "List(&L)"
        '
        'LatestLToolStripMenuItem
        '
        Me.LatestLToolStripMenuItem.Name = "LatestLToolStripMenuItem"
        Me.LatestLToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.LatestLToolStripMenuItem.Text = "Last20(&L)"
        '
        'CallCToolStripMenuItem
        '
        Me.CallCToolStripMenuItem.Name = "CallCToolStripMenuItem"
        Me.CallCToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CallCToolStripMenuItem.Text = "Call(&C)"
        '
        'PartialPToolStripMenuItem
        '
        Me.PartialPToolStripMenuItem.Name = "PartialPToolStripMenuItem"
        Me.PartialPToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.PartialPToolStripMenuItem.Text = "Partial(&P)"
        '
        'DateDToolStripMenuItem
        '
        Me.DateDToolStripMenuItem.Name = "DateDToolStripMenuItem"
        Me.DateDToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.DateDToolStripMenuItem.Text = "Date(&D)"
        '
        'AllAToolStripMenuItem
        '
        Me.AllAToolStripMenuItem.Name = "AllAToolStripMenuItem"
        Me.AllAToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.AllAToolStripMenuItem.Text = "All(&A)"
        '
        'RegisterRToolStripMenuItem
        '
        Me.RegisterRToolStripMenuItem.Name = "RegisterRToolStripMenuItem"
        Me.RegisterRToolStripMenuItem.Size = New System.Drawing.Size(86, 22)
        Me.RegisterRToolStripMenuItem.Text = "Register(&R)"
        '
        'HelpHToolStripMenuItem
        '
        Me.HelpHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionVToolStripMenuItem, Me.ManualMToolStripMenuItem})
        Me.HelpHToolStripMenuItem.Name = "HelpHToolStripMenuItem"
        Me.HelpHToolStripMenuItem.Size = New System.Drawing.Size(65, 22)
        Me.HelpHToolStripMenuItem.Text = "Help(&H)"
        '
        'VersionVToolStripMenuItem
        '
        Me.VersionVToolStripMenuItem.Name = "VersionVToolStripMenuItem"
        Me.VersionVToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.VersionVToolStripMenuItem.Text = "About(&A)"
        '
        'ManualMToolStripMenuItem
        '
        Me.ManualMToolStripMenuItem.Name = "ManualMToolStripMenuItem"
        Me.ManualMToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ManualMToolStripMenuItem.Text = "Manual(&M)"
        '
        'StatusStrip
        '
        Me.StatusStrip.Location = New System.Drawing.Point(0, 348)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(431, 22)
        Me.StatusStrip.TabIndex = 16
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBox001)
        Me.Panel1.Controls.Add(Me.LabelContestBegin)
        Me.Panel1.Controls.Add(Me.TextBoxContestBegin)
        Me.Panel1.Controls.Add(Me.LabelQSO)
        Me.Panel1.Controls.Add(Me.LabelRIG)
        Me.Panel1.Controls.Add(Me.CheckBoxQSLprom)
        Me.Panel1.Controls.Add(Me.CheckBoxContest)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TextBoxMemo)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TextBoxMyLoc)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Equipment)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBoxCall)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextBoxDate)
        Me.Panel1.Controls.Add(Me.ComboBoxFreq)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComboBoxMode)
        Me.Panel1.Controls.Add(Me.TextBoxHisRST)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBoxMyRST)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBoxHisName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(431, 322)
        Me.Panel1.TabIndex = 17
        '
        'LabelContestBegin
        '
        Me.LabelContestBegin.AutoSize = True
        Me.LabelContestBegin.Location = New System.Drawing.Point(297, 19)
        Me.LabelContestBegin.Name = "LabelContestBegin"
        Me.LabelContestBegin.Size = New System.Drawing.Size(109, 12)
        Me.LabelContestBegin.TabIndex = 31
        Me.LabelContestBegin.Text = "Contest Begin(UTC)"
        Me.LabelContestBegin.Visible = False
        '
        'TextBoxContestBegin
        '
        Me.TextBoxContestBegin.Location = New System.Drawing.Point(299, 34)
        Me.TextBoxContestBegin.Name = "TextBoxContestBegin"
        Me.TextBoxContestBegin.Size = New System.Drawing.Size(119, 19)
        Me.TextBoxContestBegin.TabIndex = 25
        Me.TextBoxContestBegin.Visible = False
        '
        'LabelQSO
        '
        Me.LabelQSO.AutoSize = True
        Me.LabelQSO.ForeColor = System.Drawing.SystemColors.Highlight
        Me.LabelQSO.Location = New System.Drawing.Point(39, 19)
        Me.LabelQSO.Name = "LabelQSO"
        Me.LabelQSO.Size = New System.Drawing.Size(55, 12)
        Me.LabelQSO.TabIndex = 29
        Me.LabelQSO.Text = "LabelQSO"
        '
        'LabelRIG
        '
        Me.LabelRIG.AutoSize = True
        Me.LabelRIG.Location = New System.Drawing.Point(69, 298)
        Me.LabelRIG.Name = "LabelRIG"
        Me.LabelRIG.Size = New System.Drawing.Size(51, 12)
        Me.LabelRIG.TabIndex = 28
        Me.LabelRIG.Text = "LabelRIG"
        '
        'CheckBoxQSLprom
        '
        Me.CheckBoxQSLprom.AutoSize = True
        Me.CheckBoxQSLprom.Location = New System.Drawing.Point(299, 79)
        Me.CheckBoxQSLprom.Name = "CheckBoxQSLprom"
        Me.CheckBoxQSLprom.Size = New System.Drawing.Size(90, 16)
        Me.CheckBoxQSLprom.TabIndex = 27
        Me.CheckBoxQSLprom.TabStop = False
        Me.CheckBoxQSLprom.Text = "QSL Promise"
        Me.CheckBoxQSLprom.UseVisualStyleBackColor = True
        '
        'CheckBoxContest
        '
        Me.CheckBoxContest.AutoSize = True
        Me.CheckBoxContest.Location = New System.Drawing.Point(299, 59)
        Me.CheckBoxContest.Name = "CheckBoxContest"
        Me.CheckBoxContest.Size = New System.Drawing.Size(64, 16)
        Me.CheckBoxContest.TabIndex = 26
        Me.CheckBoxContest.TabStop = False
        Me.CheckBoxContest.Text = "Contest"
        Me.CheckBoxContest.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 145)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Memo"
        '
        'TextBoxMemo
        '
        Me.TextBoxMemo.Location = New System.Drawing.Point(10, 160)
        Me.TextBoxMemo.Multiline = True
        Me.TextBoxMemo.Name = "TextBoxMemo"
        Me.TextBoxMemo.Size = New System.Drawing.Size(409, 107)
        Me.TextBoxMemo.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(297, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 12)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "myLocation/Num"
        '
        'TextBoxMyLoc
        '
        Me.TextBoxMyLoc.Location = New System.Drawing.Point(299, 116)
        Me.TextBoxMyLoc.Name = "TextBoxMyLoc"
        Me.TextBoxMyLoc.Size = New System.Drawing.Size(120, 19)
        Me.TextBoxMyLoc.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 279)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Equipment"
        '
        'Equipment
        '
        Me.Equipment.Location = New System.Drawing.Point(10, 294)
        Me.Equipment.Name = "Equipment"
        Me.Equipment.Size = New System.Drawing.Size(51, 19)
        Me.Equipment.TabIndex = 19
        Me.Equipment.TabStop = False
        Me.Equipment.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'COMPort
        '
        Me.COMPort.PortName = "COM5"
        '
        'Timer1
        '
        '
        'CheckBox001
        '
        Me.CheckBox001.AutoSize = True
        Me.CheckBox001.Location = New System.Drawing.Point(376, 60)
        Me.CheckBox001.Name = "CheckBox001"
        Me.CheckBox001.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox001.TabIndex = 32
        Me.CheckBox001.Text = "001"
        Me.CheckBox001.UseVisualStyleBackColor = True
        Me.CheckBox001.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 370)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "MyLog1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Equipment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxCall As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHisRST As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMyRST As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxHisName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFreq As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FileFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMyLoc As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Equipment As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxQSLprom As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxContest As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRIG As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelQSO As System.Windows.Forms.Label
    Friend WithEvents ExportXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatestLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartialPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COMPort As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents EqupmentEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ContestCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelContestBegin As System.Windows.Forms.Label
    Friend WithEvents TextBoxContestBegin As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox001 As System.Windows.Forms.CheckBox

End Class
