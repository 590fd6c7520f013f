<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DoneDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecallRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBoxCall = New System.Windows.Forms.TextBox()
        Me.TextBoxDate = New System.Windows.Forms.TextBox()
        Me.TextBoxHisRST = New System.Windows.Forms.TextBox()
        Me.TextBoxMyRST = New System.Windows.Forms.TextBox()
        Me.TextBoxHisName = New System.Windows.Forms.TextBox()
        Me.ComboBoxFreq = New System.Windows.Forms.ComboBox()
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox()
        Me.TextBoxMyLoc = New System.Windows.Forms.TextBox()
        Me.TextBoxMemo = New System.Windows.Forms.TextBox()
        Me.CheckBoxContest = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQSLprom = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQSLsend = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQSLrecv = New System.Windows.Forms.CheckBox()
        Me.Equipment = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelRIG = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Equipment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoneDToolStripMenuItem, Me.CancelCToolStripMenuItem, Me.DeleteXToolStripMenuItem, Me.RecallRToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(489, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DoneDToolStripMenuItem
        '
        Me.DoneDToolStripMenuItem.ForeColor = System.Drawing.Color.Purple
        Me.DoneDToolStripMenuItem.Name = "DoneDToolStripMenuItem"
        Me.DoneDToolStripMenuItem.Size = New System.Drawing.Size(70, 22)
        Me.DoneDToolStripMenuItem.Text = "Apply(&A)"
        '
        'CancelCToolStripMenuItem
        '
        Me.CancelCToolStripMenuItem.ForeColor = System.Drawing.Color.Purple
        Me.CancelCToolStripMenuItem.Name = "CancelCToolStripMenuItem"
        Me.CancelCToolStripMenuItem.Size = New System.Drawing.Size(76, 22)
        Me.CancelCToolStripMenuItem.Text = "Cancel(&C)"
        '
        'DeleteXToolStripMenuItem
        '
        Me.DeleteXToolStripMenuItem.ForeColor = System.Drawing.Color.Purple
        Me.DeleteXToolStripMenuItem.Name = "DeleteXToolStripMenuItem"
        Me.DeleteXToolStripMenuItem.Size = New System.Drawing.Size(77, 22)
        Me.DeleteXToolStripMenuItem.Text = "Delete(&D)"
        '
        'RecallRToolStripMenuItem
        '
        Me.RecallRToolStripMenuItem.ForeColor = System.Drawing.Color.Purple
        Me.RecallRToolStripMenuItem.Name = "RecallRToolStripMenuItem"
        Me.RecallRToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.RecallRToolStripMenuItem.Text = "Recall(&R)"
        '
        'TextBoxCall
        '
        Me.TextBoxCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxCall.Location = New System.Drawing.Point(16, 54)
        Me.TextBoxCall.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxCall.Name = "TextBoxCall"
        Me.TextBoxCall.Size = New System.Drawing.Size(115, 23)
        Me.TextBoxCall.TabIndex = 1
        '
        'TextBoxDate
        '
        Me.TextBoxDate.Location = New System.Drawing.Point(146, 54)
        Me.TextBoxDate.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(143, 23)
        Me.TextBoxDate.TabIndex = 2
        '
        'TextBoxHisRST
        '
        Me.TextBoxHisRST.Location = New System.Drawing.Point(14, 105)
        Me.TextBoxHisRST.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxHisRST.Name = "TextBoxHisRST"
        Me.TextBoxHisRST.Size = New System.Drawing.Size(42, 23)
        Me.TextBoxHisRST.TabIndex = 3
        '
        'TextBoxMyRST
        '
        Me.TextBoxMyRST.Location = New System.Drawing.Point(80, 106)
        Me.TextBoxMyRST.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxMyRST.Name = "TextBoxMyRST"
        Me.TextBoxMyRST.Size = New System.Drawing.Size(49, 23)
        Me.TextBoxMyRST.TabIndex = 4
        '
        'TextBoxHisName
        '
        Me.TextBoxHisName.Location = New System.Drawing.Point(14, 156)
        Me.TextBoxHisName.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxHisName.Name = "TextBoxHisName"
        Me.TextBoxHisName.Size = New System.Drawing.Size(115, 23)
        Me.TextBoxHisName.TabIndex = 5
        '
        'ComboBoxFreq
        '
        Me.ComboBoxFreq.FormattingEnabled = True
        Me.ComboBoxFreq.Location = New System.Drawing.Point(146, 106)
        Me.ComboBoxFreq.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxFreq.Name = "ComboBoxFreq"
        Me.ComboBoxFreq.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxFreq.TabIndex = 6
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.FormattingEnabled = True
        Me.ComboBoxMode.Location = New System.Drawing.Point(146, 154)
        Me.ComboBoxMode.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(143, 23)
        Me.ComboBoxMode.TabIndex = 7
        '
        'TextBoxMyLoc
        '
        Me.TextBoxMyLoc.Location = New System.Drawing.Point(305, 154)
        Me.TextBoxMyLoc.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxMyLoc.Name = "TextBoxMyLoc"
        Me.TextBoxMyLoc.Size = New System.Drawing.Size(166, 23)
        Me.TextBoxMyLoc.TabIndex = 8
        '
        'TextBoxMemo
        '
        Me.TextBoxMemo.Location = New System.Drawing.Point(14, 203)
        Me.TextBoxMemo.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxMemo.Multiline = True
        Me.TextBoxMemo.Name = "TextBoxMemo"
        Me.TextBoxMemo.Size = New System.Drawing.Size(459, 147)
        Me.TextBoxMemo.TabIndex = 10
        '
        'CheckBoxContest
        '
        Me.CheckBoxContest.AutoSize = True
        Me.CheckBoxContest.ForeColor = System.Drawing.Color.Purple
        Me.CheckBoxContest.Location = New System.Drawing.Point(304, 54)
        Me.CheckBoxContest.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxContest.Name = "CheckBoxContest"
        Me.CheckBoxContest.Size = New System.Drawing.Size(71, 19)
        Me.CheckBoxContest.TabIndex = 11
        Me.CheckBoxContest.Text = "Contest"
        Me.CheckBoxContest.UseVisualStyleBackColor = True
        '
        'CheckBoxQSLprom
        '
        Me.CheckBoxQSLprom.AutoSize = True
        Me.CheckBoxQSLprom.ForeColor = System.Drawing.Color.Purple
        Me.CheckBoxQSLprom.Location = New System.Drawing.Point(305, 82)
        Me.CheckBoxQSLprom.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxQSLprom.Name = "CheckBoxQSLprom"
        Me.CheckBoxQSLprom.Size = New System.Drawing.Size(81, 19)
        Me.CheckBoxQSLprom.TabIndex = 12
        Me.CheckBoxQSLprom.Text = "QSLprom"
        Me.CheckBoxQSLprom.UseVisualStyleBackColor = True
        '
        'CheckBoxQSLsend
        '
        Me.CheckBoxQSLsend.AutoSize = True
        Me.CheckBoxQSLsend.ForeColor = System.Drawing.Color.Purple
        Me.CheckBoxQSLsend.Location = New System.Drawing.Point(394, 54)
        Me.CheckBoxQSLsend.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxQSLsend.Name = "CheckBoxQSLsend"
        Me.CheckBoxQSLsend.Size = New System.Drawing.Size(77, 19)
        Me.CheckBoxQSLsend.TabIndex = 13
        Me.CheckBoxQSLsend.Text = "QSLsend"
        Me.CheckBoxQSLsend.UseVisualStyleBackColor = True
        '
        'CheckBoxQSLrecv
        '
        Me.CheckBoxQSLrecv.AutoSize = True
        Me.CheckBoxQSLrecv.ForeColor = System.Drawing.Color.Purple
        Me.CheckBoxQSLrecv.Location = New System.Drawing.Point(394, 82)
        Me.CheckBoxQSLrecv.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxQSLrecv.Name = "CheckBoxQSLrecv"
        Me.CheckBoxQSLrecv.Size = New System.Drawing.Size(75, 19)
        Me.CheckBoxQSLrecv.TabIndex = 14
        Me.CheckBoxQSLrecv.Text = "QSLrecv"
        Me.CheckBoxQSLrecv.UseVisualStyleBackColor = True
        '
        'Equipment
        '
        Me.Equipment.Location = New System.Drawing.Point(14, 372)
        Me.Equipment.Margin = New System.Windows.Forms.Padding(4)
        Me.Equipment.Name = "Equipment"
        Me.Equipment.Size = New System.Drawing.Size(42, 23)
        Me.Equipment.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(13, 36)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Call"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(144, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Date/Time(UTC)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(14, 86)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "hisRST"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(78, 86)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 15)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "myRST"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(144, 86)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Frequency"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(14, 138)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 15)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "hisHandle"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(144, 138)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Mode"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(301, 135)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "myLocation"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(11, 184)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 15)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Memo"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(14, 354)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 15)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Equipment"
        '
        'LabelRIG
        '
        Me.LabelRIG.AutoSize = True
        Me.LabelRIG.ForeColor = System.Drawing.Color.Purple
        Me.LabelRIG.Location = New System.Drawing.Point(63, 378)
        Me.LabelRIG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelRIG.Name = "LabelRIG"
        Me.LabelRIG.Size = New System.Drawing.Size(60, 15)
        Me.LabelRIG.TabIndex = 29
        Me.LabelRIG.Text = "LabelRIG"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(489, 400)
        Me.Controls.Add(Me.LabelRIG)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Equipment)
        Me.Controls.Add(Me.CheckBoxQSLrecv)
        Me.Controls.Add(Me.CheckBoxQSLsend)
        Me.Controls.Add(Me.CheckBoxQSLprom)
        Me.Controls.Add(Me.CheckBoxContest)
        Me.Controls.Add(Me.TextBoxMemo)
        Me.Controls.Add(Me.TextBoxMyLoc)
        Me.Controls.Add(Me.ComboBoxMode)
        Me.Controls.Add(Me.ComboBoxFreq)
        Me.Controls.Add(Me.TextBoxHisName)
        Me.Controls.Add(Me.TextBoxMyRST)
        Me.Controls.Add(Me.TextBoxHisRST)
        Me.Controls.Add(Me.TextBoxDate)
        Me.Controls.Add(Me.TextBoxCall)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form3"
        Me.Text = "Edit Log data"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Equipment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TextBoxCall As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHisRST As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMyRST As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHisName As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxFreq As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxMode As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxMyLoc As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMemo As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxContest As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxQSLprom As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxQSLsend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxQSLrecv As System.Windows.Forms.CheckBox
    Friend WithEvents Equipment As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DoneDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecallRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelRIG As System.Windows.Forms.Label
End Class
