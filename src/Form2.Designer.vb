<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Button_position = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox1_mini = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox_kaigyou = New System.Windows.Forms.CheckBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_shiftZ = New System.Windows.Forms.CheckBox()
        Me.CheckBox_topmost = New System.Windows.Forms.CheckBox()
        Me.TextBox_topmost = New System.Windows.Forms.TextBox()
        Me.TextBox_taskbar = New System.Windows.Forms.TextBox()
        Me.TextBox_shiftZ = New System.Windows.Forms.TextBox()
        Me.CheckBox_taskbar = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(178, 386)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(88, 37)
        Me.Button_OK.TabIndex = 0
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(289, 386)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(88, 37)
        Me.Button_cancel.TabIndex = 1
        Me.Button_cancel.Text = "Cancel"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Button_position
        '
        Me.Button_position.Location = New System.Drawing.Point(270, 18)
        Me.Button_position.Name = "Button_position"
        Me.Button_position.Size = New System.Drawing.Size(89, 36)
        Me.Button_position.TabIndex = 2
        Me.Button_position.Text = "位置をセット"
        Me.Button_position.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "・現在の表示位置で、次回起動する。"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button_position)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 70)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "表示"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "　（位置をセット後、OKボタンを押すと有効）"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(142, 45)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 19)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(30, 45)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Visible = False
        '
        'CheckBox1_mini
        '
        Me.CheckBox1_mini.AutoSize = True
        Me.CheckBox1_mini.Location = New System.Drawing.Point(18, 29)
        Me.CheckBox1_mini.Name = "CheckBox1_mini"
        Me.CheckBox1_mini.Size = New System.Drawing.Size(125, 16)
        Me.CheckBox1_mini.TabIndex = 4
        Me.CheckBox1_mini.Text = "起動時は最小化する"
        Me.CheckBox1_mini.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(339, 154)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(43, 19)
        Me.TextBox3.TabIndex = 5
        Me.TextBox3.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(18, 92)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 16)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "ポップ表示を消す"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(339, 217)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(43, 19)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.Visible = False
        '
        'CheckBox_kaigyou
        '
        Me.CheckBox_kaigyou.AutoSize = True
        Me.CheckBox_kaigyou.Location = New System.Drawing.Point(18, 125)
        Me.CheckBox_kaigyou.Name = "CheckBox_kaigyou"
        Me.CheckBox_kaigyou.Size = New System.Drawing.Size(136, 16)
        Me.CheckBox_kaigyou.TabIndex = 8
        Me.CheckBox_kaigyou.Text = """\r\n""を改行として扱う"
        Me.CheckBox_kaigyou.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(339, 250)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(43, 19)
        Me.TextBox5.TabIndex = 9
        Me.TextBox5.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox_shiftZ)
        Me.GroupBox2.Controls.Add(Me.CheckBox_topmost)
        Me.GroupBox2.Controls.Add(Me.CheckBox_kaigyou)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.CheckBox1_mini)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(297, 192)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "次回起動時から有効"
        '
        'CheckBox_shiftZ
        '
        Me.CheckBox_shiftZ.AutoSize = True
        Me.CheckBox_shiftZ.Location = New System.Drawing.Point(18, 156)
        Me.CheckBox_shiftZ.Name = "CheckBox_shiftZ"
        Me.CheckBox_shiftZ.Size = New System.Drawing.Size(173, 16)
        Me.CheckBox_shiftZ.TabIndex = 15
        Me.CheckBox_shiftZ.Text = "Shift + Zで表示・非表示を行う"
        Me.CheckBox_shiftZ.UseVisualStyleBackColor = True
        '
        'CheckBox_topmost
        '
        Me.CheckBox_topmost.AutoSize = True
        Me.CheckBox_topmost.Location = New System.Drawing.Point(18, 60)
        Me.CheckBox_topmost.Name = "CheckBox_topmost"
        Me.CheckBox_topmost.Size = New System.Drawing.Size(261, 16)
        Me.CheckBox_topmost.TabIndex = 9
        Me.CheckBox_topmost.Text = "常に最前面に表示 (起動時は最小化するは有効)"
        Me.CheckBox_topmost.UseVisualStyleBackColor = True
        '
        'TextBox_topmost
        '
        Me.TextBox_topmost.Location = New System.Drawing.Point(339, 181)
        Me.TextBox_topmost.Name = "TextBox_topmost"
        Me.TextBox_topmost.Size = New System.Drawing.Size(43, 19)
        Me.TextBox_topmost.TabIndex = 11
        Me.TextBox_topmost.Visible = False
        '
        'TextBox_taskbar
        '
        Me.TextBox_taskbar.Location = New System.Drawing.Point(333, 331)
        Me.TextBox_taskbar.Name = "TextBox_taskbar"
        Me.TextBox_taskbar.Size = New System.Drawing.Size(43, 19)
        Me.TextBox_taskbar.TabIndex = 12
        Me.TextBox_taskbar.Visible = False
        '
        'TextBox_shiftZ
        '
        Me.TextBox_shiftZ.Location = New System.Drawing.Point(339, 281)
        Me.TextBox_shiftZ.Name = "TextBox_shiftZ"
        Me.TextBox_shiftZ.Size = New System.Drawing.Size(43, 19)
        Me.TextBox_shiftZ.TabIndex = 13
        Me.TextBox_shiftZ.Visible = False
        '
        'CheckBox_taskbar
        '
        Me.CheckBox_taskbar.AutoSize = True
        Me.CheckBox_taskbar.Location = New System.Drawing.Point(24, 333)
        Me.CheckBox_taskbar.Name = "CheckBox_taskbar"
        Me.CheckBox_taskbar.Size = New System.Drawing.Size(131, 16)
        Me.CheckBox_taskbar.TabIndex = 14
        Me.CheckBox_taskbar.Text = "タスクバーに表示しない"
        Me.CheckBox_taskbar.UseVisualStyleBackColor = True
        Me.CheckBox_taskbar.Visible = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 435)
        Me.Controls.Add(Me.CheckBox_taskbar)
        Me.Controls.Add(Me.TextBox_shiftZ)
        Me.Controls.Add(Me.TextBox_taskbar)
        Me.Controls.Add(Me.TextBox_topmost)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.Text = "オプション"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_cancel As Button
    Friend WithEvents Button_position As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CheckBox1_mini As CheckBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBox_kaigyou As CheckBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CheckBox_topmost As CheckBox
    Friend WithEvents TextBox_topmost As TextBox
    Friend WithEvents TextBox_taskbar As TextBox
    Friend WithEvents TextBox_shiftZ As TextBox
    Friend WithEvents CheckBox_taskbar As CheckBox
    Friend WithEvents CheckBox_shiftZ As CheckBox
End Class
