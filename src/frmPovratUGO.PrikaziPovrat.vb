' Enters and saves catering return documents: a header row in PovratG with VrstaSkladista 'U' and
' its lines in PovratS. An article comes from a typed barcode or the article search, PostaviArtikl
' fills in its name, VAT rate, main barcode and last purchase price, and Izracunaj derives the
' pack and unit values from those fields. btnSpremi_Click checks the input and permissions, then
' writes the header (only when none exists yet) and the line in one transaction. After saving, it
' reloads the header, the lines and an empty entry line. The form controls hold the shared state,
' above all nudIDPov, where 0 means the header has not been saved yet.
Imports DevExpress.XtraEditors
Partial Public Class frmPovratUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The highest BrojPovrata of the catering returns (VrstaSkladista 'U') for the MT and year, or
    ''' 0 when there is none or the query fails.
    ''' </summary>
    Private Function ZadnjiPovrat() As Long
        Try
            ' Max over no matching rows still returns one row, with a NULL value, so Rows(0)
            ' exists and the DBNull check decides between 0 and the stored number.
            Dim temp As DataTable = SelectResultPar("Select Max(BrojPovrata) as Br from PovratG where VrstaSkladista='U' and MT=@p0 And Godina=@p1", cboMT.SelectedValue, nudGodina.Value)
            If IsDBNull(temp.Rows(0).Item("Br")) Then
                ZadnjiPovrat = 0
            Else
                ZadnjiPovrat = temp.Rows(0).Item("Br")
            End If
            temp = Nothing
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Loads the header for MT, year and number and sets the buttons for a closed, cancelled,
    ''' locked or new document.
    ''' </summary>
    Private Sub PrikaziPovrat()
        Try
            Dim temp As DataTable
            ' No matching row means this number is not saved yet, and the Else branch prepares a
            ' blank new document.
            temp = SelectResultPar("Select * from PovratG where VrstaSkladista='U' and MT=@p0 and Godina=@p1 and BrojPovrata=@p2", cboMT.SelectedValue, nudGodina.Value, nudBroj.Value)
            If temp.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = temp.Rows(0).Item("PartnerID")
                dtpDatum.Value = temp.Rows(0).Item("Datum")
                nudGodina.Value = temp.Rows(0).Item("Godina")
                ' nudIDPov feeds saving, printing and the packaging check below, so it must hold
                ' the header ID of the document shown.
                nudIDPov.Value = temp.Rows(0).Item("ID")
                txtNapomena.Text = temp.Rows(0).Item("Napomena").ToString

                ' The lock is checked against the stored document date and MT, and is applied
                ' after the closed/open branch so it can override it.
                LockPeriod = PostojiLock(temp.Rows(0).Item("Datum"), cboMT.SelectedValue)

                ' On a closed document only the delete button stays usable, relabelled as
                ' cancellation, and it is disabled too once the document is already cancelled.
                If temp.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = ml_string(3335, "STORNO")
                    If temp.Rows(0).Item("Storno") = True Then
                        btnBrisi.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBrisi.Enabled = True
                    End If
                    chkSlobodniUnosCijene.Visible = False
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = True
                    chkSlobodniUnosCijene.Visible = True
                End If

                ' Applied last, the lock disables saving, closing and delete/cancel in either
                ' branch and appends its text to the status already set.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text += ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = ml_string(296, "Briši")
                    btnBrisi.Enabled = False
                End If

                lblStatusDok.Visible = True
            Else
                ' Resetting nudIDPov to 0 makes the next save create a new header, and the date
                ' starts at the current time.
                lblStatusDok.Visible = False
                txtNapomena.Text = ""
                nudIDPov.Value = 0
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBrisi.Text = ml_string(296, "Briši")
                btnBrisi.Enabled = True
                dtpDatum.Value = Now
                btnUpdateGlave.Enabled = True
                chkSlobodniUnosCijene.Visible = True
            End If

            'provjera postoji li ambalaža
            temp = SelectResultPar("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=2 and id_dokumenta=@p0", nudIDPov.Value)
            ' The count uses nudIDPov, so a new document queries ID 0. Red marks existing
            ' packaging records, and otherwise the button copies btnIspis's colour.
            If temp.Rows(0).Item("uk") = 0 Then
                btn_ambalaza.BackColor = btnIspis.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red
            End If
            temp = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the entry fields and recomputes the unit values.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            ' With no selected row the first indexer throws, and the empty Catch ends the method
            ' before any field changes. nudRB takes the line number, so a later save updates this
            ' line instead of inserting one.
            nudRB.Value = dgvPovratUGO.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = dgvPovratUGO.SelectedRows(0).Cells("Sifra").Value.ToString
            lblNazivArtikla.Text = dgvPovratUGO.SelectedRows(0).Cells("NazivArtikla").Value.ToString
            nudKolicina.Value = dgvPovratUGO.SelectedRows(0).Cells("Kolicina").Value
            nudKolicinaJMJ.Value = dgvPovratUGO.SelectedRows(0).Cells("KolicinaJMJ").Value
            nudIDArtikla.Value = dgvPovratUGO.SelectedRows(0).Cells("IDArtikla").Value
            nudCijena.Value = dgvPovratUGO.SelectedRows(0).Cells("NC").Value
            nudCijenaJMJ.Value = dgvPovratUGO.SelectedRows(0).Cells("NCJMJ").Value
            nudUdioJMJ.Value = dgvPovratUGO.SelectedRows(0).Cells("UdioJMJ").Value
            nudPDVID.Value = dgvPovratUGO.SelectedRows(0).Cells("PDVID").Value
            nudPDVP.Value = dgvPovratUGO.SelectedRows(0).Cells("PDVStopa").Value
            nudPDV.Value = dgvPovratUGO.SelectedRows(0).Cells("PDVIznos").Value
            nudIznos.Value = dgvPovratUGO.SelectedRows(0).Cells("Iznos").Value
            nudNesukladno.Value = dgvPovratUGO.SelectedRows(0).Cells("KolicinaNesukladno").Value

            ' The pack price, unit quantity, amount and VAT are recomputed here, so those fields
            ' follow Izracunaj rather than the grid values just loaded.
            Izracunaj()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the entry fields for a new line. UdioJMJ starts at 1 so Izracunaj does not stop on a
    ''' zero share, and PDVID starts at 1.
    ''' </summary>
    Public Sub NovaStavka()
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing

        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudKolicinaJMJ.Value = 0
        nudNesukladno.Value = 0
        nudCijena.Value = 0
        nudCijenaJMJ.Value = 0
        nudUdioJMJ.Value = 1
        nudPDV.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0
        nudIznos.Value = 0
        txtEAN.Enabled = True
    End Sub

    ''' <summary>
    ''' The unit price (NCJMJ, the stock purchase price PostaviArtikl fills in) gives the pack price
    ''' and the amounts; with free price entry (chkSlobodniUnosCijene) the typed pack price is the
    ''' source and is split into units instead. For example, 2.00 a unit with UdioJMJ 6 gives
    ''' 12.00 a pack, and 3 packs give 18 units and Iznos 36.00. VAT is taken on the unit price.
    ''' </summary>
    Private Sub Izracunaj()
        ' Checking first guards the division below and leaves every field unchanged when the share
        ' is zero.
        If nudUdioJMJ.Value = 0 Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If
        If chkSlobodniUnosCijene.Checked Then
            ' With free entry, a typed pack price of 12.00 and UdioJMJ 6 give a unit price of
            ' 2.00.
            nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
        Else
            nudCijena.Value = nudCijenaJMJ.Value * nudUdioJMJ.Value
        End If
        ' The entered quantity counts packs, so 3 packs with UdioJMJ 6 give 18 units.
        nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
        nudIznos.Value = nudCijenaJMJ.Value * nudKolicinaJMJ.Value
        nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Kind 6 is the return; False prints the catering layout.
        IspisDokumenta(nudIDPov.Value, 6, False, False)
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        ' Enter acts as Tab, so focus leaves the quantity and the LostFocus handler recalculates.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
        Izracunaj()
    End Sub

    ''' <summary>
    ''' Enter looks the typed barcode up; an empty barcode opens the article search, as in the
    ''' catering write-off.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The name is cleared first, so a failed lookup leaves no stale article name.
        lblNazivArtikla.Text = ""
        If txtEAN.Text <> "" Then
            Try
                ' Only the first article found for the barcode is used.
                Dim dt As DataTable = SelectResultPar("Select IDArtikla from EAN where EAN=@p0", txtEAN.Text)
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Exit Sub
                End If
                nudIDArtikla.Value = dt.Rows(0).Item("IDArtikla")
                PostaviArtikl(nudIDArtikla.Value)
            Catch ex As Exception
                Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
            End Try
        Else
            ' The same values go into the search form's fields and into FindPLU. A result of 0
            ' means no article was chosen, and then nothing changes.
            frmFindPLU.nud0.Value = 2
            frmFindPLU.nud1.Value = 5
            frmFindPLU.nud2.Value = 3
            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999
            nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 3, 0, 999, 999, 999, 0, False, 999, Nothing)
            If nudIDArtikla.Value = 0 Then Exit Sub
            PostaviArtikl(nudIDArtikla.Value)
        End If
    End Sub

    ''' <summary>
    ''' Fills in the article's name, VAT, main barcode and its last purchase price at this MT up to
    ''' the document date.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            ' An unknown ID leaves no row, and Rows(0) throws into the Catch, which shows the
            ' error.
            Dim dt As DataTable = SelectResultPar("Select Naziv, Porez From Artikli where ID=@p0", ID)
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")
            nudPDVID.Value = dt.Rows(0).Item("Porez")
            ' A missing VAT rate shows a message but the method goes on, and nudPDVP keeps its
            ' previous value.
            dt = SelectResultPar("Select Stopa from PoreziPDV where ID=@p0", nudPDVID.Value)
            If dt.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
            Else
                nudPDVP.Value = dt.Rows(0).Item("Stopa")
            End If

            ' GlavniEAN descending puts the main barcode first, and it replaces what was typed.
            dt = SelectResultPar("Select EAN from EAN where IDArtikla=@p0 order by GlavniEAN desc", ID)
            If dt.Rows.Count > 0 Then txtEAN.Text = dt.Rows(0).Item("EAN")

            ' The cutoff is the end of the document's day, so purchases later that same day still
            ' count.
            Dim RSUl As DataTable = mNCArtikla(cboMT.SelectedValue, ID, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
            If Not IsNothing(RSUl) AndAlso RSUl.Rows.Count > 0 Then
                ' The row with the latest datum supplies the price. Formatting to milliseconds
                ' keeps the filter equal to that maximum, and the first of several equal rows
                ' wins. With no rows the unit price stays as it was.
                Dim maxDatum As DateTime = FindMaxDataTableValue(RSUl, "datum")
                nudCijenaJMJ.Value = RSUl.Select("datum='" & Format(maxDatum, "yyyy-MM-dd HH:mm:ss.fff") & "'")(0).Item("nc")
            End If
            Izracunaj()
            nudKolicina.Focus()
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the entry line: the first line also writes the return's header (numbered by
    ''' PrikaziBrojDok, its ID built as in btn_ambalaza); a line number already on the document is
    ''' updated. Amounts are per unit (NC, Kolicina) with the entered pack values beside them.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Each check shows its message and returns before any transaction is opened.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If
        If nudKolicina.Value = 0 Then
            Poruka(ml_string(4779, "UNESITE KOLIČINU"))
            nudKolicina.Focus()
            Exit Sub
        End If
        If nudUdioJMJ.Value = 0 Then
            Poruka(ml_string(4780, "UNESITE UDIO JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If
        ' The permission code differs depending on whether the header exists yet.
        If Not DozvolaOK(IIf(nudIDPov.Value = 0, 99, 100), gUserID, True) Then Exit Sub
        ' The same ZBO_Z value is stored in the header's Z column.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' Recalculating here keeps the saved values consistent even if the quantity field never
        ' lost focus.
        Izracunaj()
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        ' staroID lets a rollback restore the header ID, so a failed first save still counts as a
        ' new document.
        Dim staroID As Decimal = nudIDPov.Value
        Try
            cmd.Transaction = myConnection.BeginTransaction()
            If nudIDPov.Value = 0 Then
                nudSpremanje = True
                ' nudSpremanje is True only while PrikaziBrojDok runs.
                PrikaziBrojDok()
                nudSpremanje = False
                ' The ID joins the MT padded to 5 digits, the year's third and fourth digits, a
                ' "0" and the number padded to 10 digits. MT 12, a year ending in 25 and number 37
                ' give 00012250000000037, which CLng reads as 12250000000037.
                Dim ID As Long = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & "0" & nudBroj.Value.ToString.PadLeft(10, "0"))
                ' IDENTITY_INSERT lets the computed ID go into the identity column. A new header
                ' always starts open, not cancelled, with kind 'U'.
                cmd.CommandText = "SET IDENTITY_INSERT PovratG ON; INSERT INTO PovratG (ID, MT, Godina, BrojPovrata, Datum, PartnerID, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                                  "VALUES (@ID, @MT, @Godina, @Broj, @Datum, @PartnerID, @Napomena, 0, 0, 'U', @UserOrg, @DatumOrg, @Z, 0, 0); SET IDENTITY_INSERT PovratG OFF"
                cmd.Parameters.AddWithValue("@ID", ID)
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@Godina", nudGodina.Value)
                cmd.Parameters.AddWithValue("@Broj", nudBroj.Value)
                ' Only the date part is stored, without the time.
                cmd.Parameters.AddWithValue("@Datum", dtpDatum.Value.Date)
                cmd.Parameters.AddWithValue("@PartnerID", cboDobavljac.SelectedValue)
                cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                cmd.Parameters.AddWithValue("@DatumOrg", Date.Now)
                cmd.Parameters.AddWithValue("@Z", ZBO_Z(cboMT.SelectedValue))
                cmd.ExecuteNonQuery()
                ' Clearing the parameters lets the line parameters be added to the same command
                ' within the same transaction.
                cmd.Parameters.Clear()
                nudIDPov.Value = ID
            End If

            ' One parameter set serves the count, the insert and the update below.
            cmd.Parameters.AddWithValue("@IDGlave", nudIDPov.Value)
            cmd.Parameters.AddWithValue("@BrStavke", nudRB.Value)
            cmd.Parameters.AddWithValue("@IDArtikla", nudIDArtikla.Value)
            cmd.Parameters.AddWithValue("@Kolicina", nudKolicinaJMJ.Value)
            cmd.Parameters.AddWithValue("@NC", nudCijenaJMJ.Value)
            cmd.Parameters.AddWithValue("@UnesenaKolicina", nudKolicina.Value)
            cmd.Parameters.AddWithValue("@UnesenaCijena", nudCijena.Value)
            cmd.Parameters.AddWithValue("@UdioJMJ", nudUdioJMJ.Value)
            cmd.Parameters.AddWithValue("@PDVID", nudPDVID.Value)
            cmd.Parameters.AddWithValue("@PDVStopa", nudPDVP.Value)
            cmd.Parameters.AddWithValue("@PDVIznos", nudPDV.Value)
            cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
            cmd.Parameters.AddWithValue("@KolicinaNesukladno", nudNesukladno.Value)
            cmd.CommandText = "Select count(*) from PovratS where IDGlave=@IDGlave and BrStavke=@BrStavke"
            ' A line already on the document under the same header and line number is updated.
            ' Otherwise it is inserted.
            If CInt(cmd.ExecuteScalar()) = 0 Then
                cmd.CommandText = "INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, KolicinaNesukladno) " & _
                                  "VALUES (@IDGlave, @BrStavke, @IDArtikla, @Kolicina, @NC, @UnesenaKolicina, @UnesenaCijena, @UdioJMJ, @PDVID, @PDVStopa, @PDVIznos, @EAN, @KolicinaNesukladno)"
            Else
                cmd.CommandText = "UPDATE PovratS SET IDArtikla=@IDArtikla, Kolicina=@Kolicina, NC=@NC, UnesenaKolicina=@UnesenaKolicina, UnesenaCijena=@UnesenaCijena, UdioJMJ=@UdioJMJ, " & _
                                  "PDVID=@PDVID, PDVStopa=@PDVStopa, PDVIznos=@PDVIznos, EAN=@EAN, KolicinaNesukladno=@KolicinaNesukladno WHERE IDGlave=@IDGlave AND BrStavke=@BrStavke"
            End If
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()

            ' After the commit, the header is reloaded (buttons and status), then the lines, and
            ' the entry fields are cleared.
            nudGridIndex.Value = -1
            PrikaziPovrat()
            PrikaziStavke()
            NovaStavka()
            txtEAN.Select()
        Catch ex As Exception
            ' A rollback happens only once a transaction exists, and restoring nudIDPov undoes an
            ' ID assigned inside it.
            If cmd.Transaction IsNot Nothing Then
                cmd.Transaction.Rollback()
                nudIDPov.Value = staroID
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4933, "POVRATNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
