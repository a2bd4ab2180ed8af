''' <summary>
''' Edits the SMTP host, port, user and password kept in shared variables: loading fills the text
''' boxes from them, saving checks the boxes, writes them back and calls Put_Sys_SMTP, and
''' cancelling closes without writing.
''' </summary>
Public Class frmOptionSMTP

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' The port must pass Is_Numeric before CInt runs, and if any check fails the form stays
        ' open.
        If Me.txtSMTPServer.Text.Length = 0 OrElse Me.txtSMTPUser.Text.Length = 0 OrElse Me.txtSMTPPass.Text.Length = 0 OrElse Is_Numeric(Me.txtSMTPPort.Text) = False Then
            MessageBox.Show("全項目の指定が必要です。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            strSMTPHost = Me.txtSMTPServer.Text
            intSMTPPort = CInt(Me.txtSMTPPort.Text)
            strSMTPUser = Me.txtSMTPUser.Text
            strSMTPPass = Me.txtSMTPPass.Text
            ' Runs only after all four shared values are assigned.
            Call Put_Sys_SMTP()
            Me.Close()
        End If

    End Sub


    Private Sub frmOptionSMTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        Me.txtSMTPServer.Text = strSMTPHost
        Me.txtSMTPPort.Text = intSMTPPort.ToString
        Me.txtSMTPUser.Text = strSMTPUser
        Me.txtSMTPPass.Text = strSMTPPass

    End Sub

End Class
