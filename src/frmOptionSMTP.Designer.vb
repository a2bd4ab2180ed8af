<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionSMTP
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSMTPServer = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSMTPPort = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSMTPPass = New WakoTextBoxEx.WakoTextBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSMTPUser = New WakoTextBoxEx.WakoTextBoxEx()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSMTPPass)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSMTPUser)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSMTPPort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtSMTPServer)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(426, 167)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SMTP設定"
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.BackColor = System.Drawing.Color.White
        Me.txtSMTPServer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSMTPServer.Location = New System.Drawing.Point(92, 36)
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSMTPServer.OutBackColor = System.Drawing.Color.White
        Me.txtSMTPServer.Size = New System.Drawing.Size(273, 22)
        Me.txtSMTPServer.TabIndex = 1
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(449, 25)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 44)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(449, 91)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 44)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "サーバー名："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "ポート番号："
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.BackColor = System.Drawing.Color.White
        Me.txtSMTPPort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSMTPPort.Location = New System.Drawing.Point(92, 64)
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.txtSMTPPort.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSMTPPort.OutBackColor = System.Drawing.Color.White
        Me.txtSMTPPort.Size = New System.Drawing.Size(99, 22)
        Me.txtSMTPPort.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "パスワード："
        '
        'txtSMTPPass
        '
        Me.txtSMTPPass.BackColor = System.Drawing.Color.White
        Me.txtSMTPPass.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSMTPPass.Location = New System.Drawing.Point(92, 130)
        Me.txtSMTPPass.Name = "txtSMTPPass"
        Me.txtSMTPPass.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSMTPPass.OutBackColor = System.Drawing.Color.White
        Me.txtSMTPPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMTPPass.Size = New System.Drawing.Size(273, 22)
        Me.txtSMTPPass.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "ユーザー名："
        '
        'txtSMTPUser
        '
        Me.txtSMTPUser.BackColor = System.Drawing.Color.White
        Me.txtSMTPUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSMTPUser.Location = New System.Drawing.Point(92, 102)
        Me.txtSMTPUser.Name = "txtSMTPUser"
        Me.txtSMTPUser.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtSMTPUser.OutBackColor = System.Drawing.Color.White
        Me.txtSMTPUser.Size = New System.Drawing.Size(273, 22)
        Me.txtSMTPUser.TabIndex = 5
        '
        'frmOptionSMTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 192)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionSMTP"
        Me.Text = "メール送信の設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSMTPServer As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPort As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPass As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPUser As WakoTextBoxEx.WakoTextBoxEx
End Class
