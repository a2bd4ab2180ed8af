''' <summary>
''' Covers start-up and the dialogs around it: the licence dialog's trial, refusal and quit paths,
''' first-start and menu-driven connection settings, and the About box. Most tests script the forms
''' in-process through Prepare, RunProgram and Answer; one starts the built program as its own
''' process and clicks a window found by an external tool.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartsAsTrialThroughLicenceDialogWithListsFromOrca()
        Prepare()
        RunProgram(Sub(main)
                       ' Without a registered password the title carries the trial marker, and the
                       ' combo boxes list code-name pairs from the masters.
                       Assert.EndsWith(" - 試用中", main.Text)
                       Assert.True(main.cmdSendSample.Visible)
                       Assert.Equal(New Object() {"01-内科", "02-外科", "03-小児科"}, main.cmbKa.Items.Cast(Of Object).ToArray())
                       Assert.Equal(New Object() {"10001-青木 一郎", "10002-井上 恵子"}, main.cmbDoctor.Items.Cast(Of Object).ToArray())
                       Assert.Equal(3, main.cmbNaiyo.Items.Count)
                       Assert.Equal(Today, main.txtYDay.Text)
                   End Sub)
        ' 0 is the licence dialog's trial value.
        Assert.Equal(0, intUserComplet)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub LicenceRefusesWrongAndEmptyPassword()
        Prepare()
        ' Answered before RunProgram because the licence dialog comes before the main window;
        ' wrong and empty passwords each raise the message and leave it open.
        Answer(Of frmKaniPass)(Sub(f)
                                   f.txtPassword.Text = "WRONG1234"
                                   f.cmdRegister.PerformClick()
                                   f.txtPassword.Text = ""
                                   f.cmdRegister.PerformClick()
                                   Assert.True(f.Visible)
                                   f.cmdTrial.PerformClick()
                               End Sub)
        RunProgram(Sub(main) Assert.EndsWith(" - 試用中", main.Text))
        Assert.Equal({"解除パスワード:解除パスワードが違います。", "解除パスワード:解除パスワードが違います。"}, Messages)
    End Sub

    <Fact>
    Public Sub LicenceRefusesTrialWhenNoDaysAreLeft()
        Prepare()
        OnUi(Sub()
                 Using f As New frmKaniPass
                     ' Stored before ShowDialog so Load reads this user number with a first day
                     ' old enough to leave no trial days; the label is clamped to 0.
                     Put_UserNumber("ABCD,20240101")
                     Answer(Of frmKaniPass)(Sub(d)
                                                Assert.Equal("ABCD", d.txtUserNumber.Text)
                                                Assert.Equal("試用期間の残り日数：0日", d.lblRestDay.Text)
                                                d.cmdTrial.PerformClick()
                                            End Sub)
                     f.ShowDialog()
                 End Using
             End Sub)
        ' Refusing the trial leaves -1, the end-the-program value.
        Assert.Equal(-1, intUserComplet)
        Assert.Equal({"試用期間終了:試用期間が終了しました。解除パスワードを入力して下さい。"}, Messages)
    End Sub

    <Fact>
    Public Sub QuittingFromLicenceDialogEndsTheProgram()
        Prepare()
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDir, "ORCAYoyakuMail.exe") & """") With {.UseShellExecute = False})
            Dim button As String = ""
            ' Polls up to 100 times, 200 ms apart, for a visible window whose name contains
            ' "(&X)".
            For i As Integer = 1 To 100
                button = Tool("xdotool", "search --onlyvisible --name ""\(&X\)""")
                If button.Length > 0 Then Exit For
                Threading.Thread.Sleep(200)
            Next
            ' Clicks at 10,10 inside the first window id the search printed; the process must then
            ' exit with code 0 within 20 seconds.
            Tool("xdotool", "mousemove --window " & button.Split(ControlChars.Lf)(0) & " 10 10 click 1")
            Assert.True(p.WaitForExit(20000), "the program did not end")
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    Private Function Tool(ByVal name As String, ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(name, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Output is read to the end before WaitForExit so a full pipe cannot stall the child.
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text.Trim
        End Using
    End Function

    <Fact>
    Public Sub FirstStartAsksForOrcaSettingsAndConnectsWithThem()
        ' Prepare(Nothing) leads to the first-start message recorded in Messages before the
        ' settings dialog appears.
        Prepare(Nothing)
        Answer(Of frmORCASetting2_2)(Sub(f)
                                         Assert.Equal("5432", f.txtPort.Text)
                                         f.txtServer.Text = "127.0.0.1"
                                         f.txtPort.Text = "55432"
                                         ' The first save lacks a password and is refused, leaving
                                         ' the dialog open; the second save succeeds, and the run
                                         ' connects with those values.
                                         f.cmdSave.PerformClick()
                                         Assert.True(f.Visible)
                                         f.txtPass.Text = "orca"
                                         f.cmdSave.PerformClick()
                                     End Sub)
        RunProgram(Sub(main) Assert.Equal(3, main.cmbKa.Items.Count))
        Assert.Equal({"初回起動:ORCAの接続設定を行って下さい。", "指定エラー:全項目の指定が必要です。"}, Messages)
        Assert.Contains("IPAddress=127.0.0.1", File.ReadAllLines(IniFile))
    End Sub

    <Fact>
    Public Sub ToolsOrcaSettingSavesAndCancelKeeps()
        Prepare()
        RunProgram(Sub(main)
                       Answer(Of frmORCASetting2_2)(Sub(f)
                                                        ' 55432 comes from the prepared settings; the first
                                                        ' save changes only the database name.
                                                        Assert.Equal("55432", f.txtPort.Text)
                                                        f.txtDBName.Text = "orca2"
                                                        f.cmdSave.PerformClick()
                                                    End Sub)
                       main.mnuToolORCA.PerformClick()
                       Answer(Of frmORCASetting2_2)(Sub(f)
                                                        f.txtDBName.Text = "other"
                                                        ' Cancel must leave orca2, which is reread from the
                                                        ' ini and carried into the connection string.
                                                        f.cmdCancel.PerformClick()
                                                    End Sub)
                       main.mnuToolORCA.PerformClick()
                   End Sub)
        Get_Sys_ORCA2()
        Assert.Equal("orca2", strORCADBName)
        Assert.Contains("Database=orca2", Create_Connection_Npgsql2())
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTitleAndVersion()
        Prepare()
        Dim shown As String = ""
        RunProgram(Sub(main)
                       Answer(Of frmAbout2)(Sub(f)
                                                shown = f.lblTitle.Text & "|" & f.lblVersion.Text
                                                f.cmdOK.PerformClick()
                                            End Sub)
                       main.mnuHelpAbout.PerformClick()
                   End Sub)
        ' Title and version come from the assembly attributes read by frmAbout2.
        Assert.Equal("ORCA 予約メール送信|バージョン 1.0.0.0", shown)
    End Sub
End Class
