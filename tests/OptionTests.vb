''' <summary>
''' Checks the options, SMTP and template features end to end through the forms: each test starts
''' with Prepare, runs the program through RunProgram with scripted clicks, and answers dialogs with
''' handlers given to Answer before the click that opens them. It then checks the ini file, the
''' values reread by Get_Sys or Get_Sys_SMTP, and the message boxes collected in Messages as
''' caption:text.
''' </summary>
Public Class OptionTests

    <Fact>
    Public Sub OptionsAreSavedAndReadBackWithLineBreaks()
        Prepare()
        RunProgram(Sub(main)
                       Answer(Of frmOption)(Sub(f)
                                                ' The prepared first template must arrive in the
                                                ' dialog with its line break intact.
                                                Assert.Equal("＊１ ＊２" & vbCrLf & "＊３ ＊４ ＊５", f.txtDoc1.Text)
                                                f.txtDoc8.Text = "一行目" & vbCrLf & "二行目"
                                                f.txtHed8.Text = "件名8"
                                                f.txtMailFrom.Text = "desk@clinic.example"
                                                f.txtMailCC.Text = ""
                                                ' Choosing optMail1 is expected to give
                                                ' strCautionMail "0" and a disabled day-mail menu
                                                ' after a restart.
                                                f.optMail1.Checked = True
                                                ' -15 lies inside the allowed ±60 and must come back
                                                ' as intCautionMailTime -15.
                                                f.txtMinute.Text = "-15"
                                                f.cmdOk.PerformClick()
                                            End Sub)
                       main.mnuToolOption.PerformClick()
                       main.cmdDoc1.PerformClick()
                       Assert.Equal("＊１ ＊２" & vbCrLf & "＊３ ＊４ ＊５", main.txtDoc.Text)
                   End Sub)
        ' In the second run, template 8 must show the text saved in the first run.
        RunProgram(Sub(main)
                       main.cmdDoc8.PerformClick()
                       Assert.Equal("一行目" & vbCrLf & "二行目", main.txtDoc.Text)
                       Assert.False(main.mnuDayMail.Enabled)
                   End Sub)
        ' The ini keeps the break as a literal \n so the entry stays on one line; Get_Sys turns it
        ' back into CRLF.
        Assert.Contains("Doc08=一行目\n二行目", File.ReadAllLines(IniFile))
        Get_Sys()
        Assert.Equal({"一行目" & vbCrLf & "二行目", "件名8", "desk@clinic.example", "", "0"}, {strDoc(8), strHed(8), strMailFrom, strMailCC, strCautionMail})
        Assert.Equal(-15, intCautionMailTime)
        Assert.Equal("＊１ ＊２" & vbCrLf & "＊３ ＊４ ＊５", strDoc(1))
    End Sub

    <Fact>
    Public Sub OptionsRefuseMinutesOutsideTheRange()
        Prepare()
        RunProgram(Sub(main)
                       Answer(Of frmOption)(Sub(f)
                                                f.txtHed1.Text = "変更"
                                                ' "abc" gets the digits message; 0, 61 and -61 each
                                                ' get the range message, so 0 is refused too.
                                                For Each minutes In {"abc", "0", "61", "-61"}
                                                    f.txtMinute.Text = minutes
                                                    f.cmdOk.PerformClick()
                                                Next
                                                f.cmdCancel.PerformClick()
                                            End Sub)
                       main.mnuToolOption.PerformClick()
                   End Sub)
        Assert.Equal({"入力チェック:ｎ分前後は数字を指定して下さい。", "入力チェック:60から-60の範囲で指定して下さい。",
                      "入力チェック:60から-60の範囲で指定して下さい。", "入力チェック:60から-60の範囲で指定して下さい。"}, Messages)
        ' The ini file is unchanged and strHed(1) keeps its prepared value, so neither the refused
        ' OKs nor Cancel wrote the edited subject.
        Assert.Equal(Settings, File.ReadAllText(IniFile))
        Assert.Equal("ご予約のお知らせ", strHed(1))
    End Sub

    <Fact>
    Public Sub SmtpSettingsAreSavedAndIncompleteOnesRefused()
        Prepare()
        RunProgram(Sub(main)
                       Answer(Of frmOptionSMTP)(Sub(f)
                                                    Assert.Equal("2525", f.txtSMTPPort.Text)
                                                    f.txtSMTPUser.Text = ""
                                                    ' An empty user and then the port "25x" are each
                                                    ' refused with the same message before "2526" is
                                                    ' saved.
                                                    f.cmdSave.PerformClick()
                                                    f.txtSMTPUser.Text = "desk"
                                                    f.txtSMTPPort.Text = "25x"
                                                    f.cmdSave.PerformClick()
                                                    f.txtSMTPPort.Text = "2526"
                                                    f.cmdSave.PerformClick()
                                                End Sub)
                       main.mnuToolSMTP.PerformClick()
                   End Sub)
        Assert.Equal({"指定エラー:全項目の指定が必要です。", "指定エラー:全項目の指定が必要です。"}, Messages)
        Get_Sys_SMTP()
        ' Host and password keep their prepared values; port and user come from the dialog.
        Assert.Equal({"localhost", "2526", "desk", "secret"}, {strSMTPHost, intSMTPPort.ToString, strSMTPUser, strSMTPPass})
    End Sub

    <Fact>
    Public Sub TemplateButtonsFillSubjectAndBodyAndEmptyOnesAreDisabled()
        Prepare()
        RunProgram(Sub(main)
                       Assert.True(main.cmdDoc1.Enabled)
                       ' A template button with an empty template is disabled.
                       Assert.False(main.cmdDoc2.Enabled)
                       main.cmdDoc1.PerformClick()
                       Assert.Equal("ご予約のお知らせ", main.txtHed.Text)
                       Assert.Equal("＊１ ＊２" & vbCrLf & "＊３ ＊４ ＊５", main.txtDoc.Text)
                       ' The day-mail dialog's own first template button must fill the same
                       ' subject and body as the main window's button.
                       Answer(Of frmCautionMail)(Sub(f)
                                                     f.cmdDoc1.PerformClick()
                                                     Assert.Equal("ご予約のお知らせ", f.txtHed.Text)
                                                     Assert.Equal(main.txtDoc.Text, f.txtDoc.Text)
                                                     f.cmdClose.PerformClick()
                                                 End Sub)
                       main.mnuDayMail.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub ManualMenuIsEnabledOnlyWithManualInTheProgramFolder()
        Prepare()
        Dim manual As String = Path.Combine(AppDir, "manual.pdf")
        ' Removed first so the first run sees no manual; Finally removes the written one so later
        ' tests start without it.
        File.Delete(manual)
        RunProgram(Sub(main) Assert.False(main.mnuHelpManual.Enabled))
        File.WriteAllText(manual, "%PDF-1.4")
        Try
            RunProgram(Sub(main) Assert.True(main.mnuHelpManual.Enabled))
        Finally
            File.Delete(manual)
        End Try
    End Sub
End Class
