<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtMailBCC = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtMailCC = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtMailFrom = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtHed8 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed7 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed6 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed5 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed4 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed3 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed2 = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtHed1 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDoc8 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDoc7 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDoc6 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDoc5 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDoc4 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDoc3 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDoc2 = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDoc1 = New WakoTextBoxEx.WakoTextBoxEx
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtMinute = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label10 = New System.Windows.Forms.Label
        Me.OptMail2 = New System.Windows.Forms.RadioButton
        Me.optMail1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMailBCC)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtMailCC)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtMailFrom)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtHed8)
        Me.GroupBox1.Controls.Add(Me.txtHed7)
        Me.GroupBox1.Controls.Add(Me.txtHed6)
        Me.GroupBox1.Controls.Add(Me.txtHed5)
        Me.GroupBox1.Controls.Add(Me.txtHed4)
        Me.GroupBox1.Controls.Add(Me.txtHed3)
        Me.GroupBox1.Controls.Add(Me.txtHed2)
        Me.GroupBox1.Controls.Add(Me.txtHed1)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtDoc8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtDoc7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDoc6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDoc5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDoc4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDoc3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDoc2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDoc1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(694, 547)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "定型句"
        '
        'txtMailBCC
        '
        Me.txtMailBCC.BackColor = System.Drawing.Color.White
        Me.txtMailBCC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailBCC.Location = New System.Drawing.Point(110, 515)
        Me.txtMailBCC.Name = "txtMailBCC"
        Me.txtMailBCC.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtMailBCC.OutBackColor = System.Drawing.Color.White
        Me.txtMailBCC.Size = New System.Drawing.Size(334, 22)
        Me.txtMailBCC.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 518)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 15)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "BCCアドレス"
        '
        'txtMailCC
        '
        Me.txtMailCC.BackColor = System.Drawing.Color.White
        Me.txtMailCC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailCC.Location = New System.Drawing.Point(110, 487)
        Me.txtMailCC.Name = "txtMailCC"
        Me.txtMailCC.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtMailCC.OutBackColor = System.Drawing.Color.White
        Me.txtMailCC.Size = New System.Drawing.Size(334, 22)
        Me.txtMailCC.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 490)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 15)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "CCアドレス"
        '
        'txtMailFrom
        '
        Me.txtMailFrom.BackColor = System.Drawing.Color.White
        Me.txtMailFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailFrom.Location = New System.Drawing.Point(110, 459)
        Me.txtMailFrom.Name = "txtMailFrom"
        Me.txtMailFrom.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtMailFrom.OutBackColor = System.Drawing.Color.White
        Me.txtMailFrom.Size = New System.Drawing.Size(334, 22)
        Me.txtMailFrom.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 462)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 15)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "送信元アドレス"
        '
        'txtHed8
        '
        Me.txtHed8.BackColor = System.Drawing.Color.White
        Me.txtHed8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed8.Location = New System.Drawing.Point(355, 376)
        Me.txtHed8.Name = "txtHed8"
        Me.txtHed8.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed8.OutBackColor = System.Drawing.Color.White
        Me.txtHed8.Size = New System.Drawing.Size(327, 22)
        Me.txtHed8.TabIndex = 23
        '
        'txtHed7
        '
        Me.txtHed7.BackColor = System.Drawing.Color.White
        Me.txtHed7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed7.Location = New System.Drawing.Point(11, 376)
        Me.txtHed7.Name = "txtHed7"
        Me.txtHed7.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed7.OutBackColor = System.Drawing.Color.White
        Me.txtHed7.Size = New System.Drawing.Size(327, 22)
        Me.txtHed7.TabIndex = 20
        '
        'txtHed6
        '
        Me.txtHed6.BackColor = System.Drawing.Color.White
        Me.txtHed6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed6.Location = New System.Drawing.Point(355, 272)
        Me.txtHed6.Name = "txtHed6"
        Me.txtHed6.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed6.OutBackColor = System.Drawing.Color.White
        Me.txtHed6.Size = New System.Drawing.Size(327, 22)
        Me.txtHed6.TabIndex = 17
        '
        'txtHed5
        '
        Me.txtHed5.BackColor = System.Drawing.Color.White
        Me.txtHed5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed5.Location = New System.Drawing.Point(11, 272)
        Me.txtHed5.Name = "txtHed5"
        Me.txtHed5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed5.OutBackColor = System.Drawing.Color.White
        Me.txtHed5.Size = New System.Drawing.Size(327, 22)
        Me.txtHed5.TabIndex = 14
        '
        'txtHed4
        '
        Me.txtHed4.BackColor = System.Drawing.Color.White
        Me.txtHed4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed4.Location = New System.Drawing.Point(355, 162)
        Me.txtHed4.Name = "txtHed4"
        Me.txtHed4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed4.OutBackColor = System.Drawing.Color.White
        Me.txtHed4.Size = New System.Drawing.Size(327, 22)
        Me.txtHed4.TabIndex = 11
        '
        'txtHed3
        '
        Me.txtHed3.BackColor = System.Drawing.Color.White
        Me.txtHed3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed3.Location = New System.Drawing.Point(11, 162)
        Me.txtHed3.Name = "txtHed3"
        Me.txtHed3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed3.OutBackColor = System.Drawing.Color.White
        Me.txtHed3.Size = New System.Drawing.Size(327, 22)
        Me.txtHed3.TabIndex = 8
        '
        'txtHed2
        '
        Me.txtHed2.BackColor = System.Drawing.Color.White
        Me.txtHed2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed2.Location = New System.Drawing.Point(355, 52)
        Me.txtHed2.Name = "txtHed2"
        Me.txtHed2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed2.OutBackColor = System.Drawing.Color.White
        Me.txtHed2.Size = New System.Drawing.Size(327, 22)
        Me.txtHed2.TabIndex = 5
        '
        'txtHed1
        '
        Me.txtHed1.BackColor = System.Drawing.Color.White
        Me.txtHed1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed1.Location = New System.Drawing.Point(11, 52)
        Me.txtHed1.Name = "txtHed1"
        Me.txtHed1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed1.OutBackColor = System.Drawing.Color.White
        Me.txtHed1.Size = New System.Drawing.Size(327, 22)
        Me.txtHed1.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(75, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(592, 22)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "※置換え文字　　＊1=予約日　＊2=予約時間  ＊3=予約科　＊4=予約医師　＊５＝診療内容"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(352, 358)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 15)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "文例８"
        '
        'txtDoc8
        '
        Me.txtDoc8.BackColor = System.Drawing.Color.White
        Me.txtDoc8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc8.Location = New System.Drawing.Point(355, 404)
        Me.txtDoc8.Multiline = True
        Me.txtDoc8.Name = "txtDoc8"
        Me.txtDoc8.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc8.OutBackColor = System.Drawing.Color.White
        Me.txtDoc8.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc8.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 358)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "文例７"
        '
        'txtDoc7
        '
        Me.txtDoc7.BackColor = System.Drawing.Color.White
        Me.txtDoc7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc7.Location = New System.Drawing.Point(11, 404)
        Me.txtDoc7.Multiline = True
        Me.txtDoc7.Name = "txtDoc7"
        Me.txtDoc7.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc7.OutBackColor = System.Drawing.Color.White
        Me.txtDoc7.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc7.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(352, 253)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 15)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "文例６"
        '
        'txtDoc6
        '
        Me.txtDoc6.BackColor = System.Drawing.Color.White
        Me.txtDoc6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc6.Location = New System.Drawing.Point(355, 300)
        Me.txtDoc6.Multiline = True
        Me.txtDoc6.Name = "txtDoc6"
        Me.txtDoc6.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc6.OutBackColor = System.Drawing.Color.White
        Me.txtDoc6.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc6.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 253)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "文例５"
        '
        'txtDoc5
        '
        Me.txtDoc5.BackColor = System.Drawing.Color.White
        Me.txtDoc5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc5.Location = New System.Drawing.Point(11, 300)
        Me.txtDoc5.Multiline = True
        Me.txtDoc5.Name = "txtDoc5"
        Me.txtDoc5.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc5.OutBackColor = System.Drawing.Color.White
        Me.txtDoc5.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc5.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(352, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "文例４"
        '
        'txtDoc4
        '
        Me.txtDoc4.BackColor = System.Drawing.Color.White
        Me.txtDoc4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc4.Location = New System.Drawing.Point(355, 190)
        Me.txtDoc4.Multiline = True
        Me.txtDoc4.Name = "txtDoc4"
        Me.txtDoc4.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc4.OutBackColor = System.Drawing.Color.White
        Me.txtDoc4.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc4.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "文例３"
        '
        'txtDoc3
        '
        Me.txtDoc3.BackColor = System.Drawing.Color.White
        Me.txtDoc3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc3.Location = New System.Drawing.Point(11, 190)
        Me.txtDoc3.Multiline = True
        Me.txtDoc3.Name = "txtDoc3"
        Me.txtDoc3.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc3.OutBackColor = System.Drawing.Color.White
        Me.txtDoc3.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc3.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(352, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "文例２"
        '
        'txtDoc2
        '
        Me.txtDoc2.BackColor = System.Drawing.Color.White
        Me.txtDoc2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc2.Location = New System.Drawing.Point(355, 78)
        Me.txtDoc2.Multiline = True
        Me.txtDoc2.Name = "txtDoc2"
        Me.txtDoc2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc2.OutBackColor = System.Drawing.Color.White
        Me.txtDoc2.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc2.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "文例１"
        '
        'txtDoc1
        '
        Me.txtDoc1.BackColor = System.Drawing.Color.White
        Me.txtDoc1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDoc1.Location = New System.Drawing.Point(11, 78)
        Me.txtDoc1.Multiline = True
        Me.txtDoc1.Name = "txtDoc1"
        Me.txtDoc1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc1.OutBackColor = System.Drawing.Color.White
        Me.txtDoc1.Size = New System.Drawing.Size(327, 49)
        Me.txtDoc1.TabIndex = 3
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(715, 18)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(103, 42)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "保存終了(&S)"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(715, 97)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(103, 42)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtMinute)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.OptMail2)
        Me.GroupBox2.Controls.Add(Me.optMail1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 568)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(694, 47)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "注意喚起メール"
        '
        'txtMinute
        '
        Me.txtMinute.BackColor = System.Drawing.Color.White
        Me.txtMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMinute.Location = New System.Drawing.Point(622, 18)
        Me.txtMinute.Name = "txtMinute"
        Me.txtMinute.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtMinute.OutBackColor = System.Drawing.Color.White
        Me.txtMinute.Size = New System.Drawing.Size(60, 22)
        Me.txtMinute.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(205, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(403, 15)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "予約時間のｎ分前後までに受付完了していない患者（-60 から 60)"
        '
        'OptMail2
        '
        Me.OptMail2.AutoSize = True
        Me.OptMail2.Location = New System.Drawing.Point(119, 21)
        Me.OptMail2.Name = "OptMail2"
        Me.OptMail2.Size = New System.Drawing.Size(79, 19)
        Me.OptMail2.TabIndex = 1
        Me.OptMail2.TabStop = True
        Me.OptMail2.Text = "使用する"
        Me.OptMail2.UseVisualStyleBackColor = True
        '
        'optMail1
        '
        Me.optMail1.AutoSize = True
        Me.optMail1.Location = New System.Drawing.Point(11, 21)
        Me.optMail1.Name = "optMail1"
        Me.optMail1.Size = New System.Drawing.Size(91, 19)
        Me.optMail1.TabIndex = 0
        Me.optMail1.TabStop = True
        Me.optMail1.Text = "使用しない"
        Me.optMail1.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 627)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "オプションの設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDoc1 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDoc8 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDoc7 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDoc6 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDoc5 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDoc4 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDoc3 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDoc2 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OptMail2 As System.Windows.Forms.RadioButton
    Friend WithEvents optMail1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtMinute As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed8 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed7 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed6 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed5 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed4 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed3 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed2 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtHed1 As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtMailBCC As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtMailCC As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMailFrom As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
