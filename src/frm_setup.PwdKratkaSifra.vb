' When at least one operator has AD=1 (PostojeOper), leaving the password box looks up that
' operator by user name and password and fills the code, name and short code. Enter in the
' short-code box moves focus to the next control.
Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtPwd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPwd.LostFocus
        If PostojeOper = False Then Exit Sub
        Try


            ' PostavkeSelectResult returns Nothing on a failed query, so Rows.Count then throws
            ' and the Catch shows the message.
            Dim DTOper As DataTable = PostavkeSelectResult("Select * from Operateri where UserName='" & Replace(txtUserName.Text, "'", "''") & "' and pwd='" & Replace(txtPwd.Text, "'", "''") & "' and AD=1")
            If DTOper.Rows.Count = 0 Then
                Poruka(ml_string(4366, "KORISNIČKO IME I ZAPORKA NISU ISPRAVNI !"))
                txtUserName.Focus()
            Else
                txtSifra.Text = DTOper.Rows(0)("Sifra")
                txtIme.Text = DTOper.Rows(0)("ImeOperatera")
                nudKratkaSifra.Value = DTOper.Rows(0)("KratkaSifra")
            End If
        Catch ex As Exception
            Poruka(ex.Message)
        End Try


    End Sub

    Private Sub txtPwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwd.TextChanged

    End Sub

    Private Sub nudKratkaSifra_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKratkaSifra.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Chr(9) sends a Tab keystroke.
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Private Sub nudKratkaSifra_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKratkaSifra.ValueChanged

    End Sub
End Class
