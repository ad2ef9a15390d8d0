Imports DevExpress.XtraEditors
Partial Public Class frmPovratUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The highest BrojPovrata of the catering returns (VrstaSkladista 'U') for the MT and year, or
    ''' 0 when there is none or the query fails.
    ''' </summary>
    Private Function ZadnjiPovrat() As Long
        Try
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
            temp = SelectResultPar("Select * from PovratG where VrstaSkladista='U' and MT=@p0 and Godina=@p1 and BrojPovrata=@p2", cboMT.SelectedValue, nudGodina.Value, nudBroj.Value)
            If temp.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = temp.Rows(0).Item("PartnerID")
                dtpDatum.Value = temp.Rows(0).Item("Datum")
                nudGodina.Value = temp.Rows(0).Item("Godina")
                nudIDPov.Value = temp.Rows(0).Item("ID")
                txtNapomena.Text = temp.Rows(0).Item("Napomena")

                LockPeriod = PostojiLock(temp.Rows(0).Item("Datum"), cboMT.SelectedValue)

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
            nudRB.Value = dgvPovratUGO.SelectedRows(0).Cells("BrStavke").Value
            txtEAN.Text = dgvPovratUGO.SelectedRows(0).Cells("Sifra").Value
            lblNazivArtikla.Text = dgvPovratUGO.SelectedRows(0).Cells("NazivArtikla").Value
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

            Izracunaj()

        Catch ex As Exception

        End Try
    End Sub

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
    ''' The entered price is per pack (nudCijena, stored as UnesenaCijena) and is split into units
    ''' by UdioJMJ. For example, 12.00 with UdioJMJ 6 gives 2.00 a unit, and quantity 3 gives 18
    ''' units and Iznos 36.00.
    ''' </summary>
    Private Sub Izracunaj()
        If nudUdioJMJ.Value = 0 Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If
        nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
        nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
        nudIznos.Value = nudCijenaJMJ.Value * nudKolicinaJMJ.Value
        nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)
    End Sub

End Class
