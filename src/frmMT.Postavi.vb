' Drives the editing state of a form over rows of the MT table. Postavi blanks most inputs and
' leaves only new-entry and cancel enabled. PostaviNoviUnos proposes the next key as the highest
' stored MT plus one and enables saving. A grid click reloads the selected row through
' SelectResult, fills the controls, locks the key and enables save and delete. The controls are
' the only shared state, so the button Enabled flags and nudID.Enabled are what separate a fresh
' entry from an edited row.
Imports SmartSRVConector.ConectorDB
Imports System.Data.SqlClient
Partial Public Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Controls not touched here keep whatever the last loaded row put in them. These include the
    ''' footer boxes, chkCentralnoMT, nudPort and the day time pickers.
    ''' </summary>
    Public Sub Postavi()
        nudID.Value = 0
        txtNaziv.Clear()
        nudIDMTVanjski.Value = 0
        txtAdresa.Clear()
        nudPTT.Value = 0
        txtGrad.Clear()
        txtDrzava.Clear()
        txtTel1.Clear()
        txtTel2.Clear()
        txtFax.Clear()
        txtPorukaRacun.Clear()
        txtServer.Clear()
        txtBaza.Clear()
        txtKorisnickoIme.Clear()
        txtLozinka.Clear()
        ' Save and delete stay off until a row is loaded or a new entry is started.
        btnBrisi.Enabled = False
        btnSpremi.Enabled = False
        btnNoviUnos.Enabled = True
        btnOdustani.Enabled = True

        ' Index 0 matches a stored Vrsta of 1, because dgvMT_Click maps Vrsta to Vrsta - 1.
        cboVrsta.SelectedIndex = 0
        txtKucniBroj.Clear()
        txtDodatakKucnomBroju.Clear()
        txtOpcina.Clear()
        chkOstaliTipovi.Checked = False
        txtOpisRadnoVrijeme.Clear()
        txtNazivMTCjenik.Clear()
        txtPodrucniUred.Clear()
        txtIspostava.Clear()
        txtSifraOpcinaGrad.Clear()
        chkUgovorPUPP.Checked = False
        txtFiskalnaOznaka.Clear()

        txtkatOpcina.Clear()
        txtCestica.Clear()
        txtPodCestica.Clear()
        txtPokretna.Clear()

        ' Focus lands on the new-entry button, the next expected action after a reset.
        btnNoviUnos.Focus()

    End Sub


    ''' <summary>
    ''' Prepares the form for a new record and proposes its key.
    ''' </summary>
    Private Sub PostaviNoviUnos()

        Dim dt As New DataTable
        Dim strUpit As String
        Try
            ' MAX over an empty table returns a single NULL row, so the DBNull branch starts
            ' numbering at 1. If the highest MT is 14, the proposal is 15.
            strUpit = "SELECT Max(MT) from MT"
            dt = SelectResult(strUpit, Nothing, True)
            If IsDBNull(dt.Rows(0).Item(0)) Then
                nudID.Value = 1
            Else
                nudID.Value = dt.Rows(0).Item(0) + 1
            End If
        Catch ex As Exception
            ' On failure nudID keeps its previous value, and the rest of the reset still runs.
            Poruka(ml_string(4603, "GREŠKA PRI PRIKAZU SLIJEDEĆEG BROJA MJESTA TROŠKA !"))
        End Try

        dt = Nothing
        strUpit = Nothing

        txtNaziv.Clear()
        nudIDMTVanjski.Value = 0
        txtAdresa.Clear()
        nudPTT.Value = 0
        txtGrad.Clear()
        txtDrzava.Clear()
        txtTel1.Clear()
        txtTel2.Clear()
        txtFax.Clear()
        btnBrisi.Enabled = False
        btnSpremi.Enabled = True
        btnOdustani.Enabled = True
        chkCentralnoMT.Checked = False
        txtPorukaRacun.Clear()
        txtServer.Clear()
        txtBaza.Clear()
        txtKorisnickoIme.Clear()
        txtLozinka.Clear()
        txtFooter1.Clear()
        txtFooter2.Clear()
        txtFooter3.Clear()

        txtKucniBroj.Clear()
        txtDodatakKucnomBroju.Clear()
        txtOpcina.Clear()
        chkOstaliTipovi.Checked = False
        txtOpisRadnoVrijeme.Clear()
        txtNazivMTCjenik.Clear()
        txtPodrucniUred.Clear()
        txtIspostava.Clear()
        txtSifraOpcinaGrad.Clear()
        chkUgovorPUPP.Checked = False
        txtFiskalnaOznaka.Clear()
        ' The fiscal label is re-enabled because dgvMT_Click disables it for an MT that
        ' FiskaliziranoMT reports as fiscalised.
        txtFiskalnaOznaka.Enabled = True

        txtkatOpcina.Clear()
        txtCestica.Clear()
        txtPodCestica.Clear()
        txtPokretna.Clear()


        ' The key stays editable so the proposed number can be overwritten. Len of the numeric
        ' value measures its text form, so 15 selects two characters.
        nudID.Enabled = True
        nudID.Select(0, Len(nudID.Value))
        nudID.Focus()

    End Sub

    Private Sub dgvMT_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMT.CellContentClick

    End Sub


    ''' <summary>
    ''' Loads the clicked grid row into the edit controls.
    ''' </summary>
    Private Sub dgvMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvMT.Click

        ' An empty grid leaves the form as it is.
        If dgvMT.RowCount = 0 Then

        Else
            Dim dt As New DataTable
            Dim strUpit As String
            Try
                ' CLng turns the grid cell into an integer before it is concatenated into the
                ' query. If no row is selected, SelectedRows(0) throws and the Catch below reports
                ' it.
                strUpit = "SELECT * from MT where MT = " & CLng(dgvMT.SelectedRows(0).Cells("MT").Value)
                dt = SelectResult(strUpit, Nothing, True)

                ' If the row no longer exists in the table, the click is ignored without a
                ' message.
                If dt.Rows.Count = 0 Then
                    dt = Nothing
                    Exit Sub
                End If

                EnableKontrole()

                ' Each column is assigned directly. A DBNull in any of them throws into the Catch,
                ' which leaves the controls filled only up to that column.
                nudID.Value = dt.Rows(0)("MT")
                txtNaziv.Text = dt.Rows(0)("NazivMT")
                nudIDMTVanjski.Value = dt.Rows(0)("IDMTVanjski")

                txtAdresa.Text = dt.Rows(0)("Adresa")

                nudPTT.Value = dt.Rows(0)("PTT")
                txtGrad.Text = dt.Rows(0)("Grad")

                txtDrzava.Text = dt.Rows(0)("Drzava")
                txtTel1.Text = dt.Rows(0)("Tel1")
                txtTel2.Text = dt.Rows(0)("Tel2")
                txtFax.Text = dt.Rows(0)("Fax")
                ' Vrsta is stored 1-based while the combo index is 0-based.
                cboVrsta.SelectedIndex = dt.Rows(0)("Vrsta") - 1

                chkCentralnoMT.Checked = dt.Rows(0)("Centrala")

                chkCjenikLokalno.Checked = dt.Rows(0)("CjenikLokalno")

                chkUgovorPUPP.Checked = dt.Rows(0)("UgovorPUPP")

                ' Aktivan and KreiranjeDok each drive a pair of radio buttons. Checking one button
                ' of the pair clears the other.
                If dt.Rows(0)("Aktivan") = True Then
                    rbAktivan.Checked = True
                Else
                    rbNeaktivan.Checked = True
                End If

                If dt.Rows(0)("KreiranjeDok") = True Then
                    rbKreiranjeDokDA.Checked = True
                Else
                    rbKreiranjeDokNe.Checked = True
                End If
                txtKucniBroj.Text = dt.Rows(0)("KucniBroj")
                txtDodatakKucnomBroju.Text = dt.Rows(0)("DodatakKucniBroj")
                txtOpcina.Text = dt.Rows(0)("Opcina")

                dtpPonOd.Value = dt.Rows(0)("PonOd")
                dtpUtoOd.Value = dt.Rows(0)("UtoOd")
                dtpSriOd.Value = dt.Rows(0)("SriOd")
                dtpCetOd.Value = dt.Rows(0)("CetOd")
                dtpPetOd.Value = dt.Rows(0)("PetOd")
                dtpSubOd.Value = dt.Rows(0)("SubOd")
                dtpNedOd.Value = dt.Rows(0)("NedOd")

                dtpPonDo.Value = dt.Rows(0)("PonDo")
                dtpUtoDo.Value = dt.Rows(0)("UtoDo")
                dtpSriDo.Value = dt.Rows(0)("SriDo")
                dtpCetDo.Value = dt.Rows(0)("CetDo")
                dtpPetDo.Value = dt.Rows(0)("PetDo")
                dtpSubDo.Value = dt.Rows(0)("SubDo")
                dtpNedDo.Value = dt.Rows(0)("NedDo")


                txtPorukaRacun.Text = dt.Rows(0)("PorukaRacun")
                txtFooter1.Text = dt.Rows(0)("Footer1")
                txtFooter2.Text = dt.Rows(0)("Footer2")
                txtFooter3.Text = dt.Rows(0)("Footer3")

                txtServer.Text = dt.Rows(0)("Server")
                txtBaza.Text = dt.Rows(0)("Baza")
                txtKorisnickoIme.Text = dt.Rows(0)("KorisnickoIme")
                txtLozinka.Text = dt.Rows(0)("Lozinka")
                nudPort.Value = dt.Rows(0)("Port")

                chkOstaliTipovi.Checked = dt.Rows(0)("OstaliTipovi")
                txtOpisRadnoVrijeme.Text = dt.Rows(0)("OpisRadnoVrijeme")
                txtNazivMTCjenik.Text = dt.Rows(0)("NazivMTCjenik")
                txtPodaciORegi.Text = dt.Rows(0)("PodaciORegi")

                txtFooterCjenik1.Text = dt.Rows(0)("FooterCjenik1")
                txtFooterCjenik2.Text = dt.Rows(0)("FooterCjenik2")
                txtFooterCjenik3.Text = dt.Rows(0)("FooterCjenik3")
                txtFooterCjenik4.Text = dt.Rows(0)("FooterCjenik4")
                txtFooterCjenik5.Text = dt.Rows(0)("FooterCjenik5")
                txtFooterCjenik6.Text = dt.Rows(0)("FooterCjenik6")

                txtPodrucniUred.Text = dt.Rows(0)("PodrucniUred")
                txtIspostava.Text = dt.Rows(0)("Ispostava")
                txtSifraOpcinaGrad.Text = dt.Rows(0)("SifraOpcinaGrad")
                txtFiskalnaOznaka.Text = dt.Rows(0)("MTFiskalnaOznaka")
                txtkatOpcina.Text = dt.Rows(0)("BrojKatOpcine")
                txtCestica.Text = dt.Rows(0)("BrojCestice")
                txtPodCestica.Text = dt.Rows(0)("BrojPodCestice")
                txtPokretna.Text = dt.Rows(0)("TipPokretne")

                ' Locking the key means a save updates this row rather than creating a new key.
                nudID.Enabled = False
                btnSpremi.Enabled = True
                btnBrisi.Enabled = True
                btnOdustani.Enabled = True
                txtNaziv.Select(0, Len(txtNaziv.Text))
                txtNaziv.Focus()

                ' The same grid key feeds the helper loaders. The map input fields are then reset,
                ' so they start blank for this row.
                NapuniVanjskiInterface(CLng(dgvMT.SelectedRows(0).Cells("MT").Value))

                UcitajMapMT()

                nudIDMTMap.Value = 0
                txtIDpartner.Clear()

                ' Once FiskaliziranoMT reports the MT as fiscalised, its fiscal label can no
                ' longer be edited.
                If FiskaliziranoMT(CLng(dgvMT.SelectedRows(0).Cells("MT").Value)) = True Then
                    txtFiskalnaOznaka.Enabled = False
                Else
                    txtFiskalnaOznaka.Enabled = True
                End If

            Catch ex As Exception
                Poruka(ml_string(4599, "GREŠKA PRI PRIKAZU MJESTA TROŠKA !"))
            End Try


            ' This call sits outside the Try, so it runs even after a load error. Exceptions it
            ' raises are not caught here.
            UcitajMTPopust()

            dt = Nothing
            strUpit = Nothing

        End If


    End Sub

End Class
