Public Class frmAbout2

    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The build file's assembly attributes of this program.
        Dim info As New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(GetType(frmAbout2).Assembly)

        Me.Icon = frmMain.Icon
        Me.Text = info.Title & " のバージョン情報"
        Me.lblTitle.Text = info.Title
        ' Version.ToString gives all four parts, so version 1.2 shows as 1.2.0.0.
        Me.lblVersion.Text = "バージョン " & info.Version.ToString
        Me.lblCopyright.Text = info.Copyright

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Me.Close()

    End Sub

End Class
