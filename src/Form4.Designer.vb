<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.AppendAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReplaceRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextBoxRadio = New System.Windows.Forms.TextBox
        Me.TextBoxOutput = New System.Windows.Forms.TextBox
        Me.TextBoxAntenna = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.NudEquipment = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxDate = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        CType(Me.NudEquipment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppendAToolStripMenuItem, Me.ReplaceRToolStripMenuItem, Me.CancelCToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(541, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AppendAToolStripMenuItem
        '
        Me.AppendAToolStripMenuItem.Name = "AppendAToolStripMenuItem"
        Me.AppendAToolStripMenuItem.Size = New System.Drawing.Size(81, 22)
        Me.AppendAToolStripMenuItem.Text = "Append(&A)"
        '
        'ReplaceRToolStripMenuItem
        '
        Me.ReplaceRToolStripMenuItem.Name = "ReplaceRToolStripMenuItem"
        Me.ReplaceRToolStripMenuItem.Size = New System.Drawing.Size(83, 22)
        Me.ReplaceRToolStripMenuItem.Text = "Replace(&R)"
        '
        'CancelCToolStripMenuItem
        '
        Me.CancelCToolStripMenuItem.Name = "CancelCToolStripMenuItem"
        Me.CancelCToolStripMenuItem.Size = New System.Drawing.Size(76, 22)
        Me.CancelCToolStripMenuItem.Text = "Cancel(&C)"
        '
        'TextBoxRadio
        '
        Me.TextBoxRadio.Location = New System.Drawing.Point(12, 75)
        Me.TextBoxRadio.Name = "TextBoxRadio"
        Me.TextBoxRadio.Size = New System.Drawing.Size(199, 19)
        Me.TextBoxRadio.TabIndex = 1
        '
        'TextBoxOutput
        '
        Me.TextBoxOutput.Location = New System.Drawing.Point(221, 75)
        Me.TextBoxOutput.Name = "TextBoxOutput"
        Me.TextBoxOutput.Size = New System.Drawing.Size(106, 19)
        Me.TextBoxOutput.TabIndex = 2
        '
        'TextBoxAntenna
        '
        Me.TextBoxAntenna.Location = New System.Drawing.Point(335, 75)
        Me.TextBoxAntenna.Name = "TextBoxAntenna"
        Me.TextBoxAntenna.Size = New System.Drawing.Size(199, 19)
        Me.TextBoxAntenna.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Radio(30 chars)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(219, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Output(10 chars)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(333, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Antenna(30 chars)"
        '
        'NudEquipment
        '
        Me.NudEquipment.Location = New System.Drawing.Point(79, 32)
        Me.NudEquipment.Name = "NudEquipment"
        Me.NudEquipment.Size = New System.Drawing.Size(48, 19)
        Me.NudEquipment.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Pattern No."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(284, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Registered/Modified"
        '
        'TextBoxDate
        '
        Me.TextBoxDate.Enabled = False
        Me.TextBoxDate.Location = New System.Drawing.Point(399, 34)
        Me.TextBoxDate.Name = "TextBoxDate"
        Me.TextBoxDate.Size = New System.Drawing.Size(135, 19)
        Me.TextBoxDate.TabIndex = 10
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 106)
        Me.Controls.Add(Me.TextBoxDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NudEquipment)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxAntenna)
        Me.Controls.Add(Me.TextBoxOutput)
        Me.Controls.Add(Me.TextBoxRadio)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form4"
        Me.Text = "Edit Equipment"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.NudEquipment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AppendAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxRadio As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxOutput As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAntenna As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NudEquipment As System.Windows.Forms.NumericUpDown
    Friend WithEvents CancelCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDate As System.Windows.Forms.TextBox
End Class
