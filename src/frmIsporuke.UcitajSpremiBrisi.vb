' Manages delivery documents stored in the Isporuke table for the year chosen on the form: it
' lists them in a grid, loads one into the edit fields, and saves it as a new or changed row. It
' also deletes or cancels a document, and prints either the current one or all documents in a date
' range. Postavi is the common reset after every load, save, delete and cancel. It stores the ID
' to highlight in mGridIndex, reloads the grid and clears the fields. dgv_DataBindingComplete then
' uses mGridIndex to select a row. A grid click calls UcitajDok, whose Status branch decides which
' of the save, delete/cancel, close and attachment buttons are usable.
Imports DevExpress.XtraEditors

Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmIsporuke_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        nudGodina.Value = Date.Now.Year
        dtpDatum.Value = Date.Now

        ' The country list leaves out the row whose ID equals mDrzava; IDs are the combo values
        ' that are written to IDDrzave on save.
        cboDrzava.DataSource = SelectResult("Select id,Drzava from Drzave where ID <>" & mDrzava & " order by ID", Nothing, True)
        cboDrzava.DisplayMember = "Drzava"
        cboDrzava.ValueMember = "ID"

        ' Passing -1 makes the grid select its last row after binding instead of a specific ID,
        ' and leaves the form ready for a new document.
        Postavi(-1)

        btnBrisi.Visible = False
        btnZakljuci.Visible = False

        btn_prilogRN.Visible = False

    End Sub

    ''' <summary>
    ''' GridIndex is a document ID, or -1 for none. It is stored before Ucitaj rebinds the grid,
    ''' because the binding-complete handler reads it while the grid is being refreshed. nudID is
    ''' set to 0 at the end, so even after a save the form is back in new-document mode while the
    ''' grid highlights the saved row. The date and country fields keep their current values.
    ''' </summary>
    Private Sub Postavi(ByVal GridIndex As Integer)
        mGridIndex = GridIndex

        Ucitaj(nudGodina.Value)

        ' Proposes the next number for the year, e.g. 41 existing as the highest gives 42; an
        ' empty year gives 1.
        nudBroj.Value = ZadnjiBroj() + 1

        txtRegistracija.Clear()
        nudZavisniTrosak.Value = 0
        nudTecaj.Value = 1
        nudBrojKoleta.Value = 0
        nudTezina.Value = 0

        txtOpis.Clear()
        nudID.Value = 0

        lblStatusDok.Visible = False
        lblStatusDok.Text = ""
        btnSpremi.Enabled = True

        btnBrisi.Visible = False
        btnZakljuci.Visible = False

        btn_prilogRN.Visible = False

        nudGodina.Focus()
        nudGodina.Select(0, 10)
    End Sub

    ''' <summary>
    ''' Status codes are turned into text in SQL (1 Otvoreno, 2 Zaključeno, 3 Storno);
    ''' dgv_DataBindingComplete colours cells by comparing against these exact strings, so the two
    ''' must change together.
    ''' </summary>
    Private Sub Ucitaj(ByVal Godina As Integer)
        Try

            Dim rtb As DataTable
            rtb = SelectResult(" Select Isporuke.ID,Isporuke.Godina,Isporuke.Broj,Isporuke.Datum,Isporuke.Opis,Isporuke.Registracija," _
                               & "Isporuke.ZavisniTrosak as Trosak, Isporuke.TecajHRK as Tecaj,Isporuke.BrojKoleta,Isporuke.Tezina,Drzave.Drzava, " _
                               & "case when Isporuke.Status=1 then 'Otvoreno' when Isporuke.Status=2 then 'Zaključeno' when Isporuke.Status=3 then 'Storno' end as Status " _
                               & "from Isporuke inner join Drzave on Isporuke.IDDrzave=Drzave.ID " _
                               & "where Isporuke.Godina=" & Godina & " order by Isporuke.Broj", Nothing, True)
            dgv.DataSource = rtb
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4193, "GREŠKA PRI UČITAVANJU ISPORUKA") & vbNewLine & vbNewLine & ex.Message, _
                                ml_string(4194, "ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Looks the document up by year and number, not by ID, and copies the first matching row into
    ''' the fields. When no row matches, the button state falls back to that of an unsaved document.
    ''' </summary>
    Private Sub UcitajDok(ByVal Godina As Integer, ByVal Broj As Integer)
        Try
            Dim rtb As DataTable = SelectResult("Select * from Isporuke where Godina=" & Godina & " and Broj=" & Broj, Nothing, True)
            If rtb.Rows.Count > 0 Then
                nudID.Value = rtb.Rows(0)("ID")
                nudGodina.Value = rtb.Rows(0)("Godina")
                nudBroj.Value = rtb.Rows(0)("Broj")
                dtpDatum.Value = rtb.Rows(0)("Datum")

                cboDrzava.SelectedValue = rtb.Rows(0)("IDDrzave")
                txtRegistracija.Text = rtb.Rows(0)("Registracija")
                nudZavisniTrosak.Value = rtb.Rows(0)("ZavisniTrosak")
                nudTecaj.Value = rtb.Rows(0)("TecajHRK")
                nudBrojKoleta.Value = rtb.Rows(0)("BrojKoleta")
                nudTezina.Value = rtb.Rows(0)("Tezina")
                txtOpis.Text = rtb.Rows(0)("Opis")

                ' Status 1 allows editing, deleting and closing. Status 2 locks saving and
                ' switches the delete button's caption to "Storno", which btnBrisi_Click uses to
                ' choose cancelling over deleting. Status 3 leaves only viewing.
                If rtb.Rows(0)("Status") = 1 Then
                    lblStatusDok.Visible = True
                    lblStatusDok.Text = ml_string(4195, "DOKUMENT NIJE ZAKLJUČEN")
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Visible = True
                    btnBrisi.Enabled = True
                    btnSpremi.Enabled = True
                    btnZakljuci.Visible = True
                    btn_prilogRN.Visible = False
                ElseIf rtb.Rows(0)("Status") = 2 Then
                    lblStatusDok.Visible = True
                    lblStatusDok.Text = ml_string(4196, "DOKUMENT JE ZAKLJUČEN")
                    btnBrisi.Text = "Storno"
                    btnBrisi.Visible = True
                    btnBrisi.Enabled = True
                    btnSpremi.Enabled = False
                    btnZakljuci.Visible = False
                    btn_prilogRN.Visible = True
                ElseIf rtb.Rows(0)("Status") = 3 Then
                    lblStatusDok.Visible = True
                    lblStatusDok.Text = ml_string(4197, "DOKUMENT JE STORNIRAN")
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Visible = False
                    btnBrisi.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Visible = False
                    btn_prilogRN.Visible = False
                End If
            Else
                lblStatusDok.Visible = False
                lblStatusDok.Text = ""
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Visible = False
                btnBrisi.Enabled = False
                btnSpremi.Enabled = True
                btn_prilogRN.Visible = False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4198, "GREŠKA PRI UČITAVANJU ISPORUKE") & vbNewLine & vbNewLine & ex.Message, _
                                ml_string(4194, "ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the year from nudGodina rather than a parameter, so it must run after the year control
    ''' holds the year wanted. MAX over no rows yields NULL, handled as 0; any query error also
    ''' gives 0.
    ''' </summary>
    Private Function ZadnjiBroj() As Integer
        Dim RTB As DataTable
        Try
            RTB = SelectResultThread("Select Max(Broj) as Br from Isporuke where Godina = " & nudGodina.Value)
            If IsDBNull(RTB.Rows(0)("Br")) Then
                Return 0
            Else
                Return RTB.Rows(0)("Br")
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.Rows.Count = 0 Then Exit Sub

        ' Uses the selected row's Godina and Broj columns, which Ucitaj includes in its query, so
        ' renaming them there breaks this lookup.
        UcitajDok(dgv.SelectedRows(0).Cells("Godina").Value, dgv.SelectedRows(0).Cells("Broj").Value)
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        Dim i As Integer

        ' With an ID given, the row with that ID is selected and scrolled into view; if no row
        ' matches, the grid keeps its default selection.
        If mGridIndex <> -1 Then
            For i = 0 To dgv.Rows.Count - 1
                If dgv.Rows(i).Cells("ID").Value = mGridIndex Then
                    dgv.Rows(i).Selected = True
                    dgv.FirstDisplayedScrollingRowIndex = dgv.SelectedRows(0).Index
                    Exit For
                End If
            Next
        Else
            ' The last row is selected only when there are at least two rows; with a single row
            ' nothing is selected here.
            If dgv.RowCount > 1 Then
                dgv.Rows(dgv.Rows.Count - 1).Selected = True
                dgv.FirstDisplayedScrollingRowIndex = dgv.RowCount() - 1
            End If
        End If

        For i = 0 To dgv.Rows.Count - 1
            If dgv.Rows(i).Cells("Status").Value = "Zaključeno" Then
                dgv.Rows(i).Cells("Status").Style.BackColor = Color.Green
                dgv.Rows(i).Cells("Status").Style.ForeColor = Color.Gold
            ElseIf dgv.Rows(i).Cells("Status").Value = "Storno" Then
                dgv.Rows(i).Cells("Status").Style.BackColor = Color.Red
                dgv.Rows(i).Cells("Status").Style.ForeColor = Color.Black
            End If
        Next

    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' Saving is allowed only when OvaBaza.IsGlavna is true; otherwise the user gets a message
        ' and nothing is written.
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(4199, "DOKUMENT SE DEFINIRA NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim SQLin As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection)

        ' A zero dependent-cost value only produces a warning; the save still goes ahead.
        If nudZavisniTrosak.Value = 0 Then
            XtraMessageBox.Show(ml_string(4200, "NAPOMENA !") & vbNewLine & vbNewLine & ml_string(4201, "NEDOSTAJE VRIJEDNOST ZAVISNIH TROŠKOVA !!!"), ml_string(4202, "VAŽNO !"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Try

            ' nudID of 0 means the document was never saved, so an INSERT is used; any other value
            ' updates that row.
            If nudID.Value = 0 Then
                SQLin = "INSERT INTO Isporuke (Godina,Broj,Datum,IDDrzave,Registracija,ZavisniTrosak,TecajHRK,BrojKoleta,Tezina," _
                                & "Status,Opis,UserOrg,DatumOrg) " _
                                & "Values (" & nudGodina.Value & "," _
                                & nudBroj.Value & ",'" _
                                & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," _
                                & cboDrzava.SelectedValue & "," _
                                & "@Registracija," _
                                & Replace(nudZavisniTrosak.Value, ",", ".") & "," _
                                & Replace(nudTecaj.Value, ",", ".") & "," _
                                & Replace(nudBrojKoleta.Value, ",", ".") & "," _
                                & Replace(nudTezina.Value, ",", ".") & "," _
                                & "1," _
                                & "@Opis," _
                                & "@UserName,'" _
                                & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'); " _
                                & "SELECT ID FROM Isporuke WHERE (ID = SCOPE_IDENTITY())"
                com.CommandText = SQLin
                com.Parameters.AddWithValue("@Registracija", txtRegistracija.Text)
                com.Parameters.AddWithValue("@Opis", txtOpis.Text)
                com.Parameters.AddWithValue("@UserName", gUserName)
                nudID.Value = com.ExecuteScalar
            Else
                ' The update leaves Broj unchanged and writes Status back to 1, along with the
                ' last-change user and time.
                SQLin = " UPDATE Isporuke SET " _
                                & " Godina=" & nudGodina.Value & "," _
                                & " Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," _
                                & " IDDrzave=" & cboDrzava.SelectedValue & "," _
                                & " Registracija=@Registracija," _
                                & " ZavisniTrosak=" & Replace(nudZavisniTrosak.Value, ",", ".") & "," _
                                & " TecajHRK=" & Replace(nudTecaj.Value, ",", ".") & "," _
                                & " BrojKoleta=" & Replace(nudBrojKoleta.Value, ",", ".") & "," _
                                & " Tezina=" & Replace(nudTezina.Value, ",", ".") & "," _
                                & " Status = 1" & "," _
                                & " Opis=@Opis," _
                                & " UserLast=@UserName," _
                                & " DatumLast='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'" _
                                & " where ID=" & nudID.Value
                com.CommandText = SQLin
                com.Parameters.AddWithValue("@Registracija", txtRegistracija.Text)
                com.Parameters.AddWithValue("@Opis", txtOpis.Text)
                com.Parameters.AddWithValue("@UserName", gUserName)
                com.ExecuteNonQuery()
            End If

            ' Reloads the grid with the saved ID highlighted and clears the fields for the next
            ' entry.
            Postavi(nudID.Value)
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
            Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4203, "GREŠKA PRI SPREMANJU PODATAKA ISPORUKE") & vbNewLine & vbNewLine & ex.Message, ml_string(4194, "ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub txtOpis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.GotFocus

    End Sub

    Private Sub txtOpis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOpis.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the description moves focus to the next control, just as Tab
            ' would.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txtOpis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.LostFocus

    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(4199, "DOKUMENT SE DEFINIRA NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The caption set by UcitajDok picks the action: the delete caption means the document is
        ' open, "Storno" means it is closed. Each action first passes a permission check with its
        ' own code for the current user.
        If btnBrisi.Text = ml_string(296, "Briši") Then    'brisanje

            If Not DozvolaOK(369, gUserID, True) Then Exit Sub

            Brisanje()
        Else

            If Not DozvolaOK(368, gUserID, True) Then Exit Sub

            Storno()
        End If
    End Sub

    ''' <summary>
    ''' Deleting is refused while any OtpremnicaG row still points to this document through
    ''' IDIsporuke. The check runs before the confirmation, so the user is not asked when deletion
    ''' is impossible.
    ''' </summary>
    Private Sub Brisanje()

        Dim SQLin As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection)
        Try

            Dim RTB As DataTable

            RTB = SelectResult("Select * from OtpremnicaG where IDIsporuke=" & nudID.Value, Nothing, True)
            If RTB.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(4204, "OTPREMNICA JE VEZANA ZA DOKUMENT ISPORUKE") & vbNewLine & vbNewLine & ml_string(4205, "NISTE U MOGUĆNOSTI OBRISATI DOKUMENT ISPORUKE"), ml_string(4206, "ISPORUKA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4207, "BRISANJE ISPORUKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            SQLin = "DELETE from Isporuke where ID=" & nudID.Value

            com.CommandText = SQLin
            com.ExecuteNonQuery()

            ' The deleted ID no longer exists, so the form resets with -1 and the grid selects its
            ' last row.
            Postavi(-1)
            Poruka(ml_string(3351, "DOKUMENT USPJEŠNO OBRISAN"))
            Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4208, "GREŠKA PRI BRISANJU DOKUMENTA ISPORUKE") & vbNewLine & vbNewLine & ex.Message, ml_string(3412, "BRISANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Cancelling keeps the row and sets Status to 3, recording the user and time, so the document
    ''' stays listed and coloured red. Postavi with the same ID keeps that row selected after the
    ''' reload.
    ''' </summary>
    Private Sub Storno()
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3335, "STORNO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim com As New SqlClient.SqlCommand("", myConnection)
        Dim SQLin As String = ""
        Try
            SQLin = "UPDATE Isporuke SET Status=3, UserStorno=@UserName, DatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' where ID=" & nudID.Value
            com.CommandText = SQLin
            com.Parameters.AddWithValue("@UserName", gUserName)
            com.ExecuteNonQuery()

            Postavi(nudID.Value)
            Poruka(ml_string(4209, "DOKUMENT USPJEŠNO STORNIRAN"))
            Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4210, "GREŠKA PRI STORNIRANJU DOKUMENTA ISPORUKE") & vbNewLine & vbNewLine & ex.Message, ml_string(3335, "STORNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' A zero nudID means no document is loaded, so the user is asked for a period instead. An
        ' empty answer stops the print. Otherwise the answer is split at ";" and its first two
        ' parts are passed as the range bounds.
        If nudID.Value = 0 Then
            Dim PrDat As String = frmFindDatumOdDo.FindPeriod

            If PrDat = "" Then Exit Sub

            Dim mSplit() As Object = Split(PrDat, ";")

            IspisSve(mSplit(0), mSplit(1))
        Else
            ' With a document loaded, only that document is printed.
            IspisJedna()
        End If
    End Sub


End Class
