' Lets staff search one day's ORCA appointments, show them in a grid and e-mail the listed
' patients from an editable template. frmMain_Load runs a startup dialog, reads settings, opens
' two shared Npgsql connections, builds the 25-column grid and fills the department, doctor and
' appointment-type filter lists. cmdSearch_Click checks the time filter, then Set_Data builds the
' SQL, reads the shared NpgsqlDataRdr and merges rows for the same appointment into one grid row.
' The send buttons read cells by fixed column index, fill the template through Set_MailData, then
' call Send_Mail2 and Log_Write. strSearchDay carries the searched date from Set_Data to
' Set_MailData.
Imports Npgsql
Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' Set only by Set_Data and used by Set_MailData for the ＊１ placeholder, so it stays empty
    ''' until the first search.
    ''' </summary>
    Dim strSearchDay As String = ""     '検索した予約日（メールの＊１）

    '文例設定
    Private Sub cmdDoc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc1.Click

        ' Each of the eight template buttons copies body slot n and subject slot n into the
        ' editors; frmMain_Load enables a button only when its body slot is non-empty.
        txtDoc.Text = strDoc(1)
        txtHed.Text = strHed(1)
    End Sub
    Private Sub cmdDoc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc2.Click

        txtDoc.Text = strDoc(2)
        txtHed.Text = strHed(2)
    End Sub
    Private Sub cmdDoc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc3.Click

        txtDoc.Text = strDoc(3)
        txtHed.Text = strHed(3)
    End Sub
    Private Sub cmdDoc4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc4.Click

        txtDoc.Text = strDoc(4)
        txtHed.Text = strHed(4)
    End Sub
    Private Sub cmdDoc5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc5.Click

        txtDoc.Text = strDoc(5)
        txtHed.Text = strHed(5)
    End Sub
    Private Sub cmdDoc6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc6.Click

        txtDoc.Text = strDoc(6)
        txtHed.Text = strHed(6)
    End Sub
    Private Sub cmdDoc7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc7.Click

        txtDoc.Text = strDoc(7)
        txtHed.Text = strHed(7)
    End Sub
    Private Sub cmdDoc8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc8.Click

        txtDoc.Text = strDoc(8)
        txtHed.Text = strHed(8)
    End Sub


    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click

        ' Closing the main form ends the application; mnuFileEnd_Click does the same.
        Me.Close()

    End Sub

    '検索
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' Set_Data's return value is not checked here; Set_Data reports its own errors in a
        ' message box.
        Dim intRtn As Integer

        ' Both time boxes empty means no time filter and the search runs at once. Both filled
        ' means each must parse as a time on the chosen day. Exactly one filled is rejected,
        ' because Set_Data reads txtTime2 whenever txtTime1 is set.
        If txtTime1.Text.Length = 0 AndAlso txtTime2.Text.Length = 0 Then
        ElseIf txtTime1.Text.Length > 0 AndAlso txtTime2.Text.Length > 0 Then
            If IsDate(txtYDay.Value & " " & txtTime1.Text) = True AndAlso IsDate(txtYDay.Value & " " & txtTime2.Text) = True Then
            Else
                MessageBox.Show("予約時間の指定が誤りです。時間の形式が違います。", "時間指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            MessageBox.Show("予約時間の指定が誤りです。開始と終了の両方を指定して下さい。", "時間指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '検索結果をセット
        intRtn = Set_Data()

    End Sub

    Private Sub cmdSendAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendAll.Click

        ' Each send handler identifies the patient by grid column index: 3 is the patient number,
        ' 4 the name and 12 the e-mail address, matching the column order that Set_Grid creates.
        Dim intRtn, intPt, intEnd As Integer
        Dim strFrom As String
        Dim strBcc As String = ""
        Dim strCc As String = ""
        Dim strKaName As String = ""
        Dim strPtNum As String = ""
        Dim strTo As String
        Dim strHed As String
        Dim strBody As String
        Dim strEvent As String
        Dim dgvP As DataGridView

        ' Sending needs a search result and a template body; the subject may be empty.
        If dgvData.Rows.Count = 0 Then
            Exit Sub
        End If
        If txtDoc.Text.Length = 0 Then
            MessageBox.Show("送信文を選択して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("表示されているデータにメールを送信しますか？", "送信確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Each row is sent on its own, so each patient receives a body filled with that row's
        ' time, department, doctor and content.
        dgvP = dgvData
        intEnd = dgvP.Rows.Count - 1
        For intPt = 0 To intEnd
            strTo = dgvP.Rows(intPt).Cells(12).Value.ToString
            ' A patient with no e-mail address is passed over.
            If strTo.Length = 0 Then Continue For
            strPtNum = dgvP.Rows(intPt).Cells(3).Value
            strKaName = dgvP.Rows(intPt).Cells(4).Value
            ' CC and BCC stay empty for bulk sends, unlike the single and sample sends, which use
            ' strMailCC and strMailBCC.
            strFrom = strMailFrom
            strHed = txtHed.Text
            ' The subject is the same for every row; only the body differs from row to row.
            strBody = Set_MailData(intPt)
            'メール送信
            intRtn = Send_Mail2(strFrom, strTo, strCc, strBcc, strHed, strBody)
            strEvent = "一括メール送信"
            ' A log entry is written for every row mailed, whatever Send_Mail2 returned.
            intRtn = Log_Write(strEvent, "患者番号：" & strPtNum & " " & strKaName & "(" & strTo & ")宛てに、件名：" & strHed & "本文：" & strBody)
        Next
        ' Only the local reference is cleared; the grid itself is untouched.
        dgvP = Nothing

    End Sub

    Private Sub cmdSendPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendPerson.Click

        Dim intRtn, intPt As Integer
        Dim strFrom As String
        Dim strBcc As String = ""
        Dim strCc As String = ""
        Dim strPtNum As String = ""
        Dim strKaName As String = ""
        Dim strTo As String
        Dim strHed As String
        Dim strBody As String
        Dim strEvent As String
        Dim dgvP As DataGridView
        Dim pt As Point

        If dgvData.Rows.Count = 0 Then
            Exit Sub
        End If
        If txtDoc.Text.Length = 0 Then
            MessageBox.Show("送信文を選択して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'データグリッドのカレントセル行をｲﾝﾃﾞｯｸｽ取得
        dgvP = dgvData
        ' The row of the current cell is the patient mailed, and its Y is used as the grid row
        ' index.
        pt = dgvP.CurrentCellAddress
        intPt = pt.Y
        strTo = dgvP.Rows(intPt).Cells(12).Value.ToString
        strPtNum = dgvP.Rows(intPt).Cells(3).Value
        strKaName = dgvP.Rows(intPt).Cells(4).Value
        dgvP = Nothing
        ' The confirmation names the patient taken from the current row, so the user can check it
        ' before anything is sent.
        If MessageBox.Show("患者番号：" & strPtNum & " " & strKaName & "にメールを送信しますか？", "送信確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        strFrom = strMailFrom
        strCc = strMailCC
        strBcc = strMailBCC
        strHed = txtHed.Text
        ' The same row index goes to Set_MailData, so the body describes the appointment of the
        ' confirmed patient.
        strBody = Set_MailData(intPt)

        'メール送信
        intRtn = Send_Mail2(strFrom, strTo, strCc, strBcc, strHed, strBody)
        strEvent = "単独メール送信"
        intRtn = Log_Write(strEvent, "患者番号：" & strPtNum & " " & strKaName & "(" & strTo & ")宛てに、件名：" & strHed & "本文：" & strBody)

    End Sub

    Private Sub cmdSendSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSample.Click

        Dim intRtn, intPt As Integer
        Dim strFrom As String
        Dim strBcc As String = ""
        Dim strCc As String = ""
        Dim strPtNum As String = ""
        Dim strKaName As String = ""
        Dim strTo As String
        Dim strHed As String
        Dim strBody As String
        Dim strEvent As String
        Dim dgvP As DataGridView
        Dim pt As Point
        ' These hold the global SMTP settings so they can be put back after the sample send, which
        ' runs on its own server settings.
        Dim strBakSMTPHost As String = ""
        Dim intBakSMTPPort As Integer = 0
        Dim strBakSMTPUser As String = ""
        Dim strBakSMTPPass As String = ""


        'SAMPLEのメール送信設定は別に

        strBakSMTPHost = strSMTPHost
        intBakSMTPPort = intSMTPPort
        strBakSMTPUser = strSMTPUser
        strBakSMTPPass = strSMTPPass
        ' Send_Mail2 takes no server parameters, so the sample server is set in the shared SMTP
        ' variables for the length of this call.
        strSMTPHost = "smtp.sample.example"
        intSMTPPort = 587
        strSMTPUser = "sample@sample.example"
        strSMTPPass = "YOUR_SMTP_PASSWORD"

        ' Every Exit Sub inside this Try still runs the Finally block, so the early returns below
        ' also restore the user's SMTP settings.
        Try
            If dgvData.Rows.Count = 0 Then
                Exit Sub
            End If
            If txtDoc.Text.Length = 0 Then
                MessageBox.Show("送信文を選択して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'データグリッドのカレントセル行をｲﾝﾃﾞｯｸｽ取得
            dgvP = dgvData
            pt = dgvP.CurrentCellAddress
            intPt = pt.Y
            strTo = dgvP.Rows(intPt).Cells(12).Value.ToString
            strPtNum = dgvP.Rows(intPt).Cells(3).Value
            strKaName = dgvP.Rows(intPt).Cells(4).Value
            dgvP = Nothing
            If MessageBox.Show("患者番号：" & strPtNum & " " & strKaName & "にメールを送信しますか？", "送信確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            strFrom = strMailFrom
            strCc = strMailCC
            strBcc = strMailBCC
            strHed = txtHed.Text
            strBody = Set_MailData(intPt)

            'メール送信
            intRtn = Send_Mail2(strFrom, strTo, strCc, strBcc, strHed, strBody)
            strEvent = "SAMPLEメール送信"
            intRtn = Log_Write(strEvent, "患者番号：" & strPtNum & " " & strKaName & "(" & strTo & ")宛てに、件名：" & strHed & "本文：" & strBody)

        Finally
            ' The backups were taken before the Try, so the restore always has the earlier values
            ' even when a send throws.
            strSMTPHost = strBakSMTPHost
            intSMTPPort = intBakSMTPPort
            strSMTPUser = strBakSMTPUser
            strSMTPPass = strBakSMTPPass
        End Try

    End Sub

    ''' <summary>
    ''' Steps run in a fixed order. Startup dialog and license state come first, then settings, then
    ''' the ORCA connection check, then the database connections. The grid and filter lists follow,
    ''' and template buttons come last.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    
        Dim intRtn As Integer
        Dim strCommandLine As String
        Dim fk As frmKaniPass


        ' An exception at any step skips every later step. For example, if a connection fails to
        ' open, the grid columns are not created and the template buttons keep their designer
        ' state.
        Try

            ' These globals are assigned before the dialog below is shown.
            intFreeDay = 30
            strProductID1 = "YM5"
            strProductID2 = "EW"
            intPassHoushiki = 1
            strMemberHP = "http://www.vendor.example/pass/member_orca_yoyaku_mail.htm"
            fk = New frmKaniPass
            fk.ShowInTaskbar = False
            ' ShowDialog keeps the form alive after it closes, so Dispose is called explicitly;
            ' the other menu dialogs follow the same pattern.
            fk.ShowDialog(Me)
            fk.Dispose()
            strCommandLine = Get_CommandLine()
#If DEBUG Then
            ' Debug builds only: one specific command-line argument sets intUserComplet to 1, so
            ' the checks below pass without the dialog's result.
            If strCommandLine.Length > 0 AndAlso strCommandLine.Trim = "Debug55" Then
                intUserComplet = 1
            End If
#End If
            ' -1 ends the program at once through End. 0 keeps it running with a suffix on the
            ' title bar, and only in that state is the sample-send button shown.
            If intUserComplet = -1 Then
                End
            End If
            If intUserComplet = 0 Then
                Me.Text = Me.Text & " - 試用中"
            End If
            cmdSendSample.Visible = (intUserComplet = 0)

            ' The search date starts at today's date, so a search without changing the picker
            ' finds today's appointments.
            txtYDay.Value = Date.Today

            '起動時にシステムデータチェックしておく
            intRtn = Get_Sys()

            'SMTP設定取得
            intRtn = Get_Sys_SMTP()

            'ORCA設定取得
            intRtn = Get_Sys_ORCA2()

            'メニュー制御
            mnuHelpManual.Enabled = File.Exists(Get_AppPath2() & "\manual.pdf")

            '注意喚起メール
            mnuDayMail.Enabled = (strCautionMail = "1")

            'ORCA設定されていない時は設定画面表示
            If strORCAIPAddress.Length = 0 Then
                ' With no ORCA address set, the settings dialog opens before the connection string
                ' is built, so the string is created from what the user enters.
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmORCASetting2_2.ShowDialog(Me)
            End If

            'データベース開く    
            strNpgsqlConnection = Create_Connection_Npgsql2()
            ' Both connections and both commands come from the same connection string and stay
            ' open in shared variables for the form's lifetime.
            NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
            NpgsqlConn2 = New NpgsqlConnection(strNpgsqlConnection)
            NpgsqlCmd = New NpgsqlCommand
            NpgsqlCmd2 = New NpgsqlCommand

            ' The grid and lookup calls below come after these opens.
            NpgsqlConn.Open()
            NpgsqlConn2.Open()

            'グリッド制御
            intRtn = Set_Grid()
            'ORCA診療科テーブル
            intRtn = Set_Ka()
            'ORCA医師テーブル
            intRtn = Set_Doctor()
            'ORCA予約詳細テーブル
            intRtn = Set_Yoyaku_Detail()
            'ORCA予約内容マスター
            intORCAYoyakuNaiyoCount = ORCA_Get_Yoyaku_Naiyo()
            'ORCA予約連絡確認マスター
            intORCAYoyakuRenrakuCount = ORCA_Get_Yoyaku_Renraku()



            ' A template button is usable only when its body slot holds text, so an empty slot can
            ' never load an empty template.
            cmdDoc1.Enabled = strDoc(1).Length > 0
            cmdDoc2.Enabled = strDoc(2).Length > 0
            cmdDoc3.Enabled = strDoc(3).Length > 0
            cmdDoc4.Enabled = strDoc(4).Length > 0
            cmdDoc5.Enabled = strDoc(5).Length > 0
            cmdDoc6.Enabled = strDoc(6).Length > 0
            cmdDoc7.Enabled = strDoc(7).Length > 0
            cmdDoc8.Enabled = strDoc(8).Length > 0


        Catch ex As Exception

            ' The phrase anywhere in the message, at its start too, means the connection failed.
            If ex.Message.IndexOf("接続の確立に失敗") >= 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' NpgsqlConnOpen is set to False only for this connection failure; any other error
                ' shows just its message.
                NpgsqlConnOpen = False
            Else
                MessageBox.Show(ex.Message(), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try

    End Sub

    '注意喚起メール送信
    Private Sub mnuDayMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDayMail.Click

        ' Shown only when mnuDayMail was enabled at load, that is when strCautionMail is "1".
        Dim fm As New frmCautionMail

        fm.ShowInTaskbar = False
        fm.ShowDialog(Me)
        fm.Dispose()

    End Sub
    'ファイル終了
    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click

        Me.Close()

    End Sub

    'バージョン情報
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim fa As New frmAbout2

        fa.ShowInTaskbar = False
        fa.ShowDialog(Me)
        fa.Dispose()

    End Sub
    'ヘルプマニュアル
    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click

        ' Process.Start with a file path opens the PDF in the program associated with .pdf. The
        ' menu item was enabled at load only if this file existed then.
        System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")

    End Sub

    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        ' The option, ORCA and SMTP dialogs are modal and owned by this form, and each is disposed
        ' after it closes.
        Dim fo As New frmOption

        fo.ShowInTaskbar = False
        fo.ShowDialog(Me)
        fo.Dispose()


    End Sub

    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click

        Dim fo As New frmORCASetting2_2

        fo.ShowInTaskbar = False
        fo.ShowDialog(Me)
        fo.Dispose()

    End Sub

    Private Sub mnuToolSMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolSMTP.Click

        Dim fo As New frmOptionSMTP

        fo.ShowInTaskbar = False
        fo.ShowDialog(Me)
        fo.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for one day. Filter clauses are built from the form controls, the SQL is
    ''' run, and the shared reader's rows are turned into grid rows. Reader rows with the same
    ''' appointment key collapse into one grid row that holds up to six comments.
    ''' </summary>
    Private Function Set_Data() As Integer

        Dim intRtn As Integer
        Dim intPt2 As Integer = 0
        Dim intPt4 As Integer = 0
        Dim strYTime As String
        Dim strYDay, strSQL, strSQL2() As String
        Dim strStartD As String
        Dim intRow As Integer = 0
        Dim strYYKID As String
        Dim intCount As Integer = 0
        Dim dgvP As DataGridView

        strYTime = ""
        strYDay = ""
        strYYKID = ""

        ' Slashes are removed from the picker's text so it can be compared with the yykymd string
        ' in the WHERE clause.
        strYDay = txtYDay.Text.Replace("/", "")
        strSearchDay = txtYDay.Text

        '時間指定
        strStartD = ""
        strSQL = ""
        strSQL2 = Nothing
        If txtTime1.Text.Length > 0 Then
            ' "11:00" (or any form the date check in cmdSearch_Click accepts, such as "11時00分")
            ' becomes 1100 and is compared with the numeric yyktime. txtTime2 is parsed only when
            ' txtTime1 is set, so this depends on cmdSearch_Click requiring both times or neither.
            strStartD = " AND yyktime>=" & Integer.Parse(CDate(txtYDay.Value & " " & txtTime1.Text).ToString("HHmm")) & " AND yyktime<=" & Integer.Parse(CDate(txtYDay.Value & " " & txtTime2.Text).ToString("HHmm"))
        End If
        '診療科
        If cmbKa.Text.Length > 0 Then
            ' Department entries are built by Set_Ka as code-name, so the first two characters of
            ' the selected text are used as the department code.
            strSQL = " AND tbl_yyk.sryka='" & cmbKa.Text.Substring(0, 2).Replace("'", "''") & "'"
        End If
        '医師
        If cmbDoctor.Text.Length > 0 Then
            ' Doctor entries are code-name, so the part before the first hyphen is the doctor
            ' code.
            strSQL2 = cmbDoctor.Text.Split("-")
            strSQL = strSQL & " AND tbl_yyk.drcd='" & strSQL2(0).Replace("'", "''") & "'"
        End If
        'ORCA予約内容
        If cmbNaiyo.Text.Length > 0 Then
            strSQL2 = cmbNaiyo.Text.Split("-")
            ' Appointment-type entries come from Set_Yoyaku_Detail in the same code-name form and
            ' are split the same way.
            strSQL = strSQL & " AND yykkbn='" & strSQL2(0).Replace("'", "''") & "'"
        End If
        If txtComment.Text.Length > 0 Then
            ' The comment filter is a substring match: trimmed text between % wildcards, with
            ' single quotes doubled inside the literal.
            strSQL = strSQL & " AND comment LIKE '%" & txtComment.Text.Trim.Replace("'", "''") & "%'"
        End If


        'SQL文----------------------------------------------------------
        Try
            ' The LEFT JOIN keeps appointments that have no comment rows. Their comment columns
            ' come back null, which ToString turns into empty text. The ORDER BY groups an
            ' appointment's comment rows together in rennum order.
            strSQL = "SELECT tbl_ptnum.ptnum, tbl_ptinf.kananame, tbl_ptinf.name, tbl_ptinf.sex, tbl_ptinf.birthday, tbl_ptinf.home_tel1, tbl_ptinf.keitai_tel, tbl_yyk.*, tbl_yykcom.rennum,tbl_yykcom.comment, tbl_ptinf.email FROM ((tbl_ptnum INNER JOIN tbl_ptinf ON tbl_ptnum.ptid = tbl_ptinf.ptid) INNER JOIN tbl_yyk ON tbl_ptinf.ptid = tbl_yyk.ptid) LEFT JOIN tbl_yykcom ON (tbl_yyk.yykid = tbl_yykcom.yykid) AND (tbl_yyk.keyyyktime = tbl_yykcom.keyyyktime) AND (tbl_yyk.yykymd = tbl_yykcom.yykymd) AND (tbl_yyk.drcd = tbl_yykcom.drcd) AND (tbl_yyk.srynaiyo = tbl_yykcom.srynaiyo) AND (tbl_yyk.hospnum = tbl_yykcom.hospnum) where tbl_yyk.yykymd='" & strYDay & "'" & strStartD & strSQL & " ORDER BY tbl_yyk.yyktime,tbl_yyk.sryka,tbl_yyk.drcd,tbl_yykcom.rennum"

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            dgvP = dgvData
            dgvP.Visible = False
            ' Rows are removed one at a time from index 0, as many times as the count read before
            ' the loop. The grid is hidden meanwhile so it does not redraw on each removal.
            If dgvP.Rows.Count > 0 Then
                For intCount = 1 To dgvP.Rows.Count
                    dgvP.Rows.RemoveAt(0)
                Next
            End If
            dgvP.Visible = True
            dgvP = Nothing

            ' The results are read afterwards from the shared NpgsqlDataRdr, not from a return
            ' value.
            intRtn = Execute_QueryNpgSQL(strSQL, 1)

            ' With no rows the grid simply stays empty, and strSearchDay has already been set to
            ' the searched day.
            If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows Then

                strYYKID = ""
                '最初のaddrowの時の行をカウントする
                intRow = -1

                intPt2 = 0
                dgvP = dgvData
                dgvP.Visible = False
                Do While NpgsqlDataRdr.Read

                    ' The key joins patient number, date, time, department and doctor code. A
                    ' reader row whose key matches the previous row adds a comment to the current
                    ' grid row instead of creating a new one.
                    If strYYKID = NpgsqlDataRdr.Item("ptnum").ToString.Trim _
                        & NpgsqlDataRdr.Item("yykymd").ToString.Trim _
                        & NpgsqlDataRdr.Item("yyktime").ToString _
                        & NpgsqlDataRdr.Item("sryka").ToString _
                        & NpgsqlDataRdr.Item("drcd").ToString Then
                        '連絡確認２～６の時は連絡のみ表示
                        intPt4 = intPt4 + 1
                        ' intPt4 counts rows for the current key. Row 1 fills memo column 11, rows
                        ' 2 to 6 fill columns 18 to 22, and a seventh or later row is dropped. For
                        ' example, three comment rows for one appointment fill columns 11, 18 and
                        ' 19.
                        If intPt4 = 2 Then
                            dgvP.Rows(intRow).Cells(18).Value = NpgsqlDataRdr.Item("comment").ToString.Trim
                        ElseIf intPt4 = 3 Then
                            dgvP.Rows(intRow).Cells(19).Value = NpgsqlDataRdr.Item("comment").ToString.Trim
                        ElseIf intPt4 = 4 Then
                            dgvP.Rows(intRow).Cells(20).Value = NpgsqlDataRdr.Item("comment").ToString.Trim
                        ElseIf intPt4 = 5 Then
                            dgvP.Rows(intRow).Cells(21).Value = NpgsqlDataRdr.Item("comment").ToString.Trim
                        ElseIf intPt4 = 6 Then
                            dgvP.Rows(intRow).Cells(22).Value = NpgsqlDataRdr.Item("comment").ToString.Trim
                        End If

                    Else

                        ' A new key starts a grid row and resets the comment count to 1.
                        intRow = intRow + 1
                        dgvP.Rows.Add()
                        intPt4 = 1
                        strYYKID = NpgsqlDataRdr.Item("ptnum").ToString.Trim _
                            & NpgsqlDataRdr.Item("yykymd").ToString.Trim _
                            & NpgsqlDataRdr.Item("yyktime").ToString _
                            & NpgsqlDataRdr.Item("sryka").ToString _
                            & NpgsqlDataRdr.Item("drcd").ToString
                        '時間
                        strYTime = NpgsqlDataRdr.Item("yyktime").ToString.PadLeft(4, "0")
                        ' yyktime is padded to four digits before the colon goes in, so 930
                        ' becomes 0930 and is shown as 09:30.
                        dgvP.Rows(intRow).Cells(0).Value = strYTime.Substring(0, 2) & ":" & strYTime.Substring(2, 2)
                        '診療科名称
                        strYTime = ORCA_Get_KaName(NpgsqlDataRdr.Item("sryka").ToString.Trim)
                        dgvP.Rows(intRow).Cells(1).Value = strYTime
                        '診療科コード
                        dgvP.Rows(intRow).Cells(13).Value = NpgsqlDataRdr.Item("sryka").ToString.Trim
                        '担当医
                        strYTime = NpgsqlDataRdr.Item("drcd").ToString.Trim
                        intPt2 = strYTime.Length
                        ' The first character of the trimmed doctor code is dropped, so a
                        ' five-character code keeps its last four. That shortened code is used
                        ' both for the name lookup and for column 23.
                        dgvP.Rows(intRow).Cells(2).Value = ORCA_Get_Doctor_Name(strYTime.Substring(1, intPt2 - 1))
                        '医師コード
                        dgvP.Rows(intRow).Cells(23).Value = strYTime.Substring(1, intPt2 - 1)
                        '患者番号
                        dgvP.Rows(intRow).Cells(3).Value = NpgsqlDataRdr.Item("ptnum").ToString.Trim
                        '氏名
                        If NpgsqlDataRdr.Item("name").ToString.Trim.Length <> 0 Then
                            '英字でシステムがIDをセットしてない時はカナ氏名
                            dgvP.Rows(intRow).Cells(4).Value = NpgsqlDataRdr.Item("name").ToString.Trim
                        Else
                            ' When the name field is blank, the kana name fills the name column,
                            ' so column 4, which the send handlers show, is never left blank while
                            ' a kana name exists.
                            dgvP.Rows(intRow).Cells(4).Value = NpgsqlDataRdr.Item("kananame").ToString.Trim
                        End If
                        'ｶﾅ氏名
                        dgvP.Rows(intRow).Cells(5).Value = NpgsqlDataRdr.Item("kananame").ToString.Trim
                        '性別名称
                        strYTime = "男"
                        ' Only "2" shows the female label; any other value, including empty, shows
                        ' the male label.
                        If NpgsqlDataRdr.Item("sex").ToString = "2" Then
                            strYTime = "女"
                        End If
                        '性別
                        dgvP.Rows(intRow).Cells(6).Value = strYTime
                        '生年月日
                        strYTime = Convert_ORCADate_Wareki2(NpgsqlDataRdr.Item("birthday").ToString)
                        dgvP.Rows(intRow).Cells(7).Value = strYTime

                        '診療内容
                        strYTime = NpgsqlDataRdr.Item("yykkbn").ToString.Trim
                        dgvP.Rows(intRow).Cells(8).Value = ORCA_Get_Yoyaku_Detail_Name(strYTime)
                        '診療内容コード
                        dgvP.Rows(intRow).Cells(14).Value = strYTime
                        '予約内容
                        strYTime = NpgsqlDataRdr.Item("srynaiyo").ToString.Trim
                        dgvP.Rows(intRow).Cells(9).Value = ORCA_Get_Yoyaku_Naiyo_Name(strYTime)
                        '予約内容コード
                        dgvP.Rows(intRow).Cells(15).Value = strYTime
                        '連絡確認
                        strYTime = NpgsqlDataRdr.Item("kakren").ToString.Trim
                        dgvP.Rows(intRow).Cells(10).Value = ORCA_Get_Yoyaku_Renraku_Name(strYTime)
                        '連絡確認コード
                        dgvP.Rows(intRow).Cells(24).Value = strYTime
                        'メモ
                        dgvP.Rows(intRow).Cells(11).Value = NpgsqlDataRdr.Item("comment").ToString.Trim
                        'E-MAIL
                        dgvP.Rows(intRow).Cells(12).Value = NpgsqlDataRdr.Item("email").ToString.Trim
                        '自宅番号
                        dgvP.Rows(intRow).Cells(16).Value = NpgsqlDataRdr.Item("home_tel1").ToString.Trim
                        '携帯番号
                        dgvP.Rows(intRow).Cells(17).Value = NpgsqlDataRdr.Item("keitai_tel").ToString.Trim

                    End If

                    ' intPt2 is incremented but not read again in this method.
                    intPt2 = intPt2 + 1
                    '途中経過表示
                    Application.DoEvents()

                Loop
                dgvP.Visible = True
                dgvP = Nothing
                ' The reader is closed only on this path.
                NpgsqlDataRdr.Close()
            End If

            ' 0 is set only when no exception occurs.
            Set_Data = 0

        Catch ex As Exception
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' The cursor is reset on both paths; the Catch resets it before its message box so the box
        ' is not shown with a wait cursor.
        Cursor.Current = Cursors.Default

    End Function

    'ORCA医師マスター読み込み
    Private Function Set_Doctor() As Integer

        ' Fills the doctor filter from the arrays that ORCA_Get_Doctor fills, indexed from 1 to
        ' the returned count. Each item is code-name, the form Set_Data splits on the hyphen.
        Dim intCount As Integer

        cmbDoctor.Items.Clear()

        intORCADoctorCount = ORCA_Get_Doctor()
        If intORCADoctorCount > 0 Then
            For intCount = 1 To intORCADoctorCount
                ' A count of zero or less leaves the list empty, so the doctor filter can only be
                ' left blank.
                cmbDoctor.Items.Add(strORCADoctorCode(intCount) & "-" & strORCADoctorName(intCount))
            Next
        End If

        Return 0

    End Function

    'データグリッドビュー制御
    Private Function Set_Grid() As Integer

        ' Creates the 25 grid columns in a fixed order. Every other method addresses cells by
        ' these indexes, so inserting or reordering an Add here shifts data into wrong columns and
        ' changes which column the send handlers read as the e-mail address.
        Dim dgvP As DataGridView


        Cursor.Current = Cursors.WaitCursor
        Try
            dgvP = dgvData
            dgvP.Visible = False

            dgvP.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            '時間
            dgvP.Columns.Add("column1", "時間")
            ' The header is set again by index after the Add. Index 0 is valid here because this
            ' method runs once, on the empty grid at load.
            dgvP.Columns(0).HeaderText = "時間"
            dgvP.Columns(0).Width = 60
            dgvP.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '診療科
            dgvP.Columns.Add("column2", "診療科")
            dgvP.Columns(1).HeaderText = "診療科"
            dgvP.Columns(1).Width = 100
            dgvP.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '医師
            dgvP.Columns.Add("column3", "医師")
            dgvP.Columns(2).HeaderText = "医師"
            dgvP.Columns(2).Width = 130
            dgvP.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '患者番号
            dgvP.Columns.Add("column4", "患者番号")
            dgvP.Columns(3).HeaderText = "患者番号"
            dgvP.Columns(3).Width = 90
            dgvP.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '患者氏名
            dgvP.Columns.Add("column5", "氏名")
            dgvP.Columns(4).HeaderText = "氏名"
            dgvP.Columns(4).Width = 140
            dgvP.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            'カナ氏名
            dgvP.Columns.Add("column6", "カナ氏名")
            dgvP.Columns(5).HeaderText = "カナ氏名"
            dgvP.Columns(5).Width = 140
            dgvP.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '性別
            dgvP.Columns.Add("column7", "性")
            dgvP.Columns(6).HeaderText = "性"
            dgvP.Columns(6).Width = 30
            dgvP.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '生年月日
            dgvP.Columns.Add("column8", "生年月日")
            dgvP.Columns(7).HeaderText = "生年月日"
            dgvP.Columns(7).Width = 90
            dgvP.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '診療内容
            dgvP.Columns.Add("column9", "診療内容")
            dgvP.Columns(8).HeaderText = "診療内容"
            dgvP.Columns(8).Width = 140
            dgvP.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            '予約内容
            dgvP.Columns.Add("column10", "予約内容")
            dgvP.Columns(9).HeaderText = "予約内容"
            dgvP.Columns(9).Width = 140
            dgvP.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '連絡確認
            dgvP.Columns.Add("column11", "連絡確認")
            dgvP.Columns(10).HeaderText = "連絡確認"
            dgvP.Columns(10).Width = 140
            dgvP.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            'メモ
            dgvP.Columns.Add("column12", "メモ")
            dgvP.Columns(11).HeaderText = "メモ"
            dgvP.Columns(11).Width = 140
            dgvP.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            'E-Mail
            dgvP.Columns.Add("column13", "E-MAIL")
            dgvP.Columns(12).HeaderText = "E-MAIL"
            dgvP.Columns(12).Width = 140
            dgvP.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '診療科コード
            dgvP.Columns.Add("column14", "診療科コード")
            dgvP.Columns(13).HeaderText = "診療科コード"
            dgvP.Columns(13).Width = 140
            dgvP.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '診療内容コード
            dgvP.Columns.Add("column15", "診療内容コード")
            dgvP.Columns(14).HeaderText = "診療内容コード"
            dgvP.Columns(14).Width = 140
            dgvP.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '予約内容コード
            dgvP.Columns.Add("column16", "予約内容コード")
            dgvP.Columns(15).HeaderText = "予約内容コード"
            dgvP.Columns(15).Width = 140
            dgvP.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '自宅番号
            dgvP.Columns.Add("column17", "自宅電話")
            dgvP.Columns(16).HeaderText = "自宅電話"
            dgvP.Columns(16).Width = 120
            dgvP.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '携帯番号
            dgvP.Columns.Add("column18", "携帯電話")
            dgvP.Columns(17).HeaderText = "携帯電話"
            dgvP.Columns(17).Width = 120
            dgvP.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            'メモ2
            dgvP.Columns.Add("column19", "メモ2")
            dgvP.Columns(18).HeaderText = "メモ2"
            dgvP.Columns(18).Width = 140
            dgvP.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            'メモ3
            dgvP.Columns.Add("column20", "メモ3")
            dgvP.Columns(19).HeaderText = "メモ3"
            dgvP.Columns(19).Width = 140
            dgvP.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'メモ4
            dgvP.Columns.Add("column21", "メモ4")
            dgvP.Columns(20).HeaderText = "メモ4"
            dgvP.Columns(20).Width = 140
            dgvP.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'メモ5
            dgvP.Columns.Add("column22", "メモ5")
            dgvP.Columns(21).HeaderText = "メモ5"
            dgvP.Columns(21).Width = 140
            dgvP.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'メモ6
            dgvP.Columns.Add("column23", "メモ6")
            dgvP.Columns(22).HeaderText = "メモ6"
            dgvP.Columns(22).Width = 140
            dgvP.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            'ドクターコード
            dgvP.Columns.Add("column24", "医師コード")
            ' Column 23 holds the doctor code without its first character, as Set_Data stores it.
            dgvP.Columns(23).HeaderText = "医師コード"
            dgvP.Columns(23).Width = 100
            dgvP.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            '連絡確認コード
            dgvP.Columns.Add("column25", "連絡コード")
            dgvP.Columns(24).HeaderText = "連絡コード"
            dgvP.Columns(24).Width = 100
            dgvP.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgvP = Nothing
            dgvData.Visible = True

            'グリッドを使い古す設定
            dgvData.AllowUserToOrderColumns = True
            ' Letting users drag columns changes only their display order. Cells are still
            ' addressed by column Index, so the indexes used elsewhere keep working.
            dgvData.AutoGenerateColumns = False

        Catch ex As Exception
            dgvData.Visible = True
            MessageBox.Show(ex.Message)
        End Try

        Cursor.Current = Cursors.Default

        Return 0

    End Function

    'ORCA診療科マスター読み込み
    Private Function Set_Ka() As Integer

        ' Fills the department filter from the arrays that ORCA_Get_Ka_Data fills, indexed from 1.
        ' Set_Data reads the first two characters of the chosen entry as the code.
        Dim intCount As Integer

        cmbKa.Items.Clear()

        'ORCA診療科マスター呼出し
        intORCAKaCount = ORCA_Get_Ka_Data()

        If intORCAKaCount > 0 Then
            For intCount = 1 To intORCAKaCount
                cmbKa.Items.Add(strORCAKaCode(intCount) & "-" & strORCAKaName(intCount))
            Next
        End If

        Return 0

    End Function

    'メール本文のデータを生成
    Private Function Set_MailData(ByVal intY As Integer) As String

        ' Builds the body for grid row intY by replacing ＊１ to ＊５ in the template editor's text.
        ' ＊２ to ＊５ come from columns 0, 1, 2 and 8 of that row. Each Replace changes every
        ' occurrence of its placeholder.
        Dim strMailBody As String = ""
        Dim strKa As String
        Dim strDr As String
        Dim strNaiyo As String
        Dim strYDate As String = ""
        Dim dgvP As DataGridView

        'データグリッドから患者データ読み取り
        dgvP = dgvData
        ' Time, department name, doctor name and content name are the display values Set_Data
        ' wrote, not the codes.
        strYDate = dgvP.Rows(intY).Cells(0).Value.ToString
        strKa = dgvP.Rows(intY).Cells(1).Value
        strDr = dgvP.Rows(intY).Cells(2).Value
        strNaiyo = dgvP.Rows(intY).Cells(8).Value
        dgvP = Nothing

        strMailBody = txtDoc.Text
        ' The date is the one of the last search, whatever the picker shows at send time.
        strMailBody = strMailBody.Replace("＊１", strSearchDay)
        ' For example, a template line "＊２にお越し下さい" with a row time of 09:30 becomes
        ' "09:30にお越し下さい".
        strMailBody = strMailBody.Replace("＊２", strYDate)
        strMailBody = strMailBody.Replace("＊３", strKa)
        strMailBody = strMailBody.Replace("＊４", strDr)
        strMailBody = strMailBody.Replace("＊５", strNaiyo)

        Return strMailBody

    End Function
    ''' <summary>
    ''' Fills the appointment-type filter from the arrays that ORCA_Get_Yoyaku_Detail fills.
    ''' Set_Data compares the code before the hyphen with yykkbn.
    ''' </summary>
    Private Function Set_Yoyaku_Detail() As Integer

        Dim intCount As Integer

        cmbNaiyo.Items.Clear()

        intORCAYoyakuDetailCount = ORCA_Get_Yoyaku_Detail()
        If intORCAYoyakuDetailCount > 0 Then
            For intCount = 1 To intORCAYoyakuDetailCount
                cmbNaiyo.Items.Add(strORCAYoyakuDetailCode(intCount) & "-" & strORCAYoyakuDetailName(intCount))
            Next
        End If

        Return 0

    End Function

    Private Sub mnuFile_Click(sender As System.Object, e As System.EventArgs) Handles mnuFile.Click

    End Sub
End Class
