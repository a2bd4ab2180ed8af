<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolORCA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolSMTP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDayMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtYDay = New GarrolioDateTimePicker.GarrolioDateTimePicker()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmbNaiyo = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbKa = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTime2 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTime1 = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.cmbDoctor = New GarrolioCombBoxEx.GarrolioComboBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdSendSample = New System.Windows.Forms.Button()
        Me.cmdSendPerson = New System.Windows.Forms.Button()
        Me.cmdSendAll = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtHed = New GarrolioTextBoxEx.GarrolioTextBoxEx()
        Me.cmdDoc8 = New System.Windows.Forms.Button()
        Me.cmdDoc7 = New System.Windows.Forms.Button()
        Me.cmdDoc6 = New System.Windows.Forms.Button()
        Me.cmdDoc5 = New System.Windows.Forms.Button()
        Me.cmdDoc4 = New System.Windows.Forms.Button()
        Me.cmdDoc3 = New System.Windows.Forms.Button()
        Me.cmdDoc2 = New System.Windows.Forms.Button()
        Me.cmdDoc1 = New System.Windows.Forms.Button()
        Me.txtDoc = New GarrolioTextBoxEx.GarrolioTextBoxEx
        Me.txtComment = New GarrolioTextBoxEx.GarrolioTextBoxEx
        Me.Label7 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTool, Me.mnuDay, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(742, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileEnd})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(85, 22)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileEnd
        '
        Me.mnuFileEnd.Name = "mnuFileEnd"
        Me.mnuFileEnd.Size = New System.Drawing.Size(118, 22)
        Me.mnuFileEnd.Text = "終了(&X)"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolORCA, Me.ToolStripMenuItem1, Me.mnuToolOption, Me.ToolStripMenuItem3, Me.mnuToolSMTP})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Size = New System.Drawing.Size(74, 22)
        Me.mnuTool.Text = "ツール(&T)"
        '
        'mnuToolORCA
        '
        Me.mnuToolORCA.Name = "mnuToolORCA"
        Me.mnuToolORCA.Size = New System.Drawing.Size(180, 22)
        Me.mnuToolORCA.Text = "ORCA設定(&S)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'mnuToolOption
        '
        Me.mnuToolOption.Name = "mnuToolOption"
        Me.mnuToolOption.Size = New System.Drawing.Size(180, 22)
        Me.mnuToolOption.Text = "オプション(&O)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(177, 6)
        '
        'mnuToolSMTP
        '
        Me.mnuToolSMTP.Name = "mnuToolSMTP"
        Me.mnuToolSMTP.Size = New System.Drawing.Size(180, 22)
        Me.mnuToolSMTP.Text = "メール送信設定(&M)"
        '
        'mnuDay
        '
        Me.mnuDay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDayMail})
        Me.mnuDay.Name = "mnuDay"
        Me.mnuDay.Size = New System.Drawing.Size(87, 22)
        Me.mnuDay.Text = "日常業務(&D)"
        '
        'mnuDayMail
        '
        Me.mnuDayMail.Name = "mnuDayMail"
        Me.mnuDayMail.Size = New System.Drawing.Size(202, 22)
        Me.mnuDayMail.Text = "注意喚起メール送信(&S)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpManual, Me.ToolStripMenuItem2, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(75, 22)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpManual
        '
        Me.mnuHelpManual.Name = "mnuHelpManual"
        Me.mnuHelpManual.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpManual.Text = "オンラインマニュアル(&M)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(213, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(216, 22)
        Me.mnuHelpAbout.Text = "バージョン情報(&A)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvData, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(742, 542)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtComment)
        Me.GroupBox1.Controls.Add(Me.txtYDay)
        Me.GroupBox1.Controls.Add(Me.cmdSearch)
        Me.GroupBox1.Controls.Add(Me.cmbNaiyo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbKa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtTime2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTime1)
        Me.GroupBox1.Controls.Add(Me.cmbDoctor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 101)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索条件"
        '
        'txtYDay
        '
        Me.txtYDay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtYDay.Location = New System.Drawing.Point(76, 21)
        Me.txtYDay.Name = "txtYDay"
        Me.txtYDay.Size = New System.Drawing.Size(138, 22)
        Me.txtYDay.TabIndex = 1
        Me.txtYDay.Value = New Date(2014, 11, 28, 14, 36, 0, 341)
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(524, 57)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(86, 40)
        Me.cmdSearch.TabIndex = 12
        Me.cmdSearch.Text = "検索(&S)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmbNaiyo
        '
        Me.cmbNaiyo.BackColor = System.Drawing.Color.White
        Me.cmbNaiyo.FormattingEnabled = True
        Me.cmbNaiyo.Location = New System.Drawing.Point(76, 77)
        Me.cmbNaiyo.Name = "cmbNaiyo"
        Me.cmbNaiyo.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbNaiyo.OutBackColor = System.Drawing.Color.White
        Me.cmbNaiyo.Size = New System.Drawing.Size(151, 23)
        Me.cmbNaiyo.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(25, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "内容"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKa
        '
        Me.cmbKa.BackColor = System.Drawing.Color.White
        Me.cmbKa.FormattingEnabled = True
        Me.cmbKa.Location = New System.Drawing.Point(76, 47)
        Me.cmbKa.Name = "cmbKa"
        Me.cmbKa.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbKa.OutBackColor = System.Drawing.Color.White
        Me.cmbKa.Size = New System.Drawing.Size(151, 23)
        Me.cmbKa.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "診療科"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(428, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "例) 11:00"
        '
        'txtTime2
        '
        Me.txtTime2.BackColor = System.Drawing.Color.White
        Me.txtTime2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTime2.Location = New System.Drawing.Point(343, 20)
        Me.txtTime2.Name = "txtTime2"
        Me.txtTime2.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTime2.OutBackColor = System.Drawing.Color.White
        Me.txtTime2.Size = New System.Drawing.Size(77, 22)
        Me.txtTime2.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(315, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "～"
        '
        'txtTime1
        '
        Me.txtTime1.BackColor = System.Drawing.Color.White
        Me.txtTime1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTime1.Location = New System.Drawing.Point(232, 21)
        Me.txtTime1.Name = "txtTime1"
        Me.txtTime1.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTime1.OutBackColor = System.Drawing.Color.White
        Me.txtTime1.Size = New System.Drawing.Size(77, 22)
        Me.txtTime1.TabIndex = 2
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(288, 49)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.cmbDoctor.OutBackColor = System.Drawing.Color.White
        Me.cmbDoctor.Size = New System.Drawing.Size(188, 23)
        Me.cmbDoctor.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(246, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "医師"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "予約日"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdEnd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(625, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 102)
        Me.Panel1.TabIndex = 1
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(3, 12)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(108, 40)
        Me.cmdEnd.TabIndex = 0
        Me.cmdEnd.Text = "終了(&X)"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(3, 234)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 21
        Me.dgvData.Size = New System.Drawing.Size(616, 305)
        Me.dgvData.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdSendSample)
        Me.Panel2.Controls.Add(Me.cmdSendPerson)
        Me.Panel2.Controls.Add(Me.cmdSendAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(625, 234)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(114, 305)
        Me.Panel2.TabIndex = 3
        '
        'cmdSendSample
        '
        Me.cmdSendSample.Location = New System.Drawing.Point(3, 132)
        Me.cmdSendSample.Name = "cmdSendSample"
        Me.cmdSendSample.Size = New System.Drawing.Size(108, 40)
        Me.cmdSendSample.TabIndex = 3
        Me.cmdSendSample.Text = "ｻﾝﾌﾟﾙ送信(&V)"
        Me.cmdSendSample.UseVisualStyleBackColor = True
        '
        'cmdSendPerson
        '
        Me.cmdSendPerson.Location = New System.Drawing.Point(3, 59)
        Me.cmdSendPerson.Name = "cmdSendPerson"
        Me.cmdSendPerson.Size = New System.Drawing.Size(108, 40)
        Me.cmdSendPerson.TabIndex = 2
        Me.cmdSendPerson.Text = "指定送信(&R)"
        Me.cmdSendPerson.UseVisualStyleBackColor = True
        '
        'cmdSendAll
        '
        Me.cmdSendAll.Location = New System.Drawing.Point(3, 13)
        Me.cmdSendAll.Name = "cmdSendAll"
        Me.cmdSendAll.Size = New System.Drawing.Size(108, 40)
        Me.cmdSendAll.TabIndex = 1
        Me.cmdSendAll.Text = "一斉送信(&A)"
        Me.cmdSendAll.UseVisualStyleBackColor = True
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
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(616, 117)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "送信内容"
        '
        'txtHed
        '
        Me.txtHed.BackColor = System.Drawing.Color.White
        Me.txtHed.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHed.Location = New System.Drawing.Point(10, 41)
        Me.txtHed.Name = "txtHed"
        Me.txtHed.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHed.OutBackColor = System.Drawing.Color.White
        Me.txtHed.Size = New System.Drawing.Size(327, 22)
        Me.txtHed.TabIndex = 9
        '
        'cmdDoc8
        '
        Me.cmdDoc8.Location = New System.Drawing.Point(524, 8)
        Me.cmdDoc8.Name = "cmdDoc8"
        Me.cmdDoc8.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc8.TabIndex = 8
        Me.cmdDoc8.Text = "文例８"
        Me.cmdDoc8.UseVisualStyleBackColor = True
        '
        'cmdDoc7
        '
        Me.cmdDoc7.Location = New System.Drawing.Point(460, 8)
        Me.cmdDoc7.Name = "cmdDoc7"
        Me.cmdDoc7.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc7.TabIndex = 7
        Me.cmdDoc7.Text = "文例７"
        Me.cmdDoc7.UseVisualStyleBackColor = True
        '
        'cmdDoc6
        '
        Me.cmdDoc6.Location = New System.Drawing.Point(396, 8)
        Me.cmdDoc6.Name = "cmdDoc6"
        Me.cmdDoc6.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc6.TabIndex = 6
        Me.cmdDoc6.Text = "文例６"
        Me.cmdDoc6.UseVisualStyleBackColor = True
        '
        'cmdDoc5
        '
        Me.cmdDoc5.Location = New System.Drawing.Point(332, 8)
        Me.cmdDoc5.Name = "cmdDoc5"
        Me.cmdDoc5.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc5.TabIndex = 5
        Me.cmdDoc5.Text = "文例５"
        Me.cmdDoc5.UseVisualStyleBackColor = True
        '
        'cmdDoc4
        '
        Me.cmdDoc4.Location = New System.Drawing.Point(268, 8)
        Me.cmdDoc4.Name = "cmdDoc4"
        Me.cmdDoc4.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc4.TabIndex = 4
        Me.cmdDoc4.Text = "文例４"
        Me.cmdDoc4.UseVisualStyleBackColor = True
        '
        'cmdDoc3
        '
        Me.cmdDoc3.Location = New System.Drawing.Point(204, 8)
        Me.cmdDoc3.Name = "cmdDoc3"
        Me.cmdDoc3.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc3.TabIndex = 3
        Me.cmdDoc3.Text = "文例３"
        Me.cmdDoc3.UseVisualStyleBackColor = True
        '
        'cmdDoc2
        '
        Me.cmdDoc2.Location = New System.Drawing.Point(140, 8)
        Me.cmdDoc2.Name = "cmdDoc2"
        Me.cmdDoc2.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc2.TabIndex = 2
        Me.cmdDoc2.Text = "文例２"
        Me.cmdDoc2.UseVisualStyleBackColor = True
        '
        'cmdDoc1
        '
        Me.cmdDoc1.Location = New System.Drawing.Point(76, 8)
        Me.cmdDoc1.Name = "cmdDoc1"
        Me.cmdDoc1.Size = New System.Drawing.Size(58, 26)
        Me.cmdDoc1.TabIndex = 1
        Me.cmdDoc1.Text = "文例１"
        Me.cmdDoc1.UseVisualStyleBackColor = True
        '
        'txtDoc
        '
        Me.txtDoc.BackColor = System.Drawing.Color.White
        Me.txtDoc.Location = New System.Drawing.Point(9, 69)
        Me.txtDoc.Multiline = True
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDoc.OutBackColor = System.Drawing.Color.White
        Me.txtDoc.Size = New System.Drawing.Size(328, 42)
        Me.txtDoc.TabIndex = 0
        '
        'txtComment
        '
        Me.txtComment.BackColor = System.Drawing.Color.White
        Me.txtComment.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtComment.Location = New System.Drawing.Point(288, 75)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtComment.OutBackColor = System.Drawing.Color.White
        Me.txtComment.Size = New System.Drawing.Size(230, 22)
        Me.txtComment.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(238, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "ｺﾒﾝﾄ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 568)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.Text = "ORCA　予約メール送信"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolORCA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdSendPerson As System.Windows.Forms.Button
    Friend WithEvents cmdSendAll As System.Windows.Forms.Button
    Friend WithEvents cmbDoctor As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNaiyo As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbKa As GarrolioCombBoxEx.GarrolioComboBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTime2 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTime1 As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDoc8 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc7 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc6 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc5 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc4 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc3 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc2 As System.Windows.Forms.Button
    Friend WithEvents cmdDoc1 As System.Windows.Forms.Button
    Friend WithEvents txtDoc As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents txtYDay As GarrolioDateTimePicker.GarrolioDateTimePicker
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolSMTP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtHed As GarrolioTextBoxEx.GarrolioTextBoxEx
    Friend WithEvents cmdSendSample As System.Windows.Forms.Button
    Friend WithEvents mnuDay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDayMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtComment As GarrolioTextBoxEx.GarrolioTextBoxEx

End Class
