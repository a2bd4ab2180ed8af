''' <summary>
''' Edits the connection settings held in basORCA: Load copies the five module values into the text
''' boxes; Save accepts them only when server, database, user and password are non-empty and the
''' port passes Is_Numeric, then stores them in the module fields, writes the ini file through
''' Put_Sys_ORCA2 and closes; Cancel closes and leaves both unchanged.
''' </summary>
Public Class frmORCASetting2_2

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        If Me.txtServer.Text.Length = 0 OrElse Me.txtDBName.Text.Length = 0 OrElse Me.txtUser.Text.Length = 0 OrElse Me.txtPass.Text.Length = 0 OrElse Is_Numeric(Me.txtPort.Text) = False Then
            MessageBox.Show("全項目の指定が必要です。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            strORCAIPAddress = Me.txtServer.Text
            strORCAPort = Me.txtPort.Text
            strORCADBName = Me.txtDBName.Text
            strORCAUser = Me.txtUser.Text
            strORCAPass = Me.txtPass.Text
            Call Put_Sys_ORCA2()
            Me.Close()
        End If

    End Sub

    Private Sub frmORCASetting2_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        Me.txtServer.Text = strORCAIPAddress
        Me.txtPort.Text = strORCAPort
        Me.txtDBName.Text = strORCADBName
        Me.txtUser.Text = strORCAUser
        Me.txtPass.Text = strORCAPass

    End Sub

End Class
