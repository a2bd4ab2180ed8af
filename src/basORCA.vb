Option Strict Off
Option Explicit On

Imports Npgsql

Module basORCA

    'ORCA接続設定
    Public strORCAIPAddress As String = ""          'サーバー
    Public strORCAPort As String = "5432"           'ポート
    Public strORCADBName As String = "orca"         'データベース
    Public strORCAUser As String = "orca"           'ユーザー
    Public strORCAPass As String = ""               'パスワード
    Public strNpgsqlConnection As String            '接続文字列

    ''' <summary>
    ''' Two connections let NpgsqlConn2 run updates while NpgsqlDataRdr is still reading on
    ''' NpgsqlConn, since a connection carries only one open reader at a time.
    ''' </summary>
    Public NpgsqlConn As NpgsqlConnection
    Public NpgsqlConn2 As NpgsqlConnection
    Public NpgsqlCmd As NpgsqlCommand
    Public NpgsqlCmd2 As NpgsqlCommand
    ''' <summary>
    ''' One shared reader: each mode 1 query, on either connection, closes and replaces it.
    ''' </summary>
    Public NpgsqlDataRdr As NpgsqlDataReader
    Public NpgsqlConnOpen As Boolean
    Public strNowPatientID As String                '処理中の患者ID

    'マスター（1～件数）
    Public intORCAKaCount As Integer
    ''' <summary>
    ''' Master arrays run from 1 to their count; Load_Master leaves slot 0 empty.
    ''' </summary>
    Public strORCAKaCode() As String
    Public strORCAKaName() As String
    Public intORCADoctorCount As Integer
    Public strORCADoctorCode() As String
    Public strORCADoctorName() As String
    Public intORCAYoyakuDetailCount As Integer
    Public strORCAYoyakuDetailCode() As String
    Public strORCAYoyakuDetailName() As String
    Public intORCAYoyakuNaiyoCount As Integer
    Public strORCAYoyakuNaiyoCode() As String
    Public strORCAYoyakuNaiyoName() As String
    Public intORCAYoyakuRenrakuCount As Integer
    Public strORCAYoyakuRenrakuCode() As String
    Public strORCAYoyakuRenrakuName() As String

    Private Function Get_IniPath() As String

        ' Same folder and base name as the running assembly, with .ini in place of the extension.
        Return Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"

    End Function

    'iniファイルからORCA接続設定を取得する処理
    Public Function Get_Sys_ORCA2() As Integer

        ' One 256-character buffer serves all five reads; each read replaces its contents, so a
        ' value is cut to 255 characters, and a missing key takes the default given, the same as
        ' the field's initial value.
        Dim alData As New System.Text.StringBuilder(256)
        Dim iniPath As String = Get_IniPath()

        GetPrivateProfileString("ORCA", "IPAddress", "", alData, alData.Capacity, iniPath)
        strORCAIPAddress = alData.ToString
        GetPrivateProfileString("ORCA", "PortNumber", "5432", alData, alData.Capacity, iniPath)
        strORCAPort = alData.ToString
        GetPrivateProfileString("ORCA", "DBName", "orca", alData, alData.Capacity, iniPath)
        strORCADBName = alData.ToString
        GetPrivateProfileString("ORCA", "UserName", "orca", alData, alData.Capacity, iniPath)
        strORCAUser = alData.ToString
        GetPrivateProfileString("ORCA", "UserPass", "", alData, alData.Capacity, iniPath)
        strORCAPass = alData.ToString
        Return 0

    End Function

    'iniファイルにORCA接続設定を書き込む処理
    Public Function Put_Sys_ORCA2() As Integer

        Dim iniPath As String = Get_IniPath()

        WritePrivateProfileString("ORCA", "IPAddress", strORCAIPAddress, iniPath)
        WritePrivateProfileString("ORCA", "PortNumber", strORCAPort, iniPath)
        WritePrivateProfileString("ORCA", "DBName", strORCADBName, iniPath)
        WritePrivateProfileString("ORCA", "UserName", strORCAUser, iniPath)
        WritePrivateProfileString("ORCA", "UserPass", strORCAPass, iniPath)
        Return 0

    End Function

    'Npgsql接続文字列
    Public Function Create_Connection_Npgsql2() As String

        Dim csb As New NpgsqlConnectionStringBuilder
        csb.Host = strORCAIPAddress
        ' Integer.Parse throws when strORCAPort is not an integer; the builder escapes the other
        ' values, so characters such as ';' in the password stay inside it.
        csb.Port = Integer.Parse(strORCAPort)
        csb.Database = strORCADBName
        csb.Username = strORCAUser
        csb.Password = strORCAPass
        Return csb.ConnectionString

    End Function

    'SQL実行（intMode 1:結果をNpgsqlDataRdrに 0:結果なし）
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer) As Integer

        Return Execute_Query(NpgsqlConn, NpgsqlCmd, strSQL, intMode)

    End Function

    '２本目の接続でSQL実行（NpgsqlDataRdrを読み込み中の更新用）
    Public Function Execute_QueryNpgSQL2(ByVal strSQL As String, ByVal intMode As Integer) As Integer

        Return Execute_Query(NpgsqlConn2, NpgsqlCmd2, strSQL, intMode)

    End Function

    Private Function Execute_Query(ByVal conn As NpgsqlConnection, ByVal cmd As NpgsqlCommand, ByVal strSQL As String, ByVal intMode As Integer) As Integer

        ' A reader still open is closed first, except the one on NpgsqlConn while NpgsqlConn2 updates.
        If NpgsqlDataRdr IsNot Nothing AndAlso Not NpgsqlDataRdr.IsClosed AndAlso (intMode = 1 OrElse conn Is NpgsqlConn) Then NpgsqlDataRdr.Close()
        ' cmd and conn must already exist and conn must be open; errors surface as exceptions, so
        ' the result is always 0.
        cmd.Connection = conn
        cmd.CommandText = strSQL
        If intMode = 1 Then
            NpgsqlDataRdr = cmd.ExecuteReader()
        Else
            cmd.ExecuteNonQuery()
        End If
        Return 0

    End Function

    'マスター読込（コード・名称を1～件数に格納し、件数を返す）
    Private Function Load_Master(ByVal strSQL As String, ByRef strCode() As String, ByRef strName() As String) As Integer

        Dim intCount As Integer = 0

        ' Runs on NpgsqlConn, so any open reader there is closed first.
        Execute_QueryNpgSQL(strSQL, 1)
        ' Resetting to one empty slot drops the previous entries; with no rows the arrays keep
        ' only slot 0 and 0 is returned.
        ReDim strCode(0)
        ReDim strName(0)
        Do While NpgsqlDataRdr.Read
            intCount += 1
            ' Grown by one per row so the row number is the index: the third row lands in slot 3.
            ReDim Preserve strCode(intCount)
            ReDim Preserve strName(intCount)
            ' Trim strips leading and trailing spaces from code and name.
            strCode(intCount) = NpgsqlDataRdr.Item(0).ToString.Trim
            strName(intCount) = NpgsqlDataRdr.Item(1).ToString.Trim
        Loop
        ' Closed here so the next query on NpgsqlConn finds no open reader.
        NpgsqlDataRdr.Close()
        Return intCount

    End Function

    'コードから名称（intSkip: マスターのコードの先頭から除く文字数）
    Private Function Find_Name(ByVal strCode As String, ByVal strCodes() As String, ByVal strNames() As String, ByVal intCount As Integer, Optional ByVal intSkip As Integer = 0) As String

        ' Linear scan of slots 1 to intCount; the first match wins, and no match or a count of 0
        ' gives an empty string.
        For intPt As Integer = 1 To intCount
            ' The length check keeps Substring from throwing on short codes; with intSkip 1, a
            ' master code "A10" matches the asked code "10".
            If strCodes(intPt).Length >= intSkip AndAlso strCodes(intPt).Substring(intSkip) = strCode Then Return strNames(intPt)
        Next
        Return ""

    End Function

    'ORCA診療科マスター
    Public Function ORCA_Get_Ka_Data() As Integer
        ' Returns the row count, which intORCAKaCount must hold for ORCA_Get_KaName to see the
        ' loaded rows.
        Return Load_Master("SELECT srykacd, srykaname FROM tbl_srykamst ORDER BY srykacd", strORCAKaCode, strORCAKaName)
    End Function

    Public Function ORCA_Get_KaName(ByVal strCode As String) As String
        Return Find_Name(strCode, strORCAKaCode, strORCAKaName, intORCAKaCount)
    End Function

    'ORCA医師マスター（予約の drcd は医師コードそのもの、名称は drcd の先頭１文字を除いて引く）
    Public Function ORCA_Get_Doctor() As Integer
        Return Load_Master("SELECT drcd, drname FROM tbl_drmst ORDER BY drcd", strORCADoctorCode, strORCADoctorName)
    End Function

    Public Function ORCA_Get_Doctor_Name(ByVal strCode As String) As String
        Return Find_Name(strCode, strORCADoctorCode, strORCADoctorName, intORCADoctorCount, 1)
    End Function

    'ORCA予約詳細（診療内容）マスター
    Public Function ORCA_Get_Yoyaku_Detail() As Integer
        Return Load_Master("SELECT yykkbn, yykkbnname FROM tbl_yykkbnmst ORDER BY yykkbn", strORCAYoyakuDetailCode, strORCAYoyakuDetailName)
    End Function

    Public Function ORCA_Get_Yoyaku_Detail_Name(ByVal strCode As String) As String
        Return Find_Name(strCode, strORCAYoyakuDetailCode, strORCAYoyakuDetailName, intORCAYoyakuDetailCount)
    End Function

    'ORCA予約内容マスター
    Public Function ORCA_Get_Yoyaku_Naiyo() As Integer
        Return Load_Master("SELECT srynaiyo, srynaiyoname FROM tbl_srynaiyomst ORDER BY srynaiyo", strORCAYoyakuNaiyoCode, strORCAYoyakuNaiyoName)
    End Function

    Public Function ORCA_Get_Yoyaku_Naiyo_Name(ByVal strCode As String) As String
        Return Find_Name(strCode, strORCAYoyakuNaiyoCode, strORCAYoyakuNaiyoName, intORCAYoyakuNaiyoCount)
    End Function

    'ORCA予約連絡確認マスター
    Public Function ORCA_Get_Yoyaku_Renraku() As Integer
        Return Load_Master("SELECT kakren, kakrenname FROM tbl_kakrenmst ORDER BY kakren", strORCAYoyakuRenrakuCode, strORCAYoyakuRenrakuName)
    End Function

    Public Function ORCA_Get_Yoyaku_Renraku_Name(ByVal strCode As String) As String
        Return Find_Name(strCode, strORCAYoyakuRenrakuCode, strORCAYoyakuRenrakuName, intORCAYoyakuRenrakuCount)
    End Function

    '和暦変換（yyyymmdd → S45.03.21）
    Public Function Convert_ORCADate_Wareki2(ByVal strDate As String) As String

        ' Era letters and their start days run newest first, paired by index, so the first start
        ' not after the date picks the era.
        Dim strEra() As String = {"R", "H", "S", "T", "M"}
        Dim strStart() As String = {"20190501", "19890108", "19261225", "19120730", "18680908"}
        Dim intYear As Integer

        ' Anything not eight characters or not an Int32 comes back unchanged; an eight-character
        ' signed or space-padded number passes here but sorts below every start, so it also comes
        ' back unchanged.
        If strDate.Length <> 8 OrElse Is_Numeric(strDate) = False Then Return strDate
        For intPt As Integer = 0 To strStart.Length - 1
            ' Ordinal comparison of equal-length digit strings follows calendar order, so this
            ' tests "on or after this era's start".
            If String.CompareOrdinal(strDate, strStart(intPt)) >= 0 Then
                ' The era year is the calendar year minus the start year plus one: year 1970 in
                ' the S era gives 1970 − 1926 + 1 = 45, formatted S45.
                intYear = Integer.Parse(strDate.Substring(0, 4)) - Integer.Parse(strStart(intPt).Substring(0, 4)) + 1
                Return strEra(intPt) & intYear.ToString("00") & "." & strDate.Substring(4, 2) & "." & strDate.Substring(6, 2)
            End If
        Next
        ' Earlier than the oldest start, so no era applies.
        Return strDate

    End Function

End Module
