Imports Npgsql

Public Class SendTests

    ' Searches today's appointments and chooses template 1.
    Private Shared Sub SearchAndChoose(ByVal main As frmMain)
        main.cmdSearch.PerformClick()
        main.cmdDoc1.PerformClick()
        ' Drains the mails caught before this point, so the test's next NewMails call returns only
        ' what its own steps sent.
        NewMails()
    End Sub

    ''' <summary>
    ''' Walks the bulk send through its refusals first: with no template chosen it only shows an
    ''' error, and a declined confirmation sends nothing. The third click, confirmed with the
    ''' responder's default Yes, mails every listed row that has an address.
    ''' </summary>
    <Fact>
    Public Sub SendAllMailsEveryListedRowItsOwnBodyAndLogsEach()
        Prepare()
        ' 00005 is listed without an e-mail address.
        Orca("UPDATE tbl_ptinf SET email='' WHERE ptid=5")
        Dim mails As List(Of Mail) = Nothing
        Try
            RunProgram(Sub(main)
                           main.cmdSearch.PerformClick()
                           ' Clicked before a template is chosen, so it yields the error message
                           ' that heads Messages.
                           main.cmdSendAll.PerformClick()
                           main.cmdDoc1.PerformClick()
                           ' Answers the next click's confirmation with No. The later click gets
                           ' the default Yes from the dialog responder.
                           MessageAnswers.Enqueue(DialogResult.No)
                           main.cmdSendAll.PerformClick()
                           ' NewMails also marks everything caught so far as seen, so mails below
                           ' holds only the confirmed send.
                           Assert.Empty(NewMails())
                           main.cmdSendAll.PerformClick()
                           mails = NewMails()
                       End Sub)
        Finally
            ' The address is changed in the shared database, so it is put back here even when a
            ' step fails, or later tests would see it missing.
            Orca("UPDATE tbl_ptinf SET email='ichiro@patient.example' WHERE ptid=5")
        End Try
        Assert.Equal({"エラー:送信文を選択して下さい。", "送信確認:表示されているデータにメールを送信しますか？", "送信確認:表示されているデータにメールを送信しますか？"}, Messages)
        ' Four recipients in row order; patient 00005, listed without an address, is skipped.
        Assert.Equal({"taro@patient.example", "hanako@patient.example", "jiro@patient.example", "misaki@patient.example"}, mails.Select(Function(m) m.Headers("To")))
        Assert.All(mails, Sub(m)
                              Assert.Equal("ご予約のお知らせ", m.Subject)
                              Assert.Equal("clinic@clinic.example", m.Headers("From"))
                              ' A bulk send carries no Cc header even though MailCC is set. The
                              ' single send below does carry one.
                              Assert.False(m.Headers.ContainsKey("Cc"))
                          End Sub)
        ' Template Doc01 is ＊１ ＊２\n＊３ ＊４ ＊５. For the second row, 00002, ＊１ becomes today's date
        ' and ＊２ becomes 10:30. The literal \n becomes a CRLF, and the remaining markers are
        ' filled from that row.
        Assert.Equal(Today & " 10:30" & vbCrLf & "外科 井上 恵子 検査", mails(1).Body)
        ' There are exactly four bulk-send lines, one per mail, so the error and the declined
        ' click add none of them.
        Assert.Equal(4, LogLines().Count(Function(l) l.Contains(vbTab & "一括メール送信" & vbTab)))
        ' Log lines follow sending order, so the second line belongs to 00002.
        Assert.Contains("患者番号：00002 鈴木 花子(hanako@patient.example)宛てに、件名：ご予約のお知らせ", LogLines()(1))
    End Sub

    ''' <summary>
    ''' Sends only the current row, with the configured Cc and Bcc, after one confirmation that is
    ''' answered Yes by default.
    ''' </summary>
    <Fact>
    Public Sub SendPersonMailsTheCurrentRowWithCcAndBcc()
        Prepare()
        Dim mails As List(Of Mail) = Nothing
        RunProgram(Sub(main)
                       SearchAndChoose(main)
                       ' Makes the fourth row, patient 00003's, current; the single send follows
                       ' the current cell.
                       main.dgvData.CurrentCell = main.dgvData.Rows(3).Cells(0)
                       ' The mail states the searched date, not one picked after the search.
                       main.txtYDay.Value = Date.Today.AddDays(1)
                       main.cmdSendPerson.PerformClick()
                       mails = NewMails()
                   End Sub)
        Assert.Equal({"送信確認:患者番号：00003 佐藤 次郎にメールを送信しますか？"}, Messages)
        Assert.Equal("jiro@patient.example", mails.Single().Headers("To"))
        Assert.Equal("cc@clinic.example", mails.Single().Headers("Cc"))
        ' The Bcc address is checked through X-RcptTo, which here lists To, Cc and Bcc in that
        ' order.
        Assert.Equal("jiro@patient.example, cc@clinic.example, bcc@clinic.example", mails.Single().Headers("X-RcptTo"))
        Assert.Equal(Today & " 14:00" & vbCrLf & "内科 井上 恵子 予防接種", mails.Single().Body)
        ' There is exactly one log line, tagged for the single send, with the patient number and
        ' name.
        Assert.Contains(vbTab & "単独メール送信" & vbTab & "患者番号：00003 佐藤 次郎", LogLines().Single())
    End Sub

    ''' <summary>
    ''' Sends a sample of the current row through the sample SMTP server. It checks that the global
    ''' SMTP values equal the file's [SMTP] section after a declined sample and after a sent one.
    ''' </summary>
    <Fact>
    Public Sub SampleSendMailsTheRowThroughItsOwnServerAndRestoresTheSettings()
        Prepare()
        Dim samples As List(Of Mail) = Nothing
        Dim mails As List(Of Mail) = Nothing
        RunProgram(Sub(main)
                       Assert.True(main.cmdSendSample.Visible)
                       SearchAndChoose(main)
                       ' Drains the sample catcher, so samples later holds only this test's
                       ' sample.
                       NewMails(SampleMailDir)
                       main.dgvData.CurrentCell = main.dgvData.Rows(1).Cells(0)
                       ' The first sample click is declined; the second, answered Yes by default,
                       ' sends.
                       MessageAnswers.Enqueue(DialogResult.No)
                       main.cmdSendSample.PerformClick()
                       Assert.Equal({"localhost", "2525", "clinic", "secret"}, {strSMTPHost, intSMTPPort.ToString, strSMTPUser, strSMTPPass})
                       main.cmdSendSample.PerformClick()
                       ' After a real sample send the globals are back to the file's values, so
                       ' the following single send reaches the catcher on 2525, as mails.Single
                       ' checks.
                       Assert.Equal({"localhost", "2525", "clinic", "secret"}, {strSMTPHost, intSMTPPort.ToString, strSMTPUser, strSMTPPass})
                       main.cmdSendPerson.PerformClick()
                       samples = NewMails(SampleMailDir)
                       mails = NewMails()
                   End Sub)
        ' Three identical confirmations: two sample clicks and one single send, all for row 1,
        ' patient 00002.
        Assert.Equal(Enumerable.Repeat("送信確認:患者番号：00002 鈴木 花子にメールを送信しますか？", 3), Messages)
        Dim sample As Mail = samples.Single()
        ' The sample carries the same From, To, Cc and recipient list as a real send to that row.
        Assert.Equal({"clinic@clinic.example", "hanako@patient.example", "cc@clinic.example", "hanako@patient.example, cc@clinic.example, bcc@clinic.example"}, {sample.Headers("From"), sample.Headers("To"), sample.Headers("Cc"), sample.Headers("X-RcptTo")})
        Assert.Equal(Today & " 10:30" & vbCrLf & "外科 井上 恵子 検査", sample.Body)
        Assert.Equal("hanako@patient.example", mails.Single().Headers("To"))
        ' The declined sample logs nothing: the first of only two lines is the sample send, under
        ' its own tag.
        Assert.Contains(vbTab & "SAMPLEメール送信" & vbTab & "患者番号：00002 鈴木 花子(hanako@patient.example)", LogLines()(0))
        Assert.Equal(2, LogLines().Length)
    End Sub

    ''' <summary>
    ''' Runs SQL against the database named in Settings on a connection of its own, so tests can
    ''' shape data before the program reads it. One string may hold several statements separated by
    ''' semicolons.
    ''' </summary>
    Private Shared Sub Orca(ByVal sql As String)
        Using conn As New NpgsqlConnection("Host=127.0.0.1;Port=55432;Database=orca;Username=orca;Password=orca")
            conn.Open()
            Call New NpgsqlCommand(sql, conn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Starts the reminder checks on the caution-mail form and drives Search_Data by hand at set
    ''' clock times. It checks that each due appointment with an address is mailed once, that a
    ''' repeated check sends nothing, and that a failing check leaves the timer running.
    ''' </summary>
    <Fact>
    Public Sub ReminderMailsEachDueUnarrivedAppointmentOnceAndStops()
        Prepare()
        ' Beside the sample data: 00001 has an afternoon appointment too, 00003 one at 09:00 with
        ' the same department and doctor as 00001, whose comment rows interleave with 00001's, and
        ' 00002 (due at 10:30) has no e-mail address.
        Orca("UPDATE tbl_yyk SET termid=''; UPDATE tbl_ptinf SET email='' WHERE ptid=2;" &
             "INSERT INTO tbl_yyk (ptid, yykymd, yyktime, keyyyktime, yykid, sryka, drcd, yykkbn, srynaiyo, kakren) VALUES " &
             "(1, to_char(current_date, 'YYYYMMDD'), 1300, '1300', 1, '02', '10002', '02', '01', '01'), (3, to_char(current_date, 'YYYYMMDD'), 900, '0900', 2, '01', '10001', '01', '02', '01');" &
             "INSERT INTO tbl_yykcom (yykid, keyyyktime, yykymd, drcd, srynaiyo, rennum, comment) VALUES " &
             "(2, '0900', to_char(current_date, 'YYYYMMDD'), '10001', '02', 1, 'a'), (2, '0900', to_char(current_date, 'YYYYMMDD'), '10001', '02', 2, 'b')")
        Dim mails As List(Of Mail) = Nothing
        Dim again As List(Of Mail) = Nothing
        Dim afternoon As List(Of Mail) = Nothing
        Dim listed As String() = Nothing
        Try
            RunProgram(Sub(main)
                           Assert.True(main.mnuDayMail.Enabled)
                           ' Drains earlier mails so that mails below holds only the first
                           ' check's.
                           NewMails()
                           ' Queued before the menu click at the end, because that click opens the
                           ' form and the responder runs this action once the form is on top.
                           Answer(Of frmCautionMail)(Sub(f)
                                                         ' Started before a template is chosen, this produces
                                                         ' the test's only message, a start error.
                                                         f.cmdStart.PerformClick()
                                                         f.cmdDoc1.PerformClick()
                                                         f.cmdStart.PerformClick()
                                                         ' While checking runs, the form can be stopped but
                                                         ' not closed.
                                                         Assert.True(f.Timer1.Enabled AndAlso f.cmdStop.Enabled AndAlso Not f.cmdClose.Enabled)
                                                         ' One check as a tick at 10:45 makes it: due up to 11:15 with the 30 minutes set.
                                                         Dim now As Reflection.FieldInfo = GetType(frmCautionMail).GetField("strWTime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                         now.SetValue(f, "10:45")
                                                         ' At 10:45 the 09:00 appointments of 00001 and 00003
                                                         ' are mailed. 00002's 10:30 appointment is due too
                                                         ' but has no address.
                                                         f.Search_Data()
                                                         mails = NewMails()
                                                         ' Checking again at the same time sends nothing, as
                                                         ' each appointment is mailed once.
                                                         f.Search_Data()
                                                         again = NewMails()
                                                         ' At 13:10 the window reaches 13:40, so only 00001's
                                                         ' inserted 13:00 appointment is new.
                                                         now.SetValue(f, "13:10")
                                                         f.Search_Data()
                                                         afternoon = NewMails()
                                                         listed = f.lisData.Items.Cast(Of String).ToArray()
                                                         ' A check that fails (here the database connection) leaves the checks running.
                                                         NpgsqlConn.Close()
                                                         ' The tick is invoked through reflection, so its
                                                         ' exception arrives wrapped in
                                                         ' TargetInvocationException.
                                                         Assert.Throws(Of Reflection.TargetInvocationException)(Sub() GetType(frmCautionMail).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.Timer1, EventArgs.Empty}))
                                                         ' Reopened so the rest of this test and later tests
                                                         ' can use the program's connection.
                                                         NpgsqlConn.Open()
                                                         Assert.True(f.Timer1.Enabled)
                                                         f.cmdStop.PerformClick()
                                                         Assert.False(f.Timer1.Enabled)
                                                         ' Close is enabled again after Stop. Closing the
                                                         ' form lets the menu click at the end return.
                                                         f.cmdClose.PerformClick()
                                                     End Sub)
                           main.mnuDayMail.PerformClick()
                       End Sub)
        Finally
            Orca("DELETE FROM tbl_yyk WHERE yyktime=1300 OR yykid=2; DELETE FROM tbl_yykcom WHERE yykid=2; UPDATE tbl_ptinf SET email='hanako@patient.example' WHERE ptid=2")
        End Try
        Assert.Equal({"開始エラー:送信文を選択して下さい。"}, Messages)
        ' Sorted because the two 09:00 mails may come in either order. Exactly two mails means the
        ' two comment rows of 00003's appointment did not duplicate its mail.
        Assert.Equal({"jiro@patient.example", "taro@patient.example"}, mails.Select(Function(m) m.Headers("To")).OrderBy(Function(t) t))
        Dim taro As Mail = mails.Single(Function(m) m.Headers("To") = "taro@patient.example")
        ' Reminders carry the configured Cc and Bcc, like the single send.
        Assert.Equal("taro@patient.example, cc@clinic.example, bcc@clinic.example", taro.Headers("X-RcptTo"))
        Assert.Equal(Today & " 09:00" & vbCrLf & "内科 青木 一郎 診察", taro.Body)
        Assert.Empty(again)
        Assert.Equal({"taro@patient.example", Today & " 13:00" & vbCrLf & "外科 井上 恵子 検査"}, {afternoon.Single().Headers("To"), afternoon.Single().Body})
        ' The list gains one line per mail sent; the third line is for the 13:00 appointment.
        Assert.Equal("患者番号：00001 山田 太郎(taro@patient.example)宛てに、件名：ご予約のお知らせを送信", listed(2))
        Assert.Equal(3, listed.Length)
        ' Three log lines tagged for reminder sends, matching the three mails.
        Assert.Equal(3, LogLines().Count(Function(l) l.Contains(vbTab & "メール送信" & vbTab)))
    End Sub
End Class
