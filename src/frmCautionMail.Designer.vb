<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCautionMail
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbTime = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbDay = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtHed = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmdDoc8 = New System.Windows.Forms.Button()
        Me.cmdDoc7 = New System.Windows.Forms.Button()
        Me.cmdDoc6 = New System.Windows.Forms.Button()
        Me.cmdDoc5 = New System.Windows.Forms.Button()
        Me.cmdDoc4 = New System.Windows.Forms.Button()
        Me.cmdDoc3 = New System.Windows.Forms.Button()
        Me.cmdDoc2 = New System.Windows.Forms.Button()
        Me.cmdDoc1 = New System.Windows.Forms.Button()
        Me.txtDoc = New WakoTextBoxEx.WakoTextBoxEx()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lisData = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbTime)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbDay)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(527, 60)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "詳細"
        '
        'lbTime
        '
        Me.lbTime.Location = New System.Drawing.Point(323, 33)
        Me.lbTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbTime.Name = "lbTime"
        Me.lbTime.Size = New System.Drawing.Size(131, 21)
        Me.lbTime.TabIndex = 3
        Me.lbTime.Text = "*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, 33)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "　時刻"
        '
        'lbDay
        '
        Me.lbDay.Location = New System.Drawing.Point(90, 33)
        Me.lbDay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDay.Name = "lbDay"
        Me.lbDay.Size = New System.Drawing.Size(131, 21)
        Me.lbDay.TabIndex = 1
        Me.lbDay.Text = "*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "対象日"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(546, 24)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(95, 45)
        Me.cmdStart.TabIndex = 1
        Me.cmdStart.Text = "開始(&S)"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Location = New System.Drawing.Point(546, 75)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(95, 45)
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.Text = "中止(&C)"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(546, 138)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(95, 45)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "閉じる(&X)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 180000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtHed)
        Me.GroupBox2.Controls.Add(Me.cmdDoc8)
        Me.GroupBox2.Controls.Add(Me.cmdDoc7)
        Me.GroupBox2.Controls.Add(Me.cmdDoc6)
        Me.GroupBox2.Controls.Add(Me.cmdDoc5)
        Me.GroupBox2.Controls.Add(Me.cmdDoc4)
        Me.GroupBox2.Controls.Add(Me.cmdDoc3)
        Me.GroupBox2.Controls.Add(Me.cmdDoc2)
        Me.GroupBox2.Controls.Add(Me.cmdDoc1)
        Me.GroupBox2.Controls.Add(Me.txtDoc)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 91)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(528, 140)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "送信内容"
        '
        'txtHed
        '
        Me.txtHed.BackColor = System.Drawing.Color.White
        Me.txtHed.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed.Location = New System.Drawing.Point(7, 59)
        Me.txtHed.Name = "txtHed"
        Me.txtHed.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed.OutBackColor = System.Drawing.Color.White
        Me.txtHed.Size = New System.Drawing.Size(327, 22)
        Me.txtHed.TabIndex = 9
        '
        'cmdDoc8
        '
        Me.cmdDoc8.Location = New System.Drawing.Point(456, 21)
        Me.cmdDoc8.Name = "cmdDoc8"
        Me.cmdDoc8.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc8.TabIndex = 8
        Me.cmdDoc8.Text = "文例８"
        Me.cmdDoc8.UseVisualStyleBackColor = True
        '
        'cmdDoc7
        '
        Me.cmdDoc7.Location = New System.Drawing.Point(392, 21)
        Me.cmdDoc7.Name = "cmdDoc7"
        Me.cmdDoc7.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc7.TabIndex = 7
        Me.cmdDoc7.Text = "文例７"
        Me.cmdDoc7.UseVisualStyleBackColor = True
        '
        'cmdDoc6
        '
        Me.cmdDoc6.Location = New System.Drawing.Point(328, 21)
        Me.cmdDoc6.Name = "cmdDoc6"
        Me.cmdDoc6.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc6.TabIndex = 6
        Me.cmdDoc6.Text = "文例６"
        Me.cmdDoc6.UseVisualStyleBackColor = True
        '
        'cmdDoc5
        '
        Me.cmdDoc5.Location = New System.Drawing.Point(264, 21)
        Me.cmdDoc5.Name = "cmdDoc5"
        Me.cmdDoc5.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc5.TabIndex = 5
        Me.cmdDoc5.Text = "文例５"
        Me.cmdDoc5.UseVisualStyleBackColor = True
        '
        'cmdDoc4
        '
        Me.cmdDoc4.Location = New System.Drawing.Point(200, 21)
        Me.cmdDoc4.Name = "cmdDoc4"
        Me.cmdDoc4.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc4.TabIndex = 4
        Me.cmdDoc4.Text = "文例４"
        Me.cmdDoc4.UseVisualStyleBackColor = True
        '
        'cmdDoc3
        '
        Me.cmdDoc3.Location = New System.Drawing.Point(136, 21)
        Me.cmdDoc3.Name = "cmdDoc3"
        Me.cmdDoc3.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc3.TabIndex = 3
        Me.cmdDoc3.Text = "文例３"
        Me.cmdDoc3.UseVisualStyleBackColor = True
        '
        'cmdDoc2
        '
        Me.cmdDoc2.Location = New System.Drawing.Point(72, 21)
        Me.cmdDoc2.Name = "cmdDoc2"
        Me.cmdDoc2.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc2.TabIndex = 2
        Me.cmdDoc2.Text = "文例２"
        Me.cmdDoc2.UseVisualStyleBackColor = True
        '
        'cmdDoc1
        '
        Me.cmdDoc1.Location = New System.Drawing.Point(8, 21)
        Me.cmdDoc1.Name = "cmdDoc1"
        Me.cmdDoc1.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc1.TabIndex = 1
        Me.cmdDoc1.Text = "文例１"
        Me.cmdDoc1.UseVisualStyleBackColor = True
        '
        'txtDoc
        '
        Me.txtDoc.BackColor = System.Drawing.Color.White
        Me.txtDoc.Location = New System.Drawing.Point(6, 87)
        Me.txtDoc.Multiline = True
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc.OutBackColor = System.Drawing.Color.White
        Me.txtDoc.Size = New System.Drawing.Size(328, 42)
        Me.txtDoc.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lisData)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 237)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(526, 142)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "メール送信履歴"
        '
        'lisData
        '
        Me.lisData.FormattingEnabled = True
        Me.lisData.ItemHeight = 15
        Me.lisData.Location = New System.Drawing.Point(8, 21)
        Me.lisData.Name = "lisData"
        Me.lisData.ScrollAlwaysVisible = True
        Me.lisData.Size = New System.Drawing.Size(506, 109)
        Me.lisData.TabIndex = 0
        '
        'frmCautionMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 391)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCautionMail"
        Me.Text = "注意喚起メール"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbTime As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbDay As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHed As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdDoc8 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc7 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc6 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc5 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc4 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc3 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc2 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc1 As System.Windows.Forms.Button
    Friend WithEvents txtDoc As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lisData As System.Windows.Forms.ListBox
End Class
