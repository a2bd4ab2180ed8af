''' <summary>
''' Licence dialog shown before the main window. It sets intUserComplet when it closes:
''' 1 registered, 0 trial, -1 end the program.
''' </summary>
Public Class frmKaniPass
    Dim strUserNumber As String         'ユーザー番号
    Dim strFirstDay As String           '初回起動日(yyyymmdd)
    Dim intRestDay As Integer           '試用の残日数
    ''' <summary>
    ''' Starts at -1 so any close that sets nothing else, such as the title-bar close button, ends
    ''' the program through FormClosed.
    ''' </summary>
    Dim intResult As Integer = -1       '閉じる時の intUserComplet

    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The user number and the first start are kept together, with the release password once
        ' it is accepted: "user number,yyyymmdd[,password]".
        Dim strData() As String = Get_UserNumber().Split(","c)

        ' With no stored data, or only one field, a new user number is built by Create_Pass and
        ' today becomes the first day, saved at once so later starts count from it.
        If strData.Length < 2 Then
            strData = New String() {Create_Pass(strProductID1 & Get_MacNumber() & strProductID2, 2, 2), Date.Today.ToString("yyyyMMdd")}
            Put_UserNumber(String.Join(",", strData))
        End If
        strUserNumber = strData(0)
        strFirstDay = strData(1)
        ' Elapsed days are subtracted from intFreeDay: with intFreeDay 30 and a first day 10 days
        ' back, 20 remain; the value goes negative after expiry.
        intRestDay = intFreeDay - (Date.Today - Date.ParseExact(strFirstDay, "yyyyMMdd", Nothing)).Days

        If strData.Length > 2 AndAlso Check_PassWord(strUserNumber, strData(2)) = 0 Then
            '登録済
            intResult = 1
            ' A valid stored password skips the dialog, which closes from Load with intResult 1.
            Me.Close()
            Exit Sub
        End If

        Me.txtUserNumber.Text = strUserNumber
        Me.lblHP.Text = strMemberHP
        Me.lblRestDay.Text = "試用期間の残り日数：" & Math.Max(intRestDay, 0).ToString & "日"

    End Sub

    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click

        If Check_PassWord(strUserNumber, Me.txtPassword.Text) <> 0 Then
            MessageBox.Show("解除パスワードが違います。", "解除パスワード", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Keeping the accepted password as the third field lets Load pass the check on every later
        ' start.
        Put_UserNumber(strUserNumber & "," & strFirstDay & "," & Me.txtPassword.Text)
        intResult = 1
        Me.Close()

    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click

        ' At zero or fewer days the trial is refused, and the closing value -1 ends the program.
        If intRestDay <= 0 Then
            MessageBox.Show("試用期間が終了しました。解除パスワードを入力して下さい。", "試用期間終了", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            intResult = -1
        Else
            intResult = 0
        End If
        Me.Close()

    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click

        intResult = -1
        Me.Close()

    End Sub

    Private Sub frmKaniPass_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        intUserComplet = intResult

    End Sub

End Class
