Option Strict Off
Option Explicit On

Imports System.IO

Module basCommon

    'プログラムのフォルダ
    Public Function Get_AppPath2() As String

        ' Folder of the running assembly; the .ini and .log files sit here.
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    End Function

    'プログラムのファイル名（拡張子なし）
    Public Function Get_AppExeName2() As String

        Return Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().Location)

    End Function

    'コマンドライン引数
    Public Function Get_CommandLine() As String

        ' Skips element 0, the program path, and rejoins the rest with single spaces, dropping any
        ' quotes around an argument.
        Return String.Join(" ", Environment.GetCommandLineArgs().Skip(1))

    End Function

    '数値チェック
    Public Function Is_Numeric(ByVal strWork As String) As Boolean

        Dim intWork As Integer

        ' Any Int32 with a sign or surrounding spaces passes; the parsed value itself is dropped.
        Return Integer.TryParse(strWork, intWork)

    End Function

    '送信ログ書込（プログラムのフォルダの <ファイル名>.log に１行追加）
    Public Function Log_Write(ByVal strEvent As String, ByVal strText As String) As Integer

        Dim strFileName As String = Get_AppPath2() & "\" & Get_AppExeName2() & ".log"

        ' CRLF pairs become a literal \n so a multi-line text stays on one tab-separated line;
        ' errors throw, otherwise 0 is returned.
        File.AppendAllText(strFileName, Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & strEvent & vbTab & strText.Replace(vbCrLf, "\n") & vbCrLf)
        Return 0

    End Function

End Module
