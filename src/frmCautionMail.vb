' Sends appointment reminder e-mails for today's patients from a chosen subject and body template
' while a timer runs. A sample button copies a stored template into the subject and body boxes,
' and Start only enables the timer once both boxes are filled. Each timer tick takes the current
' time, shifts it by the configured offset, and calls Search_Data. Search_Data finds today's
' unvisited, unsent appointments up to that time, mails each one with the template placeholders
' filled in, logs and lists it, and marks the appointment row so later ticks skip it.
Imports Npgsql

Public Class frmCautionMail
    Dim strWDay As String               '現在の日付
    Dim strWTime As String              '現在時刻
    ''' <summary>
    ''' Gates Timer1_Tick: Set_Button sets it True on Start and False on Stop, and ticks do nothing
    ''' while it is False.
    ''' </summary>
    Dim blnTimer As Boolean = False     '注意喚起メール自動作成タイマ

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        '閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each sample button copies the same index from the strDoc and strHed arrays into the body and
    ''' subject boxes; Search_Data reads the template from those boxes, not from the arrays.
    ''' </summary>
    Private Sub cmdDoc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc1.Click
        '文例１
        txtDoc.Text = strDoc(1)
        txtHed.Text = strHed(1)
    End Sub

    Private Sub cmdDoc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc2.Click
        '文例２
        txtDoc.Text = strDoc(2)
        txtHed.Text = strHed(2)
    End Sub

    Private Sub cmdDoc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc3.Click
        '文例３
        txtDoc.Text = strDoc(3)
        txtHed.Text = strHed(3)
    End Sub

    Private Sub cmdDoc4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc4.Click
        '文例４
        txtDoc.Text = strDoc(4)
        txtHed.Text = strHed(4)
    End Sub
    Private Sub cmdDoc5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc5.Click
        '文例５
        txtDoc.Text = strDoc(5)
        txtHed.Text = strHed(5)
    End Sub

    Private Sub cmdDoc6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc6.Click
        '文例６
        txtDoc.Text = strDoc(6)
        txtHed.Text = strHed(6)
    End Sub

    Private Sub cmdDoc7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc7.Click
        '文例７
        txtDoc.Text = strDoc(7)
        txtHed.Text = strHed(7)
    End Sub

    Private Sub cmdDoc8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoc8.Click
        '文例８
        txtDoc.Text = strDoc(8)
        txtHed.Text = strHed(8)
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        '開始
        If txtHed.Text.Length <= 0 OrElse txtDoc.Text.Length <= 0 Then
            MessageBox.Show("送信文を選択して下さい。", "開始エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Passing False puts the form into its running state: Start and Close disabled, Stop
        ' enabled, and the timer armed.
        Set_Button(False)           'ボタンの制御
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        '中止
        Set_Button(True)            'ボタンの制御
    End Sub

    Private Sub frmCautionMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォームロード時

        'フォームアイコン変更
        Me.Icon = frmMain.Icon

        ' The date is captured once at load, so every search while the form stays open uses this
        ' day. Search_Data removes the slashes from it to get the yyyymmdd value it compares with
        ' yykymd.
        strWDay = Date.Today            '現在の日付
        lbDay.Text = strWDay
        lbTime.Text = ""
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'タイマー
        If blnTimer = False Then Exit Sub               '注意喚起メール自動作成が中止の場合

        ' The HH:mm format matters because Search_Data reads the hour and minute with Substring(0,
        ' 2) and Substring(3, 2).
        strWTime = DateTime.Now.ToString("HH:mm")       'システムの時間より
        lbTime.Text = strWTime

        ' Stopping the timer during the search keeps another tick from starting a second pass over
        ' the same rows. The Finally re-arms it even if the search throws.
        Timer1.Enabled = False              '一旦、次の起動を止める

        Try
            Dim intRet As Integer = Search_Data()           'メール作成チェック
        Finally
            Timer1.Enabled = True               '次の起動を許可（検索が例外でも）
        End Try

    End Sub
    ''' <summary>
    ''' Inside this function, the local strHed and strDoc hide the template arrays used by the
    ''' sample buttons.
    ''' </summary>
    Public Function Search_Data() As Integer
        'データの検索
        Dim intRet As Integer
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim intRtn As Integer
        Dim intHour As Integer
        Dim intMinute As Integer

        Dim strMailFrom As String
        Dim strMailCC As String = ""
        Dim strMailBCC As String = ""

        Dim strPtNum As String = ""
        Dim strName As String = ""
        Dim strEmail As String
        Dim strHed As String
        Dim strDoc As String
        Dim strYYKYMD As String
        Dim strWhere As String

        Dim strYYKTIME As String
        Dim strYKA As String
        Dim strDRC As String
        Dim strYYKKBN As String

        Dim strDrName As String
        Dim strYyName As String
        Dim iLen As Integer
        ' ptid is added to these columns to identify one appointment. yykymd is fixed by the WHERE
        ' clause, so it is not part of the key.
        Dim strKeyCol() As String = {"hospnum", "srynaiyo", "drcd", "keyyyktime", "yykid"}     '予約を特定する列（tbl_yykcom と結ぶ列）
        Dim strYYKKey As String
        Dim hsSent As New HashSet(Of String)    'この検索で送信した予約

        '送信用
        strMailFrom = basORCA_Yoyaku_Mail.strMailFrom
        strMailCC = basORCA_Yoyaku_Mail.strMailCC
        strMailBCC = basORCA_Yoyaku_Mail.strMailBCC

        '対象日変換(yyyymmdd)
        strYYKYMD = strWDay.Replace("/", "")
        '対象時刻変換（hhmm)
        intHour = Integer.Parse(strWTime.Substring(0, 2))
        intMinute = Integer.Parse(strWTime.Substring(3, 2))

        '加算する
        intMinute += basORCA_Yoyaku_Mail.intCautionMailTime

        ' The offset moves the cutoff across an hour boundary with one carry. For example, 13:50
        ' plus 30 gives minute 80, so the cutoff becomes hour 14, minute 20, and the filter is
        ' yyktime<=1420. 13:10 minus 30 gives minute -20, which becomes 12:40, or 1240.
        If intMinute < 0 Then
            'マイナス
            intHour -= 1
            intMinute += 60
        ElseIf intMinute > 59 Then
            intHour += 1
            intMinute -= 60
        End If

        '文字列に整形
        strWhere = " AND tbl_yyk.yyktime<=" & ((intHour * 100) + intMinute).ToString
        '予約データ検索用 SQL 文作成
        strSQL = "SELECT tbl_ptnum.ptnum, tbl_ptinf.kananame, tbl_ptinf.name, tbl_ptinf.sex, " _
            & "tbl_ptinf.birthday, tbl_ptinf.home_tel1, tbl_ptinf.keitai_tel, tbl_uketuke.ukeymd, " _
            & "tbl_uketuke.uketime, tbl_yyk.*, tbl_yykcom.rennum, tbl_yykcom.comment, " _
            & "tbl_ptinf.email FROM (((tbl_ptnum INNER JOIN tbl_ptinf ON tbl_ptnum.ptid = tbl_ptinf.ptid) " _
            & "INNER JOIN tbl_yyk ON tbl_ptinf.ptid = tbl_yyk.ptid) LEFT JOIN tbl_yykcom " _
            & "ON (tbl_yyk.hospnum = tbl_yykcom.hospnum) AND (tbl_yyk.srynaiyo = tbl_yykcom.srynaiyo) " _
            & "AND (tbl_yyk.drcd = tbl_yykcom.drcd) AND (tbl_yyk.yykymd = tbl_yykcom.yykymd) " _
            & "AND (tbl_yyk.keyyyktime = tbl_yykcom.keyyyktime) AND (tbl_yyk.yykid = tbl_yykcom.yykid)) " _
            & "LEFT JOIN tbl_uketuke ON (tbl_yyk.yykymd = tbl_uketuke.ukeymd) AND (tbl_yyk.ptid = tbl_uketuke.ptid) " _
            & "where tbl_yyk.yykymd='" & strYYKYMD & "' " _
            & "AND raiinzumi<>'1' AND tbl_yyk.termid='' " _
            & strWhere _
            & " ORDER BY tbl_yyk.yyktime,tbl_yyk.sryka,tbl_yyk.drcd,tbl_yykcom.rennum"

        ' Mode 1 leaves the result in NpgsqlDataRdr, which the loop below reads row by row.
        intRet = Execute_QueryNpgSQL(strSQL, 1)
        strNowPatientID = ""
        If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows Then
            Do While NpgsqlDataRdr.Read
                ' The LEFT JOIN gives one row per comment, and the comment rows of appointments at
                ' the same time, department and doctor interleave; each appointment is sent once.
                strYYKKey = NpgsqlDataRdr("ptid").ToString.Trim
                For Each strCol As String In strKeyCol
                    strYYKKey &= "," & NpgsqlDataRdr(strCol).ToString
                Next
                ' HashSet.Add returns False for a key already seen in this pass, so repeated
                ' comment rows for the same appointment are skipped.
                If hsSent.Add(strYYKKey) = False Then Continue Do

                '患者ID退避（更新用）
                strNowPatientID = NpgsqlDataRdr("ptid").ToString.Trim
                'E-Mail ADDRESS
                strEmail = NpgsqlDataRdr("email").ToString.Trim
                ' A patient with no e-mail address gets no mail, and the appointment stays unsent.
                If strEmail.Length = 0 Then Continue Do
                '患者番号
                strPtNum = NpgsqlDataRdr("ptnum").ToString.Trim
                '患者名
                strName = NpgsqlDataRdr("name").ToString.Trim
                '予約時刻
                strYYKTIME = NpgsqlDataRdr("yyktime").ToString.PadLeft(4, "0"c)
                ' The stored time is padded to four digits before splitting. For example, 930
                ' becomes "0930" and then "09:30".
                strYYKTIME = strYYKTIME.Substring(0, 2) & ":" & strYYKTIME.Substring(2, 2)
                '予約科
                strYKA = ORCA_Get_KaName(NpgsqlDataRdr("sryka").ToString.Trim)
                '予約医師
                strDRC = NpgsqlDataRdr("drcd").ToString.Trim
                iLen = strDRC.Length
                ' The first character of the doctor code is dropped before the name lookup.
                strDrName = ORCA_Get_Doctor_Name(strDRC.Substring(1, iLen - 1))
                '予約区分
                strYYKKBN = NpgsqlDataRdr("yykkbn").ToString.Trim
                strYyName = ORCA_Get_Yoyaku_Detail_Name(strYYKKBN)

                strHed = txtHed.Text
                ' The template is re-read from the boxes for each row, so placeholders replaced
                ' for one patient never carry over to the next.
                strDoc = txtDoc.Text
                ' ＊１ through ＊５ in the body become the date, appointment time, department, doctor
                ' and appointment type. The subject is sent unchanged.
                strDoc = strDoc.Replace("＊１", strWDay)                  '日付
                strDoc = strDoc.Replace("＊２", strYYKTIME)               '時刻
                strDoc = strDoc.Replace("＊３", strYKA)                   '診療科
                strDoc = strDoc.Replace("＊４", strDrName)                '医師
                strDoc = strDoc.Replace("＊５", strYyName)                   '予約内容

                'メール送信
                intRtn = Send_Mail2(strMailFrom, strEmail, strMailCC, strMailBCC, strHed, strDoc)

                'メール送信ログを記録する。
                intRtn = Log_Write("メール送信", "患者番号：" & strPtNum & " " & strName & "(" & strEmail & ")宛てに、件名：" & strHed & "本文：" & strDoc)
                'ListBoxに 登録する
                Me.lisData.Items.Add("患者番号：" & strPtNum & " " & strName & "(" & strEmail & ")宛てに、件名：" & strHed & "を送信")

                'メール送信済フラグを立てる
                strSQL2 = "UPDATE tbl_yyk Set termid='1' WHERE ptid=" & strNowPatientID & " AND yykymd='" & strYYKYMD & "'"
                ' Setting termid to '1' removes the row from the termid='' filter, so later ticks
                ' do not send it again. The update covers this appointment only, so the patient's
                ' later appointments that day get their own reminders.
                NpgsqlCmd2.Parameters.Clear()
                For Each strCol As String In strKeyCol
                    ' IS NOT DISTINCT FROM makes a NULL key column match a NULL parameter. This
                    ' lets an appointment with a missing key value still be marked as sent.
                    strSQL2 &= " AND " & strCol & " IS NOT DISTINCT FROM @" & strCol
                    NpgsqlCmd2.Parameters.AddWithValue(strCol, NpgsqlDataRdr(strCol))
                Next
                ' The update runs through NpgsqlCmd2 and Execute_QueryNpgSQL2 while NpgsqlDataRdr
                ' is still being read for the next row.
                intRet = Execute_QueryNpgSQL2(strSQL2, 0)
            Loop
        End If
    End Function
    ''' <summary>
    ''' True is the idle state (Start and Close enabled, timer off) and False is the running state.
    ''' blnTimer and Timer1.Enabled always change together.
    ''' </summary>
    Private Sub Set_Button(ByVal blnWork As Boolean)
        'ボタンの制御
        cmdStart.Enabled = blnWork
        cmdStop.Enabled = Not blnWork
        cmdClose.Enabled = blnWork
        blnTimer = Not blnWork
        Timer1.Enabled = Not blnWork

    End Sub

End Class
