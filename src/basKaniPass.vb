Option Strict Off
Option Explicit On

Imports System.Net.Mail
Imports System.Net.NetworkInformation

Module basKaniPass

    Public intDedbugMode As Integer = 0

    ''' <summary>
    ''' Read from outside this module; nothing here assigns it.
    ''' </summary>
    Public strMemberHP As String                        'HPアドレス
    Public strProductID1 As String                      '製品ID1
    Public strProductID2 As String                      '製品ID2
    Public intPassHoushiki As Integer                   '制限方式

    ''' <summary>
    ''' Check_PassWord sets this to 1 only on a full match and to 0 only when an exception is
    ''' caught. A plain mismatch returns without touching it, so an earlier 1 stays.
    ''' </summary>
    Public intUserComplet As Integer                    '解除パスワード入力済(1:入力済 0:未入力)
    Public intFreeDay As Integer                        '残日数

    Public strPassMsg As String                         '解除パスワードメッセージ１
    Public strPassMsg2 As String                        '解除パスワードメッセージ２
    Public lngNoPassEnd As Integer                      'パスワード入力を行わない(0: 行う 1: 行わない)

    '解除パスワード生成処理
    Public Function Create_Pass(ByRef strWUID As String, ByRef intW1 As Integer, ByRef intW2 As Integer) As String

        ' The result is a random prefix of intW1 letters from A to J, then the converted ID
        ' reversed, then a random suffix of intW2 letters from C to L. For example, ID "A7Z"
        ' converts to "B2Z" and reverses to "Z2B"; with intW1=2 and intW2=1 a possible result is
        ' "CA" & "Z2B" & "E".
        Dim strCalcPass As String       '解除パスワード
        Dim strWid As String            'ユーザーＩＤ
        Dim intStrLeng As Integer       '文字列長
        Dim intChar As Integer          '数値
        Dim intChar1 As Integer         '数値１
        Dim intChar2 As Integer         '数値２
        Dim i As Integer                'ループカウンタ
        Dim strWork As String           'ワーク
        Dim strWP As String             'パスワード１
        Dim strWP2 As String            'パスワード２
        Dim strEndPass As String        '解除パスワード

        Create_Pass = ""

        '初期化
        intStrLeng = CInt(strWUID.Length)

        '変換文字列生成
        strWid = New String(" ", intStrLeng)   'スペースで初期化
        ' Each character of the ID is converted in place, so the converted string keeps the ID's
        ' length.
        For i = 1 To intStrLeng

            strWork = strWUID.Substring(i - 1, 1)


            '文字列判定
            If IsNumeric(strWork) Then  'Numericのときは数値

                intChar = CInt(strWork)
                ' A digit d becomes 9-d, so 0..9 maps to 9..0 and always stays a single character.
                intChar1 = 9 - intChar
                strWP = intChar1.ToString.Trim
                Mid(strWid, i, 1) = (strWP.Substring(0, 1))


            Else                        '英字のときはそのままのコードを加算

                intChar2 = 1
                ' Any other character becomes the next character code, except "Z", which is kept
                ' as it is.
                If strWork = "Z" Then intChar2 = 0
                strWP = (Chr(Asc(strWork) + intChar2))
                Mid(strWid, i, 1) = (strWP.Substring(0, 1))
            End If

        Next

        strWP = ""
        strWP2 = ""
        strEndPass = ""

        For i = 1 To intW1
            ' Int(Rnd()*10) gives 0..9, so the prefix codes are 65..74 (A to J) and the suffix
            ' codes below are 67..76 (C to L).
            strWP = strWP & Chr(CInt(Int(Rnd() * 10) + 65))
        Next

        For i = 1 To intW2
            strWP2 = strWP2 & Chr(CInt(Int(Rnd() * 10) + 67))
        Next

        ' This loop builds the converted ID back to front, so "B2Z" becomes "Z2B".
        For i = 1 To strWid.Length
            strEndPass = strEndPass & strWid.Substring(strWid.Length - i, 1)
        Next

        '解除パスワード命名
        strCalcPass = strWP & strEndPass & strWP2

        Return strCalcPass

    End Function


    '解除パスワード確認
    Public Function Check_PassWord(ByRef strWUID As String, ByRef strWUPass As String) As Integer

        Dim strWid As String        'ユーザーＩＤ
        Dim intStrLeng As Integer   '文字列長
        Dim intChar1 As Integer     '数値１
        Dim intChar2 As Integer     '数値２
        Dim i As Integer            'ループカウンタ
        Dim strWork As String       'ワーク１
        Dim strWork2 As String      'ワーク２
        Dim intCheck As Integer     '文字列数値

        Try
            ' The result starts as failure, so every early Return and the exception path report 1;
            ' only a complete match reaches the assignment of 0.
            Check_PassWord = 1

            '初期化
            intStrLeng = CInt(strWUID.Length)

            ' An empty password is rejected here. An empty ID is therefore never accepted either,
            ' because its password would have to be empty too.
            If strWUPass.Length = 0 Then
                Return ( 1 ) 'エラーの処理
            End If

            If (strWUID.Length <> strWUPass.Length) Then
                Return (1) 'エラーの処理
            End If

            '照合
            For i = 1 To intStrLeng

                strWork = strWUID.Substring(i - 1, 1)
                strWork2 = strWUPass.Substring(i - 1, 1)

                '文字列判定
                If IsNumeric(strWork) Then  'Numericのときは数値

                    intChar1 = CInt(strWork)
                    ' If the ID has a digit where the password has a non-digit, CInt throws and
                    ' the Catch below returns 1.
                    intChar2 = CInt(strWork2)

                    If intChar1 + intChar2 <> 9 Then
                        Return (1) 'エラーの処理
                    End If

                Else         '英字のときはそのままのコードを加算

                    intChar2 = 1

                    If strWork = "Z" Then
                        intChar2 = 0
                    End If

                    If strWork2 <> Chr(CInt(Asc(strWork) + intChar2)) Then
                        Return (1) 'エラーの処理
                    End If

                End If

            Next

            intUserComplet = 1
            Check_PassWord = 0

        Catch ex As Exception

            Check_PassWord = 1
            intUserComplet = 0

        End Try

    End Function


    'Mac Address 取得処理
    Public Function Get_MacNumber() As String

        ' 結果を受け取る配列
        Dim strMac1LIst() As NetworkInterface
        Dim strMac1 As String = ""

        ' ネットワークインタフェースの一覧を取得
        Dim n As NetworkInterface
        Dim p As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties

        strMac1LIst = NetworkInterface.GetAllNetworkInterfaces()
        ' MACアドレス一覧を表示
        For Each n In strMac1LIst
            ' Only an Ethernet interface with exactly this connection name is used, and the first
            ' one found wins. Otherwise the result stays "".
            If n.NetworkInterfaceType = NetworkInterfaceType.Ethernet AndAlso
               n.Name = "ローカル エリア接続" Then
                ' MACアドレスの表示
                strMac1 = n.GetPhysicalAddress.ToString()

                Exit For
            End If
        Next

        Get_MacNumber = strMac1

    End Function

    'ユーザーナンバー取得処理 
    Public Function Get_UserNumber() As String

        Dim AssemblyName As String = ""
        Dim RootKeyName As String
        Dim AppPath As String
        Dim B_Key As Microsoft.Win32.RegistryKey

        Get_UserNumber = ""

        Try
            AssemblyName = System.Reflection.Assembly.GetExecutingAssembly().Location
            AppPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            ' The key name comes from the executable's file name without its extension. For
            ' example, C:\App\Foo.exe gives "Foo" and the key Software\Foo\UserData under
            ' HKEY_CURRENT_USER.
            AssemblyName = AssemblyName.Replace(AppPath & "\", "")
            AssemblyName = AssemblyName.Replace(".EXE", "")
            AssemblyName = AssemblyName.Replace(".exe", "")
            RootKeyName = "Software\" & AssemblyName & "\UserData"
            ' The key is opened with write access even though it is only read here. A missing key
            ' yields Nothing, which gives "".
            B_Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RootKeyName, True)

            If B_Key Is Nothing Then
                AssemblyName = ""

            Else
                ' A missing "UserData" value also gives "". Any exception, for example from access
                ' rights, is caught below and likewise returns "".
                AssemblyName = CStr(B_Key.GetValue("UserData", ""))
                B_Key.Close()

            End If

            Return AssemblyName

        Catch ex As Exception
            AssemblyName = ""
            Return AssemblyName

        End Try

    End Function

    'ユーザーナンバー書込処理 
    Public Sub Put_UserNumber(ByRef strWData As String)

        Dim strstrGet As String = ""
        Dim AssemblyName As String = ""
        Dim RootKeyName As String
        Dim AppPath As String
        Dim B_Key As Microsoft.Win32.RegistryKey

        Try
            AssemblyName = System.Reflection.Assembly.GetExecutingAssembly().Location
            AppPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            AssemblyName = AssemblyName.Replace(AppPath & "\", "")
            AssemblyName = AssemblyName.Replace(".EXE", "")
            AssemblyName = AssemblyName.Replace(".exe", "")
            RootKeyName = "Software\" & AssemblyName & "\UserData"
            ' CreateSubKey opens the key if it already exists and creates it otherwise, so
            ' repeated calls overwrite the same value. Any failure is swallowed without a report.
            B_Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RootKeyName)
            B_Key.SetValue("UserData", strWData)
            B_Key.Close()

        Catch ex As Exception
            strstrGet = ""

        End Try

    End Sub

End Module
