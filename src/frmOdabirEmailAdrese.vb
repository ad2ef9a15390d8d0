' A recipient-picker dialog that passes a prepared body, subject, attachment file name and CC list
' to SendMail. Load fills the grid with stored addresses whose MT is 0, and typing in txtPrimatelj
' re-queries that list as a substring filter. Clicking send combines the typed address with every
' ticked row into one comma-separated list, calls SendMail, and closes with OK. A typed address
' that parses is also saved to MT_Email. The Delete key removes the selected stored address.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls
Public Class frmOdabirEmailAdrese
    ''' <summary>
    ''' These fields hold the constructor arguments until send; _mEmailTo starts empty and is built
    ''' only in btn_salji_Click.
    ''' </summary>
    Dim _mfilename As String = ""
    Dim _mEmailTo As String = ""
    Dim _mBody As String = ""
    Dim _mSubject As String = ""
    Dim _mEmailCC As String = ""
    Public Sub New(ByVal mfilename As String, ByVal mBody As String, ByVal mSubject As String, ByVal mEmailCC As String)

        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer
        _mfilename = mfilename
        _mBody = mBody
        _mSubject = mSubject
        _mEmailCC = mEmailCC

    End Sub

    Private Sub frmOdabirEmailAdrese_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The MT=0 subset shown here is the same one DodajEmail inserts into and the Delete key
        ' removes from.
        gvPrimatelji.DataSource = SelectResult("Select EmailAdresa from MT_Email where MT=0 order by EmailAdresa", Nothing, True)
    End Sub

    Private Sub btn_salji_Click(sender As System.Object, e As System.EventArgs) Handles btn_salji.Click
        ' Both conditions must hold. A grid that has rows but no ticked row passes this check and
        ' is caught later at the empty-list check.
        If gvPrimatelji.RowCount < 1 And txtPrimatelj.Text = "" Then
            XtraMessageBox.Show(ml_string(4694, "Nema odabranih primatelja !!"), ml_string(1659, "Odabir primatelja mail-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            If txtPrimatelj.Text <> "" Then
                Try
                    ' Building a MailAddress validates the typed text. An unparsable address
                    ' throws, and the empty Catch skips it silently, so it is neither saved nor
                    ' sent to.
                    Dim m As MailAddress = New MailAddress(txtPrimatelj.Text)
                    DodajEmail(txtPrimatelj.Text)
                    _mEmailTo = _mEmailTo + "," + txtPrimatelj.Text
                Catch ex As Exception
                End Try
            End If
            For i As Integer = 0 To gvPrimatelji.RowCount - 1
                If gvPrimatelji.Rows(i).Cells("odabir").Value = True Then
                    _mEmailTo = _mEmailTo + "," + gvPrimatelji.Rows(i).Cells("EmailAdresa").Value
                End If

            Next
            _mEmailTo = Mid(_mEmailTo, 2)

            If _mEmailTo = "" Then
                XtraMessageBox.Show(ml_string(4694, "Nema odabranih primatelja !!"), ml_string(1659, "Odabir primatelja mail-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim mNaslov As String = _mSubject
                SendMail(_mBody, _mEmailTo, mNaslov, _mfilename, False, _mEmailCC)

                ' OK is returned only after SendMail has been called; the error paths leave the
                ' dialog open.
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        End If
    End Sub

    Private Sub DodajEmail(ByVal _novimail As String)
        Dim sltsql As String = ""
        Dim cmd1 As New SqlCommand(sltsql, myConnection)
        Try

            ' NOT EXISTS keeps repeated sends to the same address from adding duplicate MT=0 rows.
            ' The check uses @Email (the text box), while the insert uses @NoviMail; the only
            ' caller passes the same text to both.
            sltsql = "IF NOT EXISTS (SELECT * FROM dbo.MT_Email WHERE mt=0 AND EmailAdresa=@Email) BEGIN INSERT INTO dbo.MT_Email( MT ,EmailAdresa ,VrstaDokumenta , UserOrg ,DatumOrg) VALUES ( 0,@NoviMail,'',@UserOrg,@DatumOrg)" + "END "
            cmd1.CommandText = sltsql
            cmd1.Parameters.AddWithValue("@Email", txtPrimatelj.Text)
            cmd1.Parameters.AddWithValue("@NoviMail", If(_novimail, ""))
            cmd1.Parameters.AddWithValue("@UserOrg", If(gUserName, ""))
            ' The creation time is sent as formatted text rather than as a DateTime value.
            cmd1.Parameters.AddWithValue("@DatumOrg", Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss"))
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(1659, "Odabir primatelja mail-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub gvPrimatelji_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles gvPrimatelji.KeyDown
        ' The main-database check applies only to the Delete key.
        If e.KeyCode = Keys.Delete AndAlso OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' This guard keeps SelectedRows(0) below from being read on an empty grid.
        If gvPrimatelji.RowCount = 0 Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try

                Dim slttekst As String = "Delete from dbo.MT_Email WHERE mt=0 AND EmailAdresa=@Email "
                Dim cmd = New SqlClient.SqlCommand(slttekst, myConnection)
                ' Only the first selected row is deleted, matched by its address within MT=0.
                cmd.Parameters.AddWithValue("@Email", Convert.ToString(gvPrimatelji.SelectedRows(0).Cells("EmailAdresa").Value))
                cmd.ExecuteNonQuery()

                ' Reloads the list with the filter typed in txtPrimatelj and keeps ticked rows.
                Dim odabrani As New System.Collections.Generic.List(Of String)
                For Each r As System.Windows.Forms.DataGridViewRow In gvPrimatelji.Rows
                    If r.Cells("odabir").Value = True Then
                        odabrani.Add(Convert.ToString(r.Cells("EmailAdresa").Value))
                    End If
                Next
                ' The TextChanged handler is called directly to re-run the query, which replaces
                ' the DataSource and clears the ticks that the surrounding loops save and restore.
                txtPrimatelj_TextChanged(txtPrimatelj, EventArgs.Empty)
                For Each r As System.Windows.Forms.DataGridViewRow In gvPrimatelji.Rows
                    If odabrani.Contains(Convert.ToString(r.Cells("EmailAdresa").Value)) Then
                        r.Cells("odabir").Value = True
                    End If
                Next
                gvPrimatelji.Refresh()


            Catch ex As Exception

                XtraMessageBox.Show(ml_string(3414, "GREŠKA PRI BRISANJU") & vbNewLine & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub


    Private Sub gvPrimatelji_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvPrimatelji.CellContentClick

    End Sub

    Private Sub txtPrimatelj_TextChanged(sender As Object, e As EventArgs) Handles txtPrimatelj.TextChanged
        ' Quotes are doubled so the typed text stays inside the LIKE literal, e.g. o'b becomes
        ' o''b. Each keystroke reloads the grid and drops earlier ticks.
        gvPrimatelji.DataSource = SelectResult("Select EmailAdresa from MT_Email where MT=0 and EmailAdresa like '%" & txtPrimatelj.Text.Replace("'", "''") & "%'  order by EmailAdresa", Nothing, True)

    End Sub

End Class
