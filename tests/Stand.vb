Imports System.Text
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The settings file, send log and caught mails of the program under test, against the stand-ins
' that stubs/services.sh starts.
Public Module Stand
    ''' <summary>
    ''' The settings and log files live in the directory of the program's assembly.
    ''' </summary>
    Public ReadOnly AppDir As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Public ReadOnly IniFile As String = Path.Combine(AppDir, "ORCAYoyakuMail.ini")
    Public ReadOnly LogFile As String = Path.Combine(AppDir, "ORCAYoyakuMail.log")
    ''' <summary>
    ''' Caught mails arrive as files in mail/new under ORCA_STUBS, or under the default root when
    ''' that variable is unset.
    ''' </summary>
    Public ReadOnly MailDir As String = Path.Combine(If(Environment.GetEnvironmentVariable("ORCA_STUBS"), "/tmp/orca-yoyaku-stubs"), "mail", "new")
    ''' <summary>
    ''' The sample server's mails land in sample-mail/new, beside mail under the same root.
    ''' </summary>
    Public ReadOnly SampleMailDir As String = Path.Combine(MailDir, "..", "..", "sample-mail", "new")
    ''' <summary>
    ''' The yyyy/MM/dd form that the tests expect at the start of mail bodies.
    ''' </summary>
    Public ReadOnly Today As String = Date.Today.ToString("yyyy/MM/dd")

    ''' <summary>
    ''' Doc01 holds a literal backslash-n, which the sent body shows as a line break. CautionTime=30
    ''' gives the reminder test its 30-minute window.
    ''' </summary>
    Public Const Settings As String = "[ORCA]" & vbLf & "IPAddress=127.0.0.1" & vbLf & "PortNumber=55432" & vbLf & "DBName=orca" & vbLf & "UserName=orca" & vbLf & "UserPass=orca" & vbLf &
        "[SMTP]" & vbLf & "ServerName=localhost" & vbLf & "PortNumber=2525" & vbLf & "UserName=clinic" & vbLf & "UserPass=secret" & vbLf &
        "[Option]" & vbLf & "Hed01=ご予約のお知らせ" & vbLf & "Doc01=＊１ ＊２\n＊３ ＊４ ＊５" & vbLf & "Doc02=" & vbLf &
        "MailFrom=clinic@clinic.example" & vbLf & "MailCC=cc@clinic.example" & vbLf & "MailBCC=bcc@clinic.example" & vbLf & "CautionMail=1" & vbLf & "CautionTime=30" & vbLf

    ' Writes the settings file (none when text is Nothing), empties the log and the licence record.
    Public Sub Prepare(Optional ByVal text As String = Settings)
        If text Is Nothing Then File.Delete(IniFile) Else File.WriteAllText(IniFile, text)
        File.Delete(LogFile)
        Put_UserNumber("")
        ' Clearing Messages means each test sees only its own message boxes.
        Messages.Clear()
    End Sub

    Public Function LogLines() As String()
        ' Returns an empty array when no log was written, so counts start at zero after Prepare.
        Return If(File.Exists(LogFile), File.ReadAllLines(LogFile), New String() {})
    End Function

    Public Class Mail
        ''' <summary>
        ''' Case-insensitive, so lookups such as To or X-RcptTo match however the server spelled the
        ''' names.
        ''' </summary>
        Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Subject As String
        Public Body As String
    End Class

    ''' <summary>
    ''' Paths already returned, kept for the whole run across tests and both directories, so each
    ''' mail file is returned once.
    ''' </summary>
    Private ReadOnly Seen As New HashSet(Of String)

    ' The mails that the SMTP catcher (by default the one on 2525) received since the last call.
    Public Function NewMails(Optional ByVal dir As String = Nothing) As List(Of Mail)
        Dim jis As Encoding = Encoding.GetEncoding("iso-2022-jp")
        Dim mails As New List(Of Mail)
        ' Ordered by write time, then by name for files with equal times, so mails come back in
        ' sending order.
        For Each f In Directory.GetFiles(If(dir, MailDir)).OrderBy(Function(x) File.GetLastWriteTimeUtc(x)).ThenBy(Function(x) x)
            If Not Seen.Add(f) Then Continue For
            ' Read as Latin-1 so each byte becomes one char and the JIS bytes survive until
            ' decoding; CRLF is folded to LF.
            Dim raw As String = File.ReadAllText(f, Encoding.GetEncoding("iso-8859-1")).Replace(vbCrLf, vbLf)
            Dim split As Integer = raw.IndexOf(vbLf & vbLf)
            Dim m As New Mail
            ' A newline followed by a space or tab continues the previous header, so folded
            ' headers stay whole.
            For Each h In Regex.Split(raw.Substring(0, split), "\n(?![ \t])")
                Dim c As Integer = h.IndexOf(":"c)
                ' The name is the text before the first colon; a repeated header keeps its last
                ' value.
                m.Headers(h.Substring(0, c)) = h.Substring(c + 1).Trim
            Next
            ' Base64 encoded words in ISO-2022-JP are decoded in place, and other text is kept.
            ' Subject must be present, since the dictionary throws for a missing key.
            m.Subject = Regex.Replace(m.Headers("Subject"), "=\?iso-2022-jp\?B\?([^?]*)\?=", Function(x) jis.GetString(Convert.FromBase64String(x.Groups(1).Value)), RegexOptions.IgnoreCase)
            Dim body As String = raw.Substring(split + 2)
            If m.Headers("Content-Transfer-Encoding") = "quoted-printable" Then
                ' Soft breaks are removed first, then each =XX becomes the char of that byte
                ' value; for example, =3D becomes =.
                body = Regex.Replace(body.Replace("=" & vbLf, ""), "=([0-9A-F]{2})", Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 16)))
            End If
            ' Turns the chars back into bytes through Latin-1, then decodes them as ISO-2022-JP.
            ' Trailing newlines are dropped and LF becomes CRLF, to match expected strings built
            ' with vbCrLf.
            m.Body = jis.GetString(Encoding.GetEncoding("iso-8859-1").GetBytes(body)).TrimEnd(ControlChars.Lf).Replace(vbLf, vbCrLf)
            mails.Add(m)
        Next
        Return mails
    End Function
End Module
