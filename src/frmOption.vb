''' <summary>
''' Dialog for editing shared settings: eight doc texts, eight header texts, sender/CC/BCC mail
''' addresses, a caution-mail choice and a minute offset. On load it copies the shared values into
''' its controls. OK validates the minute offset, writes every control back into the shared
''' variables, calls Put_Sys and closes. Cancel closes without writing anything back, so the shared
''' values keep their state from before the dialog opened.
''' </summary>
Public Class frmOption

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Both checks run before any value is copied back, so a rejected entry leaves all shared
        ' settings unchanged.
        If Is_Numeric(Me.txtMinute.Text) = False Then
            MessageBox.Show("ｎ分前後は数字を指定して下さい。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' AndAlso binds tighter than OrElse, so this accepts -60..-1 or 1..60: "-30" passes,
            ' while "0" and "61" both fail and fall to the Else.
            If Integer.Parse(Me.txtMinute.Text) < 0 AndAlso Integer.Parse(Me.txtMinute.Text) >= -60 OrElse Integer.Parse(Me.txtMinute.Text) > 0 AndAlso Integer.Parse(Me.txtMinute.Text) <= 60 Then
            Else
                MessageBox.Show("60から-60の範囲で指定して下さい。", "入力チェック", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        Dim ret As Integer
        ' Slots 1 to 8 are filled; index 0 is never touched here.
        strDoc(1) = Me.txtDoc1.Text
        strDoc(2) = Me.txtDoc2.Text
        strDoc(3) = Me.txtDoc3.Text
        strDoc(4) = Me.txtDoc4.Text
        strDoc(5) = Me.txtDoc5.Text
        strDoc(6) = Me.txtDoc6.Text
        strDoc(7) = Me.txtDoc7.Text
        strDoc(8) = Me.txtDoc8.Text

        strHed(1) = Me.txtHed1.Text
        strHed(2) = Me.txtHed2.Text
        strHed(3) = Me.txtHed3.Text
        strHed(4) = Me.txtHed4.Text
        strHed(5) = Me.txtHed5.Text
        strHed(6) = Me.txtHed6.Text
        strHed(7) = Me.txtHed7.Text
        strHed(8) = Me.txtHed8.Text

        strMailFrom = Me.txtMailFrom.Text
        strMailCC = Me.txtMailCC.Text
        strMailBCC = Me.txtMailBCC.Text
        ' If neither option is checked, strCautionMail keeps its previous value.
        If Me.optMail1.Checked = True Then
            strCautionMail = "0"
        ElseIf Me.OptMail2.Checked = True Then
            strCautionMail = "1"
        End If
        intCautionMailTime = Integer.Parse(Me.txtMinute.Text)

        ' The result of Put_Sys is stored in ret but not examined; the form closes either way.
        ret = Put_Sys()
        Me.Close()

    End Sub

    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.frmMain.Icon
        Me.txtDoc1.Text = strDoc(1)
        Me.txtDoc2.Text = strDoc(2)
        Me.txtDoc3.Text = strDoc(3)
        Me.txtDoc4.Text = strDoc(4)
        Me.txtDoc5.Text = strDoc(5)
        Me.txtDoc6.Text = strDoc(6)
        Me.txtDoc7.Text = strDoc(7)
        Me.txtDoc8.Text = strDoc(8)

        Me.txtHed1.Text = strHed(1)
        Me.txtHed2.Text = strHed(2)
        Me.txtHed3.Text = strHed(3)
        Me.txtHed4.Text = strHed(4)
        Me.txtHed5.Text = strHed(5)
        Me.txtHed6.Text = strHed(6)
        Me.txtHed7.Text = strHed(7)
        Me.txtHed8.Text = strHed(8)

        Me.txtMailFrom.Text = strMailFrom
        Me.txtMailCC.Text = strMailCC
        Me.txtMailBCC.Text = strMailBCC

        ' Any value other than "0" or "1" sets neither option, leaving the designer's default
        ' selection.
        If strCautionMail = "0" Then
            Me.optMail1.Checked = True
        ElseIf strCautionMail = "1" Then
            Me.OptMail2.Checked = True
        End If
        Me.txtMinute.Text = intCautionMailTime.ToString

    End Sub
End Class
