' Loads an inter-warehouse transfer document onto the form, fills the item-entry fields for one
' article and works out the line values. The header lives in MedjusklG and the items in MedjusklS.
' PrikaziMedjuskl reads the header by year, number and direction, sets the buttons from its
' closed, cancelled and locked state, then calls PrikaziStavke, which rebinds the grid and clears
' the entry fields. PostaviArtikl fills those fields from Artikli, PoreziPDV, EAN and a cost
' lookup, and Izracunaj derives quantities and amounts from them. All of them share the form's
' controls as state, and nudIDMed ties the header to its items.
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' poruka_radim is called with no argument at the start and with True on both the success and
    ''' the failure path. Any exception, including a missing article, ends up in Poruka.
    ''' </summary>
    Private Sub PostaviArtikl()
        poruka_radim()
        Try
            Dim PostojiEan As Boolean
            Dim cmdArtikli As New SqlClient.SqlCommand("", myConnection)
            Dim DTArtikli As DataTable
            Dim DTPDV As DataTable
            Dim dtNC As DataTable
            Dim DTINV As DataTable
            Dim DTEAN As DataTable
            Dim VrstaArtikla As Integer = 0, row As Integer
            Dim Cijena, PDV, Iznos As Decimal
            Dim sqlstr As String = ""
            Dim vpc_interna As Decimal = 0D

            DTArtikli = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value)
            ' Throwing here skips every later step, so no tax, EAN or price field is touched for
            ' an unknown ID.
            If DTArtikli.Rows.Count = 0 Then Throw New Exception("Artikl nije pronađen !")
            VrstaArtikla = DTArtikli.Rows(0).Item("Vrsta")
            lblNazivArtikla.Text = DTArtikli.Rows(0).Item("Naziv")
            nudPDVID.Value = DTArtikli.Rows(0).Item("Porez")
            DTPDV = modSmartOffice.SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value)
            ' A missing tax rate only warns and selects the EAN text. Processing goes on and
            ' nudPDVP keeps its previous value.
            If DTPDV.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4179, "PDV NIJE DEFINIRAN !!!"), MLString.ml_string(4180, "PRETRAGA POREZA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
            Else
                nudPDVP.Value = DTPDV.Rows(0).Item("Stopa")
            End If

            PostojiEan = False
            DTEAN = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value)
            If DTEAN.Rows.Count > 0 Then
                ' The first row flagged GlavniEAN wins. For rows A(false), B(true), C(true), B is
                ' shown. With no flagged row, the first row's EAN is used, and with no rows txtEAN
                ' keeps its text.
                For row = 0 To DTEAN.Rows.Count - 1
                    If DTEAN.Rows(row).Item("GlavniEAN") = True Then
                        txtEAN.Text = DTEAN.Rows(row).Item("EAN")
                        PostojiEan = True
                        Exit For
                    Else
                        PostojiEan = False
                    End If
                Next row
                If PostojiEan = False Then
                    txtEAN.Text = DTEAN.Rows(0).Item("EAN")
                End If
            End If
            DTEAN = Nothing
            ' Prices are looked up only for outgoing documents. When chkUlaz is checked, the price
            ' fields stay as they were.
            If chkUlaz.Checked = False Then

                ' DTINV holds closed, non-cancelled calculations of this article for the sending
                ' warehouse, newest Datum first, so row 0 is the latest.
                If VrstaArtikla = 3 Then 'Za Proizvode - Ugostiteljstvo  - planski čaj
                    DTINV = modSmartOffice.SelectResult("select KalkulacijeProizvG.ID,KalkulacijeProizvG.Datum,KalkulacijeProizvS.NC,KalkulacijeProizvS.MarzaP, " &
                                                                 " KalkulacijeProizvS.MarzaKn,KalkulacijeProizvS.VPCInterna,KalkulacijeProizvS.VPC,KalkulacijeProizvS.PDVID, " &
                                                                 " KalkulacijeProizvS.PDVStopa,KalkulacijeProizvS.PDVKn,KalkulacijeProizvS.Ambalaza,KalkulacijeProizvS.Trosak " &
                                                                 " from KalkulacijeProizvS inner join KalkulacijeProizvG on KalkulacijeProizvS.ID=KalkulacijeProizvG.ID " &
                                                                 " where KalkulacijeProizvG.MT =" & cboOtpremno.SelectedValue & " And KalkulacijeProizvG.Zakljuceno = 1 " &
                                                                 " and KalkulacijeProizvG.Storno=0 and KalkulacijeProizvS.IDArtikla=" & nudIDArtikla.Value &
                                                                 " order by KalkulacijeProizvG.Datum desc ")


                    ' The stock cost is taken as of the end of the selected day. If the call
                    ' returns Nothing, Cijena stays 0 and btnSpremi is not enabled here.
                    dtNC = mStanjeINCNaDanNEW(cboOtpremno.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
                    If Not IsNothing(dtNC) Then
                        If dtNC.Rows.Count = 0 Then
                            Cijena = 0
                        Else
                            Cijena = dtNC.Rows(0).Item("NC")
                        End If
                        btnSpremi.Enabled = True
                        nudCijenaJMJ.Value = Cijena
                    End If
                    ' And binds tighter than OrElse, so this reads "no calculation OrElse (nc =
                    ' VPCInterna And nc <> 0)". With NC 5 and VPCInterna 5 the stock cost fills
                    ' both fields. With NC 0 and VPCInterna 0 the later branches apply.
                    If DTINV.Rows.Count = 0 OrElse DTINV.Rows(0).Item("nc") = DTINV.Rows(0).Item("VPCInterna") And DTINV.Rows(0).Item("nc") <> 0 Then

                        nudVPCInterna.Value = Cijena
                        nudCijenaJMJ.Value = Cijena

                    ElseIf modRegistracija.mOIBKorisnika = "12345678901" Then
                        ' nudCijenaJMJ was already set to Cijena when dtNC existed. This branch
                        ' differs from the Else branch only when dtNC was Nothing, in which case
                        ' it writes 0.
                        nudCijenaJMJ.Value = Cijena
                        nudVPCInterna.Value = DTINV.Rows(0).Item("VPCInterna")
                    Else
                        nudVPCInterna.Value = DTINV.Rows(0).Item("VPCInterna")
                    End If

                Else 'za trgovačke robe
                    ' For other article types, the price comes from the mNCArtikla row with the
                    ' latest datum. For rows dated day 1 and day 5, the day-5 nc is used.
                    dtNC = mNCArtikla(cboOtpremno.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
                    If Not IsNothing(dtNC) Then
                        Dim MaxDate As Date = FindMaxDataTableValue(dtNC, "datum")
                        ' The latest date is matched by its text formatted to milliseconds. If no
                        ' row matches that text, the price falls back to 0.
                        If dtNC.Select("datum='" & Format(MaxDate, "yyyy-MM-dd HH:mm:ss.fff") & "'").Length > 0 Then
                            Cijena = dtNC.Select("datum='" & Format(MaxDate, "yyyy-MM-dd HH:mm:ss.fff") & "'")(0)("nc")
                        Else
                            Cijena = 0
                        End If
                        btnSpremi.Enabled = True
                        nudCijenaJMJ.Value = Cijena
                        nudVPCInterna.Value = Cijena
                    End If
                End If
            End If
            poruka_radim(True)
            ' Sends a Tab key so focus moves on to the next entry control once the fields are
            ' filled.
            SendKeys.Send(Chr(9))
            dtNC = Nothing : DTPDV = Nothing : DTINV = Nothing
        Catch ex As Exception
            poruka_radim(True)
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' genereiraj_ulaz selects the receiving-side key (Dopremno, Ulaz 1) even while the form shows
    ''' an outgoing document. Numbers are counted per VrstaSkladista 'U', warehouse and year,
    ''' separately for each value of Ulaz.
    ''' </summary>
    Private Function ZadnjaMedjuskladisnica(genereiraj_ulaz As Boolean) As Long
        Try
            Dim DT As DataTable
            If chkUlaz.Checked = True Or genereiraj_ulaz = True Then
                DT = modSmartOffice.SelectResult("Select Max(RBMedjuskl) as Br from MedjusklG where VrstaSkladista = 'U' and Dopremno = " & cboDopremno.SelectedValue & " And Godina = " & nudGodina.Value & " and Ulaz = 1 ")
            Else
                DT = modSmartOffice.SelectResult("Select Max(RBMedjuskl) as Br from MedjusklG where VrstaSkladista = 'U' and Otpremno = " & cboOtpremno.SelectedValue & " And Godina = " & nudGodina.Value & " and Ulaz = 0 ")
            End If

            ' Max returns one NULL row when no document exists yet, which gives 0. Any
            ' exception is passed on to the caller.
            If IsDBNull(DT.Rows(0).Item("Br")) Then
                Return 0
            Else
                Return DT.Rows(0).Item("Br")
            End If
        Catch ex As Exception
            ' A caller that set nudSpremanje around this call gets it cleared again.
            nudSpremanje = False
            Throw
        End Try
    End Function

    Public Sub PrikaziMedjuskl()
        Try
            Dim dt As New DataTable
            Dim dt_inv As DataTable
            ' The checkbox decides both the warehouse column searched and the Ulaz flag, matching
            ' the keys used by ZadnjaMedjuskladisnica.
            If chkUlaz.Checked = True Then
                btnGenerirajUlaz.Enabled = False
                dt = modSmartOffice.SelectResult("Select * from MedjusklG where VrstaSkladista = 'U' and Dopremno = " & cboDopremno.SelectedValue & " and Godina = " & nudGodina.Value & " and RBMedjuskl = " & nudBroj.Value & " and Ulaz = 1 ")
            Else
                dt = modSmartOffice.SelectResult("Select * from MedjusklG where VrstaSkladista = 'U' and Otpremno = " & cboOtpremno.SelectedValue & " and Godina = " & nudGodina.Value & " and RBMedjuskl = " & nudBroj.Value & " and Ulaz = 0 ")
            End If
            If dt.Rows.Count > 0 Then
                ' The stored header overwrites both warehouse combos and the year, so later
                ' lookups use the document's own values.
                cboDopremno.SelectedValue = dt.Rows(0).Item("Dopremno")
                cboOtpremno.SelectedValue = dt.Rows(0).Item("Otpremno")
                dtpDatum.Value = dt.Rows(0).Item("Datum")
                nudGodina.Value = dt.Rows(0).Item("Godina")
                nudIDMed.Value = dt.Rows(0).Item("ID")
                txtNapomena.Text = dt.Rows(0).Item("Napomena").ToString()
                ' This runs after cboOtpremno is set, so the lock is checked against the
                ' document's sending warehouse and date.
                LockPeriod = modSmartOffice.PostojiLock(dt.Rows(0).Item("Datum"), CLng(cboOtpremno.SelectedValue))
                ' A closed document disables editing. Delete becomes STORNO, and generating a
                ' receipt is allowed only for an outgoing, non-cancelled document.
                If dt.Rows(0).Item("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnUcitaj.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = MLString.ml_string(3335, "STORNO")
                    btn_izprometa.Enabled = False
                    If dt.Rows(0).Item("Storno") = True Then
                        btnBrisi.Enabled = False
                        lblStatusDok.Text = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                        If chkUlaz.Checked = False Then
                            btnGenerirajUlaz.Enabled = False
                        End If
                    Else
                        lblStatusDok.Text = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBrisi.Enabled = True
                        If chkUlaz.Checked = False Then
                            btnGenerirajUlaz.Enabled = True
                        End If
                    End If
                    ' This overrides every btnBrisi.Enabled set above: closed documents, cancelled
                    ' ones included, can be reversed only when the Bratenex/OM/Aplikacija setting
                    ' is "2".
                    If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
                        btnBrisi.Enabled = True
                    Else
                        btnBrisi.Enabled = False
                    End If
                Else
                    btnSpremi.Enabled = True
                    btnUcitaj.Enabled = True
                    lblStatusDok.Text = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBrisi.Text = MLString.ml_string(296, "Briši")
                    btnBrisi.Enabled = True
                    btnUpdateGlave.Enabled = True
                    If chkUlaz.Checked = False Then
                        btnGenerirajUlaz.Enabled = False
                    End If

                    If chkUlaz.Checked = False Then
                        btn_izprometa.Enabled = True
                    End If
                End If

                ' The lock is applied last, so it overrides both the open and the closed branch.
                ' Its text is appended to the status already shown.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text &= MLString.ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBrisi.Text = MLString.ml_string(296, "Briši")
                    btnBrisi.Enabled = False
                    If chkUlaz.Checked = False Then
                        btn_izprometa.Enabled = False
                    End If
                End If
                lblStatusDok.Visible = True
            Else
                ' No matching header means a new document. nudIDMed 0 makes the item query return
                ' nothing, and the date resets to now.
                lblStatusDok.Visible = False
                nudIDMed.Value = 0
                txtNapomena.Text = ""
                btnSpremi.Enabled = True
                btnUcitaj.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBrisi.Text = MLString.ml_string(296, "Briši")
                btnBrisi.Enabled = True
                btnUpdateGlave.Enabled = True
                dtpDatum.Value = Now
                If chkUlaz.Checked = False Then
                    btnGenerirajUlaz.Enabled = False
                End If

                If chkUlaz.Checked = False Then
                    btn_izprometa.Enabled = True
                End If
            End If

            ' Counts packaging rows with vrsta_dokumenta 4 for this document ID. Any count above 0
            ' paints the button red, otherwise it takes btnGenerirajUlaz's colour.
            dt_inv = modSmartOffice.SelectResult("select count(id) uk from ambalaza_inventar where vrsta_dokumenta=4 and id_dokumenta=" & nudIDMed.Value)

            If dt_inv.Rows(0).Item("uk") = 0 Then
                btn_ambalaza.BackColor = btnGenerirajUlaz.BackColor
            Else
                btn_ambalaza.BackColor = Color.Red
            End If
            dt = Nothing
            ' Called last so the grid query uses the nudIDMed just set above.
            PrikaziStavke()
        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Public Sub PrikaziStavke()
        ' Iznos is computed in SQL after the item discount: NC 10, Kolicina 3, Rabat 20 gives
        ' 10×3×0.8 = 24. The LEFT JOIN keeps items whose article row is missing, with a null name.
        Dim sSQL As String = "Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC, NC as NCJMJ,UdioJMJ,NC*Kolicina*(1-Rabat/100) as Iznos, PDVID, PDVStopa, PDVIznos, EAN as Sifra, VPCInterna, Marza as MarzaP, MarzaIznos as MarzaKn from MedjusklS LEFT Join Artikli on MedjusklS.IDArtikla=Artikli.ID WHERE MedjusklS.IDGlave =" & nudIDMed.Value & " ORDER BY BrStavke"
        dgvMedjuskladisnaicaUGO.DataSource = modSmartOffice.SelectResult(sSQL)
        If dgvMedjuskladisnaicaUGO.RowCount > 0 Then
            ' Rows are ordered by BrStavke, so the next number follows the last one and keeps any
            ' gaps: 1, 2, 5 gives 6.
            nudRB.Value = dgvMedjuskladisnaicaUGO.Rows(dgvMedjuskladisnaicaUGO.RowCount - 1).Cells("BrStavke").Value + 1
        Else
            ' An empty grid starts numbering at 1.
            nudRB.Value = dgvMedjuskladisnaicaUGO.RowCount + 1
        End If
        dgvMedjuskladisnaicaUGO.CurrentCell = Nothing
        ' Scrolls so the newest item is visible.
        If dgvMedjuskladisnaicaUGO.RowCount > 1 Then dgvMedjuskladisnaicaUGO.FirstDisplayedScrollingRowIndex = dgvMedjuskladisnaicaUGO.RowCount - 1

        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing
        nudKolicina.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudCijenaJMJ.Value = 0
        ' Resetting the ratio to 1, not 0, keeps the division in Izracunaj valid after a reset.
        nudUdioJMJ.Value = 1
        nudPDVID.Value = 0
        nudPDVP.Value = 0
        nudPDV.Value = 0
        nudIznos.Value = 0
        nudVPCInterna.Value = 0
        nudMarzaP.Value = 0
        nudMarzaKn.Value = 0

    End Sub

    ''' <summary>
    ''' The direction decides which price is the input. Incoming documents derive the unit price
    ''' from the package price, while outgoing ones derive the package price from the unit price
    ''' that PostaviArtikl filled.
    ''' </summary>
    Private Sub Izracunaj()
        If chkUlaz.Checked = True Then
            ' Incoming example: Cijena 12, UdioJMJ 6, Kolicina 2 gives CijenaJMJ 2, KolicinaJMJ 12
            ' and Iznos 24. A ratio of 0 makes this Decimal division throw.
            nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
            nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
            nudIznos.Value = nudCijenaJMJ.Value * nudKolicinaJMJ.Value
            ' Tax is computed from the rate and the unit price, not from Iznos, so nudPDV is a
            ' per-unit amount.
            nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)
        Else
            nudCijena.Value = nudCijenaJMJ.Value * nudUdioJMJ.Value
            nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
            nudIznos.Value = nudCijenaJMJ.Value * nudKolicinaJMJ.Value
            nudPDV.Value = IznosPoreza(nudPDVP.Value, nudCijenaJMJ.Value)
            ' The margin amount is also per unit: CijenaJMJ 2 with MarzaP 25 gives 0.5.
            nudMarzaKn.Value = (nudCijenaJMJ.Value * nudMarzaP.Value) / 100
        End If
    End Sub

End Class
