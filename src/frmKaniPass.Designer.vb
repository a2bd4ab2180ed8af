<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKaniPass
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUserNumber = New System.Windows.Forms.TextBox()
        Me.lblHP = New System.Windows.Forms.Label()
        Me.lblRestDay = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPassword = New WakoTextBoxEx.WakoTextBoxEx()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.cmdTrial = New System.Windows.Forms.Button()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ユーザー番号を下記のホームページでお知らせいただき、解除パスワードを入手して下さい。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ユーザー番号："
        '
        'txtUserNumber
        '
        Me.txtUserNumber.ReadOnly = True
        Me.txtUserNumber.Location = New System.Drawing.Point(130, 42)
        Me.txtUserNumber.Name = "txtUserNumber"
        Me.txtUserNumber.Size = New System.Drawing.Size(250, 22)
        Me.txtUserNumber.TabIndex = 2
        '
        'lblHP
        '
        Me.lblHP.AutoSize = True
        Me.lblHP.Location = New System.Drawing.Point(12, 78)
        Me.lblHP.Name = "lblHP"
        Me.lblHP.TabIndex = 3
        Me.lblHP.Text = ""
        '
        'lblRestDay
        '
        Me.lblRestDay.AutoSize = True
        Me.lblRestDay.Location = New System.Drawing.Point(12, 111)
        Me.lblRestDay.Name = "lblRestDay"
        Me.lblRestDay.TabIndex = 4
        Me.lblRestDay.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "解除パスワード："
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.White
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPassword.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPassword.OutBackColor = System.Drawing.Color.White
        Me.txtPassword.Location = New System.Drawing.Point(130, 144)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(250, 22)
        Me.txtPassword.TabIndex = 6
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(12, 190)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(150, 44)
        Me.cmdRegister.TabIndex = 7
        Me.cmdRegister.Text = "登録(&R)"
        Me.cmdRegister.UseVisualStyleBackColor = True
        '
        'cmdTrial
        '
        Me.cmdTrial.Location = New System.Drawing.Point(180, 190)
        Me.cmdTrial.Name = "cmdTrial"
        Me.cmdTrial.Size = New System.Drawing.Size(150, 44)
        Me.cmdTrial.TabIndex = 8
        Me.cmdTrial.Text = "試用(&T)"
        Me.cmdTrial.UseVisualStyleBackColor = True
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(348, 190)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(150, 44)
        Me.cmdEnd.TabIndex = 9
        Me.cmdEnd.Text = "終了(&X)"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'frmKaniPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 250)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.cmdTrial)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblRestDay)
        Me.Controls.Add(Me.lblHP)
        Me.Controls.Add(Me.txtUserNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.cmdEnd
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKaniPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ライセンス"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUserNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblHP As System.Windows.Forms.Label
    Friend WithEvents lblRestDay As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents cmdTrial As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
End Class
