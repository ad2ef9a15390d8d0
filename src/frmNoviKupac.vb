' Dialog for entering or editing a record in AdresarEvidencijski, keyed by the ID held in
' nudIDKupca, where 0 means a new record. Leaving the MB or OIB box looks up an existing row and
' fills the other fields, so a match turns the later save into an UPDATE, while no match clears
' the fields and resets the ID to 0 so the save becomes an INSERT. btnOdaberi validates, saves,
' reloads the grid on frmFindKupac, selects the saved row there, passes its ID through mKupac and
' closes. Enter acts as Tab in the text boxes, and entering a box selects its text.
Imports System.Data.SqlClient
Public Class frmNoviKupac

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub txtNaziv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.GotFocus
        ' Selecting the whole text means typing replaces the old value instead of appending to it;
        ' the other GotFocus handlers do the same.
        txtNaziv.Select(0, Len(txtNaziv.Text))
    End Sub
    Private Sub txtAdresa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.GotFocus
        txtAdresa.Select(0, Len(txtAdresa.Text))
    End Sub
    Private Sub txtGrad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.GotFocus
        txtGrad.Select(0, Len(txtGrad.Text))
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        Dim sTXT As String = ""
        Dim sNC As New SqlCommand("", myConnection)
        ' OIB is checked before Naziv, so with both empty only the OIB message shows and focus
        ' returns to txtOIB.
        If Len(txtOIB.Text) = 0 Then
            Poruka(ml_string(3288, "UPIŠITE OIB !"))
            txtOIB.SelectAll()
            txtOIB.Focus()
        Else
            If Len(txtNaziv.Text) = 0 Then
                poruka_radim(True, "", "")
                Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
                txtNaziv.Select(0, Len(txtNaziv.Text))
                txtNaziv.Focus()
            Else
                Try
                    ' Zero marks a new record; any other value is the ID loaded by a lookup and is
                    ' updated in place.
                    If nudIDKupca.Value = 0 Then
                        Dim dt As DataTable
                        ' The remainder by 100000000 keeps only the last eight digits of the
                        ' highest ID for this MT, its running sequence; with no rows IsNull yields
                        ' 0, so the first record gets sequence 1.
                        dt = SelectResultThread("Select IsNull(Max(ID) % 100000000, 0) as Br from AdresarEvidencijski where MT=" & (nudMT.Value))
                        ' The ID is built as text and then converted: "99", MT padded to five
                        ' digits, "000", and the next sequence padded to eight. For MT 12 and Br
                        ' 41 the pieces are 99, 00012, 000 and 00000042.
                        Dim NoviKorisnik As Long = 99 & nudMT.Value.ToString.PadLeft(5, "0"c) & "000" & (dt.Rows(0)("Br") + 1).ToString.PadLeft(8, "0"c)
                        ' IDENTITY_INSERT is switched on only around this statement so the
                        ' computed ID can be written into the identity column. Quotes in user text
                        ' are doubled, the postcode goes into both PTT and PTT2, the columns from
                        ' VanjskiID to SerijskiBrojKnjiziceVozila get empty strings, and UserOrg
                        ' and DatumOrg record the current user and local time.
                        sTXT = "SET IDENTITY_INSERT AdresarEvidencijski ON; INSERT INTO AdresarEvidencijski (ID,MT,MB,PB,Naziv,Adresa,PTT,Grad,UserOrg,DatumOrg,VanjskiID,Tel,Fax,Email,IzdavateljKnjiziceVozila,SerijskiBrojKnjiziceVozila,PTT2,Drzava,id_drzave) Values (" & NoviKorisnik & "," & nudMT.Value & ",'" & Replace(txtMB.Text, "'", "''") & "','" & Replace(txtOIB.Text, "'", "''") & "','" & Replace(txtNaziv.Text, "'", "''") & "','" + Replace(txtAdresa.Text, "'", "''") + "','" + Replace(txtPTT.Text, "'", "''") + "','" + Replace(txtGrad.Text, "'", "''") + "','" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','','','','','','','" + Replace(txtPTT.Text, "'", "''") + "','" + Replace(txtDrzava.Text, "'", "''") + "'," & nudIDDrzave.Value & "); SET IDENTITY_INSERT AdresarEvidencijski OFF"
                        sNC.CommandText = sTXT
                        sNC.ExecuteNonQuery()

                        ' Storing the new ID lets the grid search below find the inserted row.
                        nudIDKupca.Value = NoviKorisnik
                    Else
                        ' Matching on both ID and MT means that if MT differs from the stored row,
                        ' no row is updated. PTT2 follows PTT, as in the insert.
                        sNC.CommandText = "UPDATE AdresarEvidencijski SET  Naziv='" & Replace(txtNaziv.Text, "'", "''") & "',  Adresa='" & Replace(txtAdresa.Text, "'", "''") & "', PTT='" & Replace(txtPTT.Text, "'", "''") & "', PTT2='" & Replace(txtPTT.Text, "'", "''") & "', MB='" & Replace(txtMB.Text, "'", "''") & "', PB='" & Replace(txtOIB.Text, "'", "''") & "', Grad='" & Replace(txtGrad.Text, "'", "''") & "', Drzava='" & Replace(txtDrzava.Text, "'", "''") & "', id_drzave=" & nudIDDrzave.Value & " WHERE ID=" & nudIDKupca.Value & " and MT=" & nudMT.Value

                        sNC.ExecuteNonQuery()
                    End If


                    ' Reloads every record, sorted by name, into the search form's grid so the
                    ' saved row appears with its current values.
                    frmFindKupac.dgvKupci.DataSource = SelectResult("Select ID,Naziv from AdresarEvidencijski ORDER BY Naziv", Nothing, True)


                    Try
                        If frmFindKupac.dgvKupci.RowCount > 0 Then
                            For i As Integer = 0 To frmFindKupac.dgvKupci.RowCount - 1

                                If frmFindKupac.dgvKupci.Rows(i).Cells("ID").Value = nudIDKupca.Value Then
                                    frmFindKupac.dgvKupci.ClearSelection()
                                    frmFindKupac.dgvKupci.Rows(i).Selected = True
                                    ' Scrolls so the selected row sits three rows below the top
                                    ' where possible: for i = 10 the first visible row is 7, while
                                    ' rows 0 to 2 leave the grid at the top.
                                    If i >= 3 Then
                                        frmFindKupac.dgvKupci.FirstDisplayedScrollingRowIndex = i - 3
                                    Else
                                        frmFindKupac.dgvKupci.FirstDisplayedScrollingRowIndex = 0
                                    End If
                                    Exit For
                                End If
                            Next
                        End If

                        ' Hands the saved ID back to the search form. An exception while scanning
                        ' the grid skips this assignment and is swallowed, so it never shows the
                        ' save error below.
                        frmFindKupac.mKupac = nudIDKupca.Value
                    Catch ex As Exception

                    End Try

                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4692, "GREŠKA PRI SPREMANJU PODATAKA KUPCA !") & vbNewLine & ex.Message, ml_string(4693, "R-1 KUPCI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                ' Reached both after a successful save and after the error box, so once OIB and
                ' Naziv are filled the dialog always closes.
                Me.Close()
            End If
        End If
    End Sub


    Private Sub txtAdresa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdresa.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sending Tab moves focus to the next control, which in turn fires the LostFocus
            ' handlers that run the MB and OIB lookups.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txtGrad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrad.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub frmNoviKupac_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, so returning to the dialog puts the caret
        ' back in MB.
        txtMB.Focus()
    End Sub

    Private Sub frmAdresarR1Evidencijski_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub txtNaziv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNaziv.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtAdresa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.LostFocus

    End Sub

    Private Sub txtGrad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.LostFocus

    End Sub

    Private Sub txtNaziv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.LostFocus
        ' An empty name is reported and focus is pulled back, so the user cannot leave this box
        ' while it is blank.
        If Len(txtNaziv.Text) = 0 Then
            poruka_radim(True, "", "")
            Poruka(ml_string(3323, "UPIŠITE NAZIV !"))
            txtNaziv.Select(0, Len(txtNaziv.Text))
            txtNaziv.Focus()
        Else

        End If

    End Sub
    Sub NađiPoMB()
        Dim dtKupci As DataTable
        Try
            ' Only the first matching row is used when several share the same MB. Copying its ID
            ' into nudIDKupca makes the next save an UPDATE.
            dtKupci = SelectResult("Select * from AdresarEvidencijski where MB='" & Replace(txtMB.Text, "'", "''") & "'", Nothing, True)

            If dtKupci.Rows.Count > 0 Then

                txtNaziv.Text = dtKupci.Rows(0)("Naziv")
                nudIDKupca.Value = dtKupci.Rows(0)("ID")
                txtAdresa.Text = dtKupci.Rows(0)("Adresa")
                txtGrad.Text = dtKupci.Rows(0)("Grad")
                txtPTT.Text = dtKupci.Rows(0)("PTT")
                txtOIB.Text = dtKupci.Rows(0)("PB")
                txtDrzava.Text = dtKupci.Rows(0)("Drzava")
                nudIDDrzave.Value = dtKupci.Rows(0)("id_drzave")

            Else
                ' No match resets the ID to 0 so saving inserts a new record; txtMB keeps what was
                ' typed.
                txtNaziv.Text = ""
                nudIDKupca.Value = 0
                txtAdresa.Text = ""
                txtGrad.Text = ""
                txtPTT.Clear()
                txtOIB.Text = ""
                txtDrzava.Clear()
                nudIDDrzave.Value = 0

            End If
            dtKupci = Nothing

        Catch ex As Exception
            dtKupci = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Works like NađiPoMB but searches the PB column with the OIB text, fills txtMB instead of
    ''' txtOIB, and keeps the typed OIB when nothing matches.
    ''' </summary>
    Sub NađiPoOIBU()
        Dim dtKupci As DataTable
        Try
            dtKupci = SelectResult("Select * from AdresarEvidencijski where PB='" & Replace(txtOIB.Text, "'", "''") & "'", Nothing, True)

            If dtKupci.Rows.Count > 0 Then

                txtNaziv.Text = dtKupci.Rows(0)("Naziv")
                nudIDKupca.Value = dtKupci.Rows(0)("ID")
                txtAdresa.Text = dtKupci.Rows(0)("Adresa")
                txtGrad.Text = dtKupci.Rows(0)("Grad")
                txtPTT.Text = dtKupci.Rows(0)("PTT")
                txtMB.Text = dtKupci.Rows(0)("MB")
                txtDrzava.Text = dtKupci.Rows(0)("Drzava")
                nudIDDrzave.Value = dtKupci.Rows(0)("id_drzave")

            Else
                txtNaziv.Text = ""
                nudIDKupca.Value = 0
                txtAdresa.Text = ""
                txtGrad.Text = ""
                txtPTT.Clear()

                txtMB.Text = ""
                txtDrzava.Clear()
                nudIDDrzave.Value = 0


            End If
            dtKupci = Nothing

        Catch ex As Exception
            dtKupci = Nothing
        End Try

    End Sub


    Private Sub txtMB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMB.GotFocus
        txtMB.Select(0, Len(txtMB.Text))
    End Sub

    Private Sub txtMB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMB.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtMB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMB.LostFocus
        ' The MB lookup runs only while OIB is still empty, so once OIB holds a value, changing MB
        ' no longer reloads the record.
        If txtMB.Text <> "" And txtOIB.Text = "" Then
            NađiPoMB()

        End If
    End Sub

    Private Sub txtOIB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOIB.GotFocus
        txtOIB.Select(0, Len(txtOIB.Text))
    End Sub

    Private Sub txtOIB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOIB.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOIB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOIB.LostFocus
        ' OIB is required: an empty box is reported and takes focus back, and the lookup by OIB
        ' runs only when MB is empty.
        If Len(txtOIB.Text) = 0 Then
            Poruka(ml_string(3288, "UPIŠITE OIB !"))
            txtOIB.SelectAll()
            txtOIB.Focus()
        Else
            If txtMB.Text = "" And txtOIB.Text <> "" Then
                NađiPoOIBU()

            End If
        End If
    End Sub

    Private Sub txtPTT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTT.GotFocus
        txtPTT.Select(0, Len(txtPTT.Text))
    End Sub

    Private Sub txtPTT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPTT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtPTT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTT.LostFocus

    End Sub

    Private Sub txtGrad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrad.TextChanged

    End Sub

    Private Sub txtOIB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOIB.TextChanged

    End Sub

    Private Sub txtNaziv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The form colour comes from postavi_boje, and MsgBoxLocalizer becomes the active
        ' DevExpress localizer, which affects every DevExpress message box shown afterwards,
        ' including the save error above.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
