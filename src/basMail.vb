Option Strict Off
Option Explicit On

Imports System.Net.Mail
Imports System.Net
Imports System.Net.NetworkInformation


Module basMail

    ''' <summary>
    ''' These module settings are filled by Get_Sys_SMTP, saved by Put_Sys_SMTP and used by
    ''' Send_Mail2. Send_Mail takes its server details as arguments instead.
    ''' </summary>
    Public strSMTPHost As String = ""              'メールサーバー
    Public intSMTPPort As Integer = 587           'メールサーバーのポート
    Public strSMTPUser As String = ""              '該当サーバーのユーザーID
    Public strSMTPPass As String = ""              '該当サーバーのパスワード

    'iniファイルからSMTP情報を取得する処理 
    Function Get_Sys_SMTP() As Integer

        Dim iRtn As Integer
        Dim alData As New System.Text.StringBuilder
        Dim iniPath As String
        Dim appPath2 As String

        Get_Sys_SMTP = 0

        'iniファイル名
        alData.Capacity = 256

        appPath2 = Get_AppPath2()
        If appPath2.EndsWith("\") = False Then
            appPath2 = appPath2 & "\"
        End If

        ' The ini path is the folder from Get_AppPath2, with a trailing backslash ensured,
        ' followed by Get_AppExeName2 and ".ini".
        iniPath = appPath2 & Get_AppExeName2() & ".ini"

        iRtn = GetPrivateProfileString("SMTP", "ServerName", "", alData, alData.Capacity, iniPath)
        strSMTPHost = alData.ToString

        iRtn = GetPrivateProfileString("SMTP", "PortNumber", "587", alData, alData.Capacity, iniPath)
        ' A missing key falls back to "587". A non-numeric value makes Integer.Parse throw, and
        ' that exception leaves the function.
        intSMTPPort = Integer.Parse(alData.ToString)

        iRtn = GetPrivateProfileString("SMTP", "UserName", "", alData, alData.Capacity, iniPath)
        strSMTPUser = alData.ToString

        iRtn = GetPrivateProfileString("SMTP", "UserPass", "", alData, alData.Capacity, iniPath)
        strSMTPPass = alData.ToString


    End Function

    'iniファイルにSMTP情報を書き込む処理 
    Function Put_Sys_SMTP() As Integer

        Dim iRtn As Integer
        Dim iniPath As String
        Dim appPath2 As String

        ' The return value is always 0. The results of the API calls are stored in iRtn but not
        ' checked.
        Put_Sys_SMTP = 0

        'iniファイル名
        appPath2 = Get_AppPath2()
        If appPath2.EndsWith("\") = False Then
            appPath2 = appPath2 & "\"
        End If

        iniPath = appPath2 & Get_AppExeName2() & ".ini"

        iRtn = WritePrivateProfileString("SMTP", "ServerName", strSMTPHost, iniPath)
        iRtn = WritePrivateProfileString("SMTP", "PortNumber", intSMTPPort.ToString.Trim, iniPath)
        iRtn = WritePrivateProfileString("SMTP", "UserName", strSMTPUser, iniPath)
        iRtn = WritePrivateProfileString("SMTP", "UserPass", strSMTPPass, iniPath)

    End Function

    'メール送信処理 
    Public Function Send_Mail(ByVal strwSMTP As String, ByVal intwPort As Integer, ByVal strwID As String, ByVal strwPass As String,
                              ByVal strwFrom As String, ByVal strwTo As String, ByVal strwSubject As String, ByVal strwBody As String) As Integer

        ' An invalid address makes this constructor throw before the Try, so the caller gets an
        ' exception rather than 1.
        Dim msg As MailMessage = New MailMessage(strwFrom, strwTo, strwSubject, strwBody)
        Dim smtp As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient(strwSMTP, intwPort)   '例：smtp.gmail.com

        smtp.EnableSsl = True
        smtp.Credentials = New System.Net.NetworkCredential(strwID, strwPass)
        ' The timeout is in milliseconds, so the send waits up to 100 seconds.
        smtp.Timeout = 100000

        Try
            smtp.Send(msg)

        Catch ex As Exception
            ' Send_Mail returns 1 on failure and 0 on success; the Finally block disposes both
            ' objects on either path.
            Return (1)

        Finally
            msg.Dispose()
            smtp.Dispose()
        End Try

        Send_Mail = 0

    End Function

    'メール送信　共通
    Public Function Send_Mail2(ByVal strSMTPFrom As String, ByVal strSMTPTo As String, ByVal strSMTPCc As String, ByVal strSMTPBcc As String, _
                               ByVal StrMailTitle As String, ByVal strMailText As String) As Integer

        Dim sendMessage As MailMessage
        Dim smtp As System.Net.Mail.SmtpClient

        ' Send_Mail2 uses the opposite convention to Send_Mail: it returns 1 on success. Failures
        ' are rethrown, so the caller sees an exception rather than a return value.
        Send_Mail2 = 0

        Try
            smtp = New System.Net.Mail.SmtpClient

            'SMTPサーバーの指定
            smtp.Host = strSMTPHost
            smtp.Port = intSMTPPort 'SMTPポートの指定

            smtp.EnableSsl = True
            smtp.Credentials = New System.Net.NetworkCredential(strSMTPUser, strSMTPPass)

            'メールを作成しSMTP送信
            sendMessage = New System.Net.Mail.MailMessage


            'メールを送信する
            Try

                'メールの送信元のメールアドレスとメールアドレスの表示名の指定
                sendMessage.From = New System.Net.Mail.MailAddress(strSMTPFrom)

                'メールの送信先のメールアドレス指定
                sendMessage.To.Add(New System.Net.Mail.MailAddress(strSMTPTo))       'To（指定可）
                ' Cc and Bcc each take one address and are added only when non-empty. Passing
                ' Nothing instead of "" makes Equals throw.
                If strSMTPCc.Equals(String.Empty) = False Then
                    sendMessage.CC.Add(New System.Net.Mail.MailAddress(strSMTPCc))      'Cc（指定可）
                End If
                If strSMTPBcc.Equals(String.Empty) = False Then
                    sendMessage.Bcc.Add(New System.Net.Mail.MailAddress(strSMTPBcc))     'Bcc（指定可）
                End If

                ' The subject is encoded separately from the body, because header text needs the
                ' encoded-word form built by ConvertBase64Subject.
                sendMessage.Subject = ConvertBase64Subject(System.Text.Encoding.GetEncoding("csISO2022JP"), StrMailTitle)     'メールの件名
                sendMessage.BodyEncoding = System.Text.Encoding.GetEncoding("csISO2022JP")
                sendMessage.Body = strMailText

                'メールの送信
                Try

                    smtp.Send(sendMessage)
                Catch ex As Exception
                    Console.WriteLine("例外が発生しました" & vbCrLf & "{0}", ex)
                    Throw ex
                End Try
            Finally
                ' sendMessage is checked for Nothing because this Finally also runs when creating
                ' the From or To address fails.
                If sendMessage IsNot Nothing Then sendMessage.Dispose()
                smtp.Dispose()
            End Try
            Send_Mail2 = 1
        Catch ex As Exception
            Send_Mail2 = 0
            Throw ex
        End Try

    End Function

    'メール送信　日本語対応　文字コード変換
    Public Function ConvertBase64Subject(subjectEncoding As System.Text.Encoding, sourceText As String) As String
        ' 件名をBase64エンコードする書式変数を作成 
        Dim strFmt As String = "=?{0}?B?{1}?="
        ' 件名をBase64エンコードして、書式変数の構造に出力し、それを返す 
        Return String.Format(strFmt, subjectEncoding.HeaderName, Convert.ToBase64String(subjectEncoding.GetBytes(sourceText), Base64FormattingOptions.None))
    End Function

End Module
