''' <summary>
''' Loads mail settings from an INI file named after the executable in the application folder, and
''' saves them back, all under the "Option" section. Get_Sys fills the public fields that callers
''' share, and Put_Sys writes those same fields back, so edits made between the two calls are kept.
''' Message bodies are stored with a literal \n in place of each line break. Both functions return
''' 0.
''' </summary>
Module basORCA_Yoyaku_Mail
    Public strMailFrom As String
    Public strMailCC As String
    Public strMailBCC As String
    Public strCautionMail As String
    Public intCautionMailTime As Integer
    ''' <summary>
    ''' Indexes 1 to 8 hold the entries keyed Doc01 to Doc08 and Hed01 to Hed08; slot 0 is never
    ''' read or written here.
    ''' </summary>
    Public strDoc(8) As String
    Public strHed(8) As String
    Public Function Get_Sys() As Integer
        Get_Sys = 0
        Dim intLen As Integer
        Dim sb As New System.Text.StringBuilder
        ' Values longer than 255 characters come back cut off, because the API fills at most this
        ' buffer less its terminating null.
        sb.Capacity = 256
        Dim strFileName As String = Get_AppPath2()
        ' Adds the separator only when the path lacks one, so both "C:\App" and "C:\App\" lead to
        ' "C:\App\" plus the exe name plus ".ini".
        If strFileName.EndsWith("\") = False Then strFileName += "\"
        strFileName = strFileName & Get_AppExeName2() & ".ini"
        For index As Integer = 1 To 8
            intLen = GetPrivateProfileString("Option", "Doc" & index.ToString("00"), "", sb, sb.Capacity, strFileName)
            strDoc(index) = sb.ToString
            strDoc(index) = strDoc(index).Replace("\n", vbCrLf)
            intLen = GetPrivateProfileString("Option", "Hed" & index.ToString("00"), "", sb, sb.Capacity, strFileName)
            strHed(index) = sb.ToString
        Next
        intLen = GetPrivateProfileString("Option", "MailFrom", "", sb, sb.Capacity, strFileName)
        strMailFrom = sb.ToString
        intLen = GetPrivateProfileString("Option", "MailCC", "", sb, sb.Capacity, strFileName)
        strMailCC = sb.ToString
        intLen = GetPrivateProfileString("Option", "MailBCC", "", sb, sb.Capacity, strFileName)
        strMailBCC = sb.ToString
        intLen = GetPrivateProfileString("Option", "CautionMail", "0", sb, sb.Capacity, strFileName)
        strCautionMail = sb.ToString
        intLen = GetPrivateProfileString("Option", "CautionTime", "0", sb, sb.Capacity, strFileName)
        ' A missing key yields "0"; a value that is not an integer makes Integer.Parse throw.
        intCautionMailTime = Integer.Parse(sb.ToString)

    End Function
    Public Function Put_Sys() As Integer
        Put_Sys = 0
        Dim intLen As Integer
        Dim strFileName As String = Get_AppPath2()
        If strFileName.EndsWith("\") = False Then strFileName += "\"
        strFileName = strFileName & Get_AppExeName2() & ".ini"
        For index As Integer = 1 To 8
            ' Inverse of the \n expansion in Get_Sys, so the message text fits on one INI line;
            ' strDoc keeps its line breaks.
            intLen = WritePrivateProfileString("Option", "Doc" & index.ToString("00"), strDoc(index).Replace(vbCrLf, "\n"), strFileName)
            intLen = WritePrivateProfileString("Option", "Hed" & index.ToString("00"), strHed(index), strFileName)
        Next
        intLen = WritePrivateProfileString("Option", "MailFrom", strMailFrom, strFileName)
        intLen = WritePrivateProfileString("Option", "MailCC", strMailCC, strFileName)
        intLen = WritePrivateProfileString("Option", "MailBCC", strMailBCC, strFileName)
        intLen = WritePrivateProfileString("Option", "CautionMail", strCautionMail, strFileName)
        intLen = WritePrivateProfileString("Option", "CautionTime", intCautionMailTime.ToString, strFileName)
    End Function
End Module
