' Copies loyalty-card settings from one chosen source card onto other cards, per cost centre (MT).
' The source grid is loaded when the form opens. Clicking a source row makes it the only checked
' one and reloads the target grid, where the user checks any number of cards. btnKopiraj_Click
' then copies the source card's LoyalityCard fields, its CjenikLoyality rows for the source MT (to
' the target MT, or to every MT when the -1 entry is chosen) and its LoyalityPostavkeBodovi rows
' onto each checked target. When "select all source" is ticked, KopirajSveKarticeNaMT runs instead
' and copies each card's price list onto the same card at the target MT(s). All writes go through
' one SqlCommand on myConnection, built as SQL text with quotes escaped by SqlText.
Imports System.Data.SqlClient
Public Class frmLoyalityKopiranje

    ''' <summary>
    ''' Leaves without writing anything; every database change in this form happens only inside the
    ''' copy routines.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmLoyalityKopiranje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Source MT list holds only active cost centres, and the combo is preset from the stored
        ' DefMT setting, with "0" used when that setting is absent.
        cboMTSa.DataSource = SelectResult("Select MT, NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMTSa.DisplayMember = "NazivMT"
        cboMTSa.ValueMember = "MT"
        cboMTSa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' UNION removes duplicates, so the -1 "all cost centres" entry appears once even though it
        ' is selected once for every MT row.
        cboMTNa.DataSource = SelectResult("Select MT, NazivMT from MT where Aktivan=1 Union Select -1 as MT, '*SVA MJESTA TROŠKA' as NazivMT from MT order by NazivMT", Nothing, True)
        cboMTNa.DisplayMember = "NazivMT"
        cboMTNa.ValueMember = "MT"
        ' The default target is the -1 entry, so unless the user changes it, a copy writes to
        ' every MT in the table.
        cboMTNa.SelectedValue = -1L

        ' Only the source grid is filled here; the target grid stays empty until a source row is
        ' clicked (dgvsa_Click -> PostaviKarticeNa).
        Me.PostaviKarticeSa()
    End Sub
    ''' <summary>
    ''' Binds all active cards, labelled as name plus card number, to the source grid.
    ''' ClearSelection leaves no cell selected, so dgvsa_Click finds no chosen card until the user
    ''' clicks one. On a query error the grid keeps its old data and an error box is shown.
    ''' </summary>
    Private Sub PostaviKarticeSa()
        Dim dt As DataTable = Nothing

        Try
            dt = SelectResult("Select Kartica, NazivKorisnika + ' ' + Kartica as NazivKorisnika from LoyalityCard where Aktivan=1 order by NazivKorisnika", Nothing, True)

            dgvsa.DataSource = dt
            dgvsa.ClearSelection()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4525, "GREŠKA PRI PRIKAZU LOYALITY KARTICA!") & vbCrLf & ex.Message, ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the same active cards as the source grid, including the source card itself. The
    ''' columns are aliased Kartica1/NazivKorisnika1 so they bind to the target grid's own column
    ''' names.
    ''' </summary>
    Private Sub PostaviKarticeNa(ByVal mKartica As String)
        Dim dt As DataTable = Nothing

        Try
            dt = SelectResult("Select Kartica as Kartica1, NazivKorisnika + ' ' + Kartica as NazivKorisnika1 from LoyalityCard where Aktivan=1 order by NazivKorisnika", Nothing, True)

            dgvna.DataSource = dt
            dgvna.ClearSelection()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4525, "GREŠKA PRI PRIKAZU LOYALITY KARTICA!") & vbCrLf & ex.Message, ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a SQL string literal, e.g. O'Neil
    ''' becomes O''Neil. Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    Private Sub dgvsa_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsa.CellContentClick
    End Sub

    ''' <summary>
    ''' Turns the Odabir column into a single choice. Every row is unchecked first, and then only
    ''' rows whose Odabir cell is currently selected are checked. A click in another column
    ''' therefore leaves no row checked and does not reload the target grid.
    ''' </summary>
    Private Sub dgvsa_Click(sender As Object, e As System.EventArgs) Handles dgvsa.Click
        If dgvsa.RowCount = 0 Then Exit Sub
        ' If the box was ticked, unticking it raises chkOdaberiSveNa_CheckedChanged, which clears
        ' every target check.
        chkOdaberiSveNa.Checked = False
        For i As Integer = 0 To dgvsa.RowCount - 1
            dgvsa.Rows(i).Cells.Item("Odabir").Value = False
        Next
        If dgvsa.RowCount > 0 Then
            For i As Integer = 0 To dgvsa.Rows.Count - 1
                If dgvsa.Rows(i).Cells.Item("Odabir").Selected Then
                    ' Because of the reset loop above, this test always takes the True branch, so
                    ' a selected cell always ends up checked.
                    If dgvsa.Rows(i).Cells.Item("Odabir").Value = False Then
                        dgvsa.Rows(i).Cells.Item("Odabir").Value = True
                    Else
                        dgvsa.Rows(i).Cells.Item("Odabir").Value = False
                    End If
                End If
            Next
        End If

        Dim blnDaljeNa As Boolean = False
        Dim mrKarticaSa As String = ""

        ' The first row with a selected Odabir cell is taken as the source card, and the target
        ' grid is then rebound, which replaces its rows.
        For i As Integer = 0 To dgvsa.RowCount - 1
            If dgvsa.Rows(i).Cells("Odabir").Selected = True Then
                blnDaljeNa = True
                mrKarticaSa = dgvsa.Rows(i).Cells("Kartica").Value
                Exit For
            End If
        Next
        If blnDaljeNa Then
            PostaviKarticeNa(mrKarticaSa)
        End If

    End Sub

    Private Sub dgvna_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvna.CellContentClick
    End Sub

    Private Sub dgvna_Click(sender As Object, e As System.EventArgs) Handles dgvna.Click
        ' Ignores clicks on headers or empty grid area. The mouse position is converted to grid
        ' coordinates and hit-tested, and only a click on a cell goes on.
        If dgvna.HitTest(dgvna.PointToClient(Control.MousePosition).X, dgvna.PointToClient(Control.MousePosition).Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        If dgvna.RowCount > 0 Then
            For i As Integer = 0 To dgvna.Rows.Count - 1
                ' Unlike the source grid, targets toggle and accumulate, so several target cards
                ' can stay checked at once.
                If dgvna.Rows(i).Cells.Item("Odabir1").Selected Then
                    ' A cell that was never set holds Nothing, which compares equal to False under
                    ' late binding, so the first click checks it.
                    If dgvna.Rows(i).Cells.Item("Odabir1").Value = False Then
                        dgvna.Rows(i).Cells.Item("Odabir1").Value = True
                    Else
                        dgvna.Rows(i).Cells.Item("Odabir1").Value = False
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Bulk mode. For each checked source card it reads that card's price list at the source MT,
    ''' deletes the card's rows at the target MT (or at each MT), and reinserts the copied rows
    ''' under the same card. LoyalityCard fields and point settings are not touched. The statements
    ''' run one at a time with no transaction, so after an exception the cards already processed
    ''' keep their changes.
    ''' </summary>
    Private Sub KopirajSveKarticeNaMT()
        Try
            Dim dtLoyalityKartica As DataTable = Nothing
            Dim dtLoyalityCjenik As DataTable = Nothing

            Dim mS As String = ""

            Dim sqlCom As New SqlCommand("", myConnection)
            Dim mKartica As String = ""

            Dim dtMjestaTroska As DataTable = Nothing

            ' One row per MT, including inactive ones, because there is no Aktivan filter here,
            ' unlike the combo lists.
            dtMjestaTroska = SelectResult("Select MT from MT group by MT order by MT", Nothing, True)

            ' Paired with poruka_radim(True, ...) on both the success path and the error path.
            poruka_radim(False, "", "")
            Application.DoEvents()

            '-- provjera da li je odabrana kartica koja se kopira

            For i As Integer = 0 To dgvsa.Rows.Count - 1
                If dgvsa.Rows(i).Cells.Item("Odabir").Value = True Then
                    mKartica = dgvsa.Rows(i).Cells.Item("Kartica").Value
                    dtLoyalityKartica = SelectResult("Select * from LoyalityCard where Kartica = '" & SqlText(mKartica) & "'", Nothing, True)
                    ' The price list is loaded into memory before any delete. So even when the
                    ' target MT equals the source MT, the deleted rows are written back from this
                    ' copy.
                    dtLoyalityCjenik = SelectResult("Select * from CjenikLoyality where MT = " & cboMTSa.SelectedValue & " and LoyalityKartica = '" & SqlText(dgvsa.Rows(i).Cells.Item("Kartica").Value) & "'", Nothing, True)
                    ' -1 is the "all cost centres" entry added in the Load handler.
                    If cboMTNa.SelectedValue > -1 Then
                        ' Deleting before inserting replaces the rows, so running the copy twice
                        ' does not create duplicates.
                        mS = "DELETE FROM CjenikLoyality where MT = " & cboMTNa.SelectedValue & " and LoyalityKartica = '" & SqlText(mKartica) & "'"
                        sqlCom.CommandText = mS
                        sqlCom.ExecuteNonQuery()

                        '-- Artikli
                        For k As Integer = 0 To dtLoyalityCjenik.Rows.Count - 1
                            mS = " INSERT INTO CjenikLoyality (MT,LoyalityKartica,IDArtikla,Cjenik,Popust,BrojCjenika,IznosPopusta,Odjel,Gratis,nGratis) "
                            ' Boolean columns are written as 1/0. IznosPopusta is turned to text
                            ' with the current culture and its comma is swapped for a dot, so 12,5
                            ' becomes the SQL literal 12.5.
                            mS &= " Values ( " & cboMTNa.SelectedValue & ",'" & SqlText(mKartica) & "'," _
                                & dtLoyalityCjenik.Rows(k).Item("IDArtikla") & "," _
                                & IIf(dtLoyalityCjenik.Rows(k).Item("Cjenik") = True, 1, 0) & "," _
                                & IIf(dtLoyalityCjenik.Rows(k).Item("Popust") = True, 1, 0) & "," _
                                & dtLoyalityCjenik.Rows(k).Item("BrojCjenika") & "," _
                                & Replace(CStr(dtLoyalityCjenik.Rows(k).Item("IznosPopusta")), ",", ".") & "," _
                                & IIf(dtLoyalityCjenik.Rows(k).Item("Odjel") = True, 1, 0) & "," _
                                & IIf(dtLoyalityCjenik.Rows(k).Item("Gratis") = True, 1, 0) & "," _
                                & dtLoyalityCjenik.Rows(k).Item("nGratis") & ")"
                            sqlCom.CommandText = mS
                            sqlCom.ExecuteNonQuery()
                        Next
                    Else
                        '-- ZA SVE MJESTA TROSKA
                        For j As Integer = 0 To dtMjestaTroska.Rows.Count - 1

                            ' The same delete-then-insert is repeated for each MT, so N cost
                            ' centres and R price rows give N deletes and N×R inserts for each
                            ' card.
                            mS = "DELETE FROM CjenikLoyality where MT = " & dtMjestaTroska.Rows(j).Item("MT") & " and LoyalityKartica = '" & SqlText(mKartica) & "'"
                            sqlCom.CommandText = mS
                            sqlCom.ExecuteNonQuery()

                            '-- Artikli
                            For k As Integer = 0 To dtLoyalityCjenik.Rows.Count - 1
                                mS = " INSERT INTO CjenikLoyality (MT,LoyalityKartica,IDArtikla,Cjenik,Popust,BrojCjenika,IznosPopusta,Odjel,Gratis,nGratis) "
                                mS &= " Values ( " & dtMjestaTroska.Rows(j).Item("MT") & ",'" & SqlText(mKartica) & "'," _
                                    & dtLoyalityCjenik.Rows(k).Item("IDArtikla") & "," _
                                    & IIf(dtLoyalityCjenik.Rows(k).Item("Cjenik") = True, 1, 0) & "," _
                                    & IIf(dtLoyalityCjenik.Rows(k).Item("Popust") = True, 1, 0) & "," _
                                    & dtLoyalityCjenik.Rows(k).Item("BrojCjenika") & "," _
                                    & Replace(CStr(dtLoyalityCjenik.Rows(k).Item("IznosPopusta")), ",", ".") & "," _
                                    & IIf(dtLoyalityCjenik.Rows(k).Item("Odjel") = True, 1, 0) & "," _
                                    & IIf(dtLoyalityCjenik.Rows(k).Item("Gratis") = True, 1, 0) & "," _
                                    & dtLoyalityCjenik.Rows(k).Item("nGratis") & ")"
                                sqlCom.CommandText = mS
                                sqlCom.ExecuteNonQuery()
                            Next
                        Next
                    End If
                End If
            Next
            ' The success message appears only after every checked card has been processed.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4527, "LOYALITY KARTICE USPJEŠNO KOPIRANE !"), ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The error text names the target MT shown in the combo, even when the failure
            ' happened on a different MT in the all-MT loop.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4528, "GREŠKA PRI KOPIRANJU SVIH LOYALITY KARTICA NA MJESTO TROŠKA: ") & cboMTNa.Text & vbCrLf & vbCrLf & ex.Message, ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The copy is refused unless OvaBaza.IsGlavna is true. After that, the "select all source" box
    ''' chooses between bulk mode and single-source mode.
    ''' </summary>
    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click

        '--  MORA BAR NA JEDNOM MJESTU TROSKA BITI ODABRAN IZBOR !

        If Not OvaBaza.IsGlavna Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' An empty source grid means there is nothing to copy, so it exits without a message.
        If dgvsa.Rows.Count = 0 Then Exit Sub

        Dim blnDaljeSa As Boolean = False
        Dim blnDaljeNa As Boolean = False

        If chkOdaberiSveSa.Checked Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4529, "KOPIRANJE SVIH LOYALITY KARTICA NA MJESTO TROŠKA: ") & cboMTNa.Text & vbCrLf & vbCrLf & ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4530, "KOPIRANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            ' In bulk mode the target grid is ignored; target checks have already been cleared by
            ' chkOdaberiSveSa_CheckedChanged.
            KopirajSveKarticeNaMT()
        Else
            ' Single-source mode needs at least one checked source row and one checked target row
            ' before it asks for confirmation.
            For i As Integer = 0 To dgvsa.Rows.Count - 1
                If dgvsa.Rows(i).Cells("Odabir").Value = True Then
                    blnDaljeSa = True
                    Exit For
                End If
            Next
            If Not blnDaljeSa Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4531, "ODABERITE LOYALITY KARTICU KOJU ŽELITE KOPIRATI !"), ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            '-- da li je odabrna kartica na koju se kopiraju podaci
            For i As Integer = 0 To dgvna.Rows.Count - 1
                If dgvna.Rows(i).Cells("Odabir1").Value = True Then
                    blnDaljeNa = True
                    Exit For
                End If
            Next
            If Not blnDaljeNa Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4532, "ODABERITE LOYALITY KARTICU NA KOJU ŽELITE KOPIRATI PODATKE !"), ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Yes is the default button here, unlike the bulk-mode prompt, which sets no default.
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4530, "KOPIRANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If

            Dim dtLoyalityKartica As DataTable = Nothing
            Dim dtLoyalityCjenik As DataTable = Nothing
            Dim dtLoyalityPostavkeBodovi As DataTable = Nothing

            Dim mS As String = ""

            Dim sqlCom As New SqlCommand("", myConnection)
            Dim mKartica As String = ""

            Try

                poruka_radim(False, "", "")
                Application.DoEvents()
                '-- provjera da li je odabrana kartica koja se kopira

                For i As Integer = 0 To dgvsa.Rows.Count - 1
                    If dgvsa.Rows(i).Cells.Item("Odabir").Value = True Then
                        mKartica = dgvsa.Rows(i).Cells.Item("Kartica").Value
                        dtLoyalityKartica = SelectResult("Select * from LoyalityCard where Kartica = '" & SqlText(mKartica) & "'", Nothing, True)
                        dtLoyalityCjenik = SelectResult("Select * from CjenikLoyality where MT = " & cboMTSa.SelectedValue & " and LoyalityKartica = '" & SqlText(dgvsa.Rows(i).Cells.Item("Kartica").Value) & "'", Nothing, True)
                        dtLoyalityPostavkeBodovi = SelectResult("Select * from LoyalityPostavkeBodovi where Kartica = '" & SqlText(mKartica) & "'", Nothing, True)
                        Exit For
                    End If
                Next
                ' Each checked target gets the source card's payment, price list, discount and
                ' points flags. If the source card row was not found, Rows(0) throws and the catch
                ' block reports the error before anything is written.
                For i As Integer = 0 To dgvna.Rows.Count - 1
                    If dgvna.Rows(i).Cells.Item("Odabir1").Value = True Then
                        mS = " UPDATE LoyalityCard SET DopustenaPlacanja = '" & SqlText(dtLoyalityKartica.Rows(0).Item("DopustenaPlacanja")) & "'," _
                        & " Cjenik = " & IIf(dtLoyalityKartica.Rows(0).Item("Cjenik") = True, 1, 0) & "," _
                        & " Popust = " & IIf(dtLoyalityKartica.Rows(0).Item("Popust") = True, 1, 0) & "," _
                        & " BrojCjenika = " & dtLoyalityKartica.Rows(0).Item("BrojCjenika") & "," _
                        & " IznosPopusta = " & Replace(CStr(dtLoyalityKartica.Rows(0).Item("IznosPopusta")), ",", ".") & "," _
                        & " SviArtikli = " & IIf(dtLoyalityKartica.Rows(0).Item("SviArtikli") = True, 1, 0) & "," _
                        & " SkupljaBodove = " & IIf(dtLoyalityKartica.Rows(0).Item("SkupljaBodove") = True, 1, 0) & " where Kartica = '" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'"
                        sqlCom.CommandText = mS
                        sqlCom.ExecuteNonQuery()
                    End If
                Next


                ' A source card with no price list at the source MT gets a message, but the
                ' procedure does not exit. The LoyalityCard update above has already run, and the
                ' point-settings step below still follows.
                If dtLoyalityCjenik.Rows.Count = 0 Then
                    poruka_radim(True, "", "")
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4533, "ODABRANA KARTICA KOJA SE KOPIRA ( ") & mKartica & ml_string(4534, " ), NEMA DEFINIRANE LOYALITY ARTIKLE NA MJESTU TROŠKA ") & cboMTSa.Text & " !", ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' A single target MT: each checked target card's rows at that MT are replaced
                    ' with the source rows.
                    If cboMTNa.SelectedValue > -1 Then
                        For i As Integer = 0 To dgvna.Rows.Count - 1
                            If dgvna.Rows(i).Cells.Item("Odabir1").Value = True Then
                                mS = "DELETE FROM CjenikLoyality where MT = " & cboMTNa.SelectedValue & " and LoyalityKartica = '" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'"
                                sqlCom.CommandText = mS
                                sqlCom.ExecuteNonQuery()

                                '-- Artikli
                                For k As Integer = 0 To dtLoyalityCjenik.Rows.Count - 1
                                    mS = " INSERT INTO CjenikLoyality (MT,LoyalityKartica,IDArtikla,Cjenik,Popust,BrojCjenika,IznosPopusta,Odjel,Gratis,nGratis) "
                                    mS &= " Values ( " & cboMTNa.SelectedValue & ",'" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'," _
                                        & dtLoyalityCjenik.Rows(k).Item("IDArtikla") & "," _
                                        & IIf(dtLoyalityCjenik.Rows(k).Item("Cjenik") = True, 1, 0) & "," _
                                        & IIf(dtLoyalityCjenik.Rows(k).Item("Popust") = True, 1, 0) & "," _
                                        & dtLoyalityCjenik.Rows(k).Item("BrojCjenika") & "," _
                                        & Replace(CStr(dtLoyalityCjenik.Rows(k).Item("IznosPopusta")), ",", ".") & "," _
                                        & IIf(dtLoyalityCjenik.Rows(k).Item("Odjel") = True, 1, 0) & "," _
                                        & IIf(dtLoyalityCjenik.Rows(k).Item("Gratis") = True, 1, 0) & "," _
                                        & dtLoyalityCjenik.Rows(k).Item("nGratis") & ")"
                                    sqlCom.CommandText = mS
                                    sqlCom.ExecuteNonQuery()
                                Next
                            End If
                        Next
                    Else
                        '-- ZA SVE MJESTA TROSKA
                        Dim dtMjestaTroska As DataTable = Nothing

                        ' For the all-MT choice, each distinct MT is processed for every checked
                        ' target card. The same delete-then-insert replacement means no duplicates
                        ' build up.
                        dtMjestaTroska = SelectResult("Select MT from MT group by MT order by MT", Nothing, True)

                        For j As Integer = 0 To dtMjestaTroska.Rows.Count - 1
                            For i As Integer = 0 To dgvna.Rows.Count - 1
                                If dgvna.Rows(i).Cells.Item("Odabir1").Value = True Then
                                    mS = "DELETE FROM CjenikLoyality where MT = " & dtMjestaTroska.Rows(j).Item("MT") & " and LoyalityKartica = '" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'"
                                    sqlCom.CommandText = mS
                                    sqlCom.ExecuteNonQuery()

                                    '-- Artikli
                                    For k As Integer = 0 To dtLoyalityCjenik.Rows.Count - 1
                                        mS = " INSERT INTO CjenikLoyality (MT,LoyalityKartica,IDArtikla,Cjenik,Popust,BrojCjenika,IznosPopusta,Odjel,Gratis,nGratis) "
                                        mS &= " Values ( " & dtMjestaTroska.Rows(j).Item("MT") & ",'" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'," _
                                            & dtLoyalityCjenik.Rows(k).Item("IDArtikla") & "," _
                                            & IIf(dtLoyalityCjenik.Rows(k).Item("Cjenik") = True, 1, 0) & "," _
                                            & IIf(dtLoyalityCjenik.Rows(k).Item("Popust") = True, 1, 0) & "," _
                                            & dtLoyalityCjenik.Rows(k).Item("BrojCjenika") & "," _
                                            & Replace(CStr(dtLoyalityCjenik.Rows(k).Item("IznosPopusta")), ",", ".") & "," _
                                            & IIf(dtLoyalityCjenik.Rows(k).Item("Odjel") = True, 1, 0) & "," _
                                            & IIf(dtLoyalityCjenik.Rows(k).Item("Gratis") = True, 1, 0) & "," _
                                            & dtLoyalityCjenik.Rows(k).Item("nGratis") & ")"
                                        sqlCom.CommandText = mS
                                        sqlCom.ExecuteNonQuery()
                                    Next

                                End If
                            Next
                        Next
                    End If
                End If
                ' Shown again because the empty-price-list branch above had already hidden it.
                poruka_radim(False, "", "")
                Application.DoEvents()

                ' If the source has no point settings, this exits with only an information
                ' message. Everything written so far stays, and the success message is not shown.
                If dtLoyalityPostavkeBodovi.Rows.Count = 0 Then
                    poruka_radim(True, "", "")
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4533, "ODABRANA KARTICA KOJA SE KOPIRA ( ") & mKartica & ml_string(4535, " ), NEMA DEFINIRANE LOYALITY POSTAVKE BODOVANJA !"), ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    For i As Integer = 0 To dgvna.Rows.Count - 1
                        If dgvna.Rows(i).Cells.Item("Odabir1").Value = True Then
                            ' The target card's point settings are replaced for every MT, since
                            ' LoyalityPostavkeBodovi is keyed here only by card.
                            mS = "DELETE FROM LoyalityPostavkeBodovi where Kartica = '" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'"
                            sqlCom.CommandText = mS
                            sqlCom.ExecuteNonQuery()
                            For k As Integer = 0 To dtLoyalityPostavkeBodovi.Rows.Count - 1
                                mS = " INSERT INTO LoyalityPostavkeBodovi (Kartica,BodUlaz,BodIzlaz,MinPotrosnja,VrijediOd,VrijediDo) "
                                mS &= " Values ( '" & SqlText(dgvna.Rows(i).Cells.Item("Kartica1").Value) & "'," _
                                    & dtLoyalityPostavkeBodovi.Rows(k).Item("BodUlaz") & "," _
                                    & dtLoyalityPostavkeBodovi.Rows(k).Item("BodIzlaz") & "," _
                                    & Replace(CStr(dtLoyalityPostavkeBodovi.Rows(k).Item("MinPotrosnja")), ",", ".") & ",'" _
                                    & Format(dtLoyalityPostavkeBodovi.Rows(k).Item("VrijediOd"), "yyyy-MM-dd") & "','" _
                                    & Format(dtLoyalityPostavkeBodovi.Rows(k).Item("VrijediDo"), "yyyy-MM-dd") & "')"
                                sqlCom.CommandText = mS
                                sqlCom.ExecuteNonQuery()
                            Next
                        End If
                    Next
                    poruka_radim(True, "", "")
                    ' Success is reported only when the point settings have also been copied.
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4536, "LOYALITY KARTICA USPJEŠNO KOPIRANA !"), ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                poruka_radim(True, "", "")
                ' One catch covers every step, so the message does not say which step failed or
                ' how many targets had already been written.
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4537, "GREŠKA PRI KOPIRANJU LOYALITY KARTICA !") & vbCrLf & ex.Message, ml_string(4526, "KOPIRANJE LOYALITY KARTICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Ticking checks every source row and clears all target checks, because bulk mode copies each
    ''' card onto itself and does not use targets. Unticking clears both grids.
    ''' </summary>
    Private Sub chkOdaberiSveSa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOdaberiSveSa.CheckedChanged
        If dgvsa.Rows.Count = 0 Then Exit Sub

        If chkOdaberiSveSa.Checked Then
            For i = 0 To dgvsa.Rows.Count - 1
                dgvsa.Rows(i).Cells("Odabir").Value = True
            Next
            For i = 0 To dgvna.Rows.Count - 1
                dgvna.Rows(i).Cells("Odabir1").Value = False
            Next
        Else
            For i = 0 To dgvsa.Rows.Count - 1
                dgvsa.Rows(i).Cells("Odabir").Value = False
            Next
            For i = 0 To dgvna.Rows.Count - 1
                dgvna.Rows(i).Cells("Odabir1").Value = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks or unchecks every target row. dgvsa_Click also unticks this box, which runs the
    ''' clearing branch.
    ''' </summary>
    Private Sub chkOdaberiSveNa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOdaberiSveNa.CheckedChanged
        If dgvna.Rows.Count = 0 Then Exit Sub

        If chkOdaberiSveNa.Checked Then
            For i = 0 To dgvna.Rows.Count - 1
                dgvna.Rows(i).Cells("Odabir1").Value = True
            Next
        Else

            For i = 0 To dgvna.Rows.Count - 1
                dgvna.Rows(i).Cells("Odabir1").Value = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before the colour is applied.
    ''' Localizer.Active is a shared DevExpress property, so assigning MsgBoxLocalizer here changes
    ''' the localizer for the whole application.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
