' Checks on load how many IDDB rows the Config table holds: with more than one it warns and ends
' the application, and with exactly one it clears the server, database, user, password and port
' fields and shows that IDDB. Saving is refused unless OvaBaza.IsGlavna is true; otherwise, when
' txtIDDB has text, a newly generated GUID is inserted into DBGlavna over the shared myConnection.
' The input controls share one keyboard pattern: focusing selects their content and Enter is
' turned into Tab. Every message text is passed to ml_string together with a number and a default
' text.
Imports DevExpress.XtraEditors

Public Class frmGlavnaDB

    Private Sub txtServer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.GotFocus
        ' Selects from position 0 up to 200 characters, so typing replaces the current value
        ' rather than appending to it.
        txtServer.Select(0, 200)
    End Sub

    Private Sub txtServer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtServer.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Queues a Tab keystroke, so Enter moves focus to the next control in tab order
            ' exactly as Tab would.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtServer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.LostFocus

    End Sub

    Private Sub txtServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged

    End Sub

    Private Sub txtBaza_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaza.GotFocus
        txtBaza.Select(0, 200)
    End Sub

    Private Sub txtBaza_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBaza.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtBaza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaza.LostFocus

    End Sub

    Private Sub txtBaza_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBaza.TextChanged

    End Sub

    Private Sub txtKorisnickoIme_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKorisnickoIme.GotFocus
        txtKorisnickoIme.Select(0, 200)
    End Sub

    Private Sub txtKorisnickoIme_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKorisnickoIme.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtKorisnickoIme_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKorisnickoIme.LostFocus

    End Sub

    Private Sub txtKorisnickoIme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKorisnickoIme.TextChanged

    End Sub

    Private Sub txtLozinka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLozinka.GotFocus
        txtLozinka.Select(0, 200)
    End Sub

    Private Sub txtLozinka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLozinka.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtLozinka_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLozinka.LostFocus

    End Sub

    Private Sub txtLozinka_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLozinka.TextChanged

    End Sub

    Private Sub nudPort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort.GotFocus
        ' Same select-all-on-focus rule as the text fields, applied to the port editor.
        nudPort.Select(0, 200)
    End Sub

    Private Sub nudPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPort.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort.LostFocus

    End Sub

    Private Sub nudPort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPort.ValueChanged

    End Sub

    Private Sub frmGlavnaDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vDT As DataTable = Nothing
        Dim objException As Exception
        Try
            ' Reads every IDDB row from Config; the row count alone decides which branch below
            ' runs.
            vDT = SelectResult("Select IDDB from Config", Nothing, True)
            ' With two or more rows, for example 2, the warning is shown and End then terminates
            ' the whole application at once, so no later code in this handler runs.
            If vDT.Rows.Count > 1 Then
                XtraMessageBox.Show(ml_string(3881, "POSTOJE DVIJE GLAVNE BAZE PODATAKA !!!") & vbNewLine & _
                     vbNewLine & ml_string(3882, "ZOVITE SERVIS !!!"), ml_string(3883, "VAŽNA NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End
            End If
            ' Only reached with one row here; with zero rows the fields keep their designer values
            ' and txtIDDB stays empty, which later makes Save insert nothing.
            If vDT.Rows.Count > 0 Then
                txtServer.Text = ""
                txtBaza.Text = ""
                txtKorisnickoIme.Text = ""
                txtLozinka.Text = ""
                nudPort.Value = 0
                txtServer2.Text = ""
                nudPort2.Value = 0

                ' The cell is converted to String implicitly; a DBNull IDDB would throw and be
                ' reported by the Catch below.
                txtIDDB.Text = vDT.Rows(0).Item("IDDB")
            End If
        Catch objException
            ' Any failure in the query or in filling the controls ends here and the form stays
            ' open.
            XtraMessageBox.Show(ml_string(3884, "GREŠKA PRI UČITAVANJU PODATAKA GLAVNE DB") & vbNewLine & vbNewLine & objException.Message, ml_string(3885, "GLAVNA DB"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Saving is blocked on a database that is not marked as the main one; the user only gets a
        ' message.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Dim strSQL As String = ""

        ' Uses the shared myConnection, which must already be open because ExecuteNonQuery throws
        ' on a closed connection.
        Dim objCommand As New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 lets the command wait without any time limit.
        objCommand.CommandTimeout = 0
        Dim strWhere As String = ""
        Dim objException As Exception
        Try

            ' txtIDDB only gates the insert; its text is not written to the table.
            If txtIDDB.Text <> "" Then
                ' A new GUID is made on every click, so each successful click adds one more
                ' DBGlavna row.
                Dim IDDBGlavna As System.Guid = System.Guid.NewGuid
                ' Guid.ToString gives only hex digits and hyphens in the 8-4-4-4-12 layout, so the
                ' value fits inside the quoted SQL literal.
                strSQL = "INSERT INTO DBGlavna (IDDB_GLAVNA) Values('" & IDDBGlavna.ToString & "')"
                objCommand.CommandText = strSQL
                objCommand.ExecuteNonQuery()
                XtraMessageBox.Show(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"), ml_string(3886, "GALAVNA DB"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch objException
            ' An insert failure is shown with the exception message; nothing is retried.
            XtraMessageBox.Show(ml_string(3887, "GREŠKA PRI SPREMANJU PODATAKA GLAVNE DB.") & vbNewLine & vbNewLine & objException.Message, ml_string(3885, "GLAVNA DB"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtServer2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer2.GotFocus
        txtServer2.Select(0, 200)
    End Sub

    Private Sub txtServer2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtServer2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtServer2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer2.LostFocus

    End Sub

    Private Sub txtServer2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServer2.TextChanged

    End Sub

    Private Sub nudPort2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort2.GotFocus
        ' Same select-all-on-focus rule as nudPort, for the second port editor.
        nudPort2.Select(0, 200)
    End Sub

    Private Sub nudPort2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudPort2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudPort2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPort2.LostFocus

    End Sub

    Private Sub nudPort2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPort2.ValueChanged

    End Sub

    ''' <summary>
    ''' txtIDDB follows the same Enter-as-Tab rule as the other inputs.
    ''' </summary>
    Private Sub txtIDDB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIDDB.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtIDDB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIDDB.TextChanged

    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the colour returned by postavi_boje replaces the
        ' designer's BackColor.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a shared DevExpress setting, so this swaps the message-box localizer
        ' for every DevExpress control in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
