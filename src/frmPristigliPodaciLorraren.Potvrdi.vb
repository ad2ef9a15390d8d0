' Copies confirmed local sales receipts, returns, inventories and orders into Oracle interface
' tables, then flags the local rows as sent. The single method here branches on lblStatus. Each
' branch asks for confirmation, opens mORAConnection through ConnectDBORA, walks the rows of dgv1,
' reads local tables through SelectResult, writes headers and items with an OracleCommand, and
' sets LorrarenStatus through the SqlCommand myBrojac on myConnection. The progress controls pb1,
' pbTotal, lblpb and lblpbNaziv are shared by every branch. A branch that finishes closes
' mORAConnection, calls Postavi and the matching list button handler to reload dgv1, and then
' shows its result message.
Imports System.Data.OracleClient
Imports DevExpress.XtraEditors

Partial Public Class frmPristigliPodaciLorraren
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Confirms the records listed in dgv1 for the mode named in lblStatus (Promet, Povrat,
    ''' Inventura or Narudzbe). It writes them to the Prijenos_* interface tables through
    ''' mORAConnection and then sets LorrarenStatus = 1 on each local record through myConnection.
    ''' Every record query filters on LorrarenStatus = 0, so a rerun after a failure picks up only
    ''' records that were not yet marked.
    ''' </summary>
    Private Sub btnPotvrdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPotvrdi.Click
        ' mERR is set when any of the ten reference-data check boxes on this form is ticked. Each
        ' ticked box ticks a check box on frmDirektnaKomunikacija, and a True mERR then closes
        ' this form and opens that window modally before any transfer starts. With nothing ticked,
        ' mERR stays False and the handler goes straight on to the grid check and the mode
        ' branches.
        Dim mERR As Boolean = False


        ' chkPartneri maps to chkAdresar on the other form rather than to a box of the same name.
        ' The other boxes in this block set the check box with the matching name there, except
        ' where the code names a different one.
        If chkPartneri.Checked = True Then
            frmDirektnaKomunikacija.chkAdresar.Checked = True
            mERR = True
        End If
        If chkOdjeli.Checked = True Then
            frmDirektnaKomunikacija.chkOdjeli.Checked = True
            mERR = True
        End If
        If chkMT.Checked = True Then
            frmDirektnaKomunikacija.chkMT.Checked = True
            mERR = True
        End If
        If chkBrivovik.Checked = True Then
            frmDirektnaKomunikacija.chkBrivovik.Checked = True
            mERR = True
        End If
        If chkOperateri.Checked = True Then
            frmDirektnaKomunikacija.chkOperateri.Checked = True
            mERR = True
        End If
        If chkArtikli.Checked = True Then
            frmDirektnaKomunikacija.chkArtikli.Checked = True
            mERR = True
        End If
        If chkCjenik.Checked = True Then
            frmDirektnaKomunikacija.chkCjenik.Checked = True
            mERR = True
        End If
        If chkVrstePlacanja.Checked = True Then
            frmDirektnaKomunikacija.chkVrstePlacanja.Checked = True
            mERR = True
        End If
        If chkJMJ.Checked = True Then
            frmDirektnaKomunikacija.chkJMJ.Checked = True
            mERR = True
        End If
        If chkAkcije.Checked = True Then
            frmDirektnaKomunikacija.chkOdjeli.Checked = True
            mERR = True
        End If

        ' Closing this form does not end the handler. ShowDialog blocks until the
        ' direct-communication window is closed, and then execution carries on into the transfer
        ' below for whatever lblStatus holds.
        If mERR = True Then
            Me.Close()
            ' frmDirektnaKomunikacija is used through the Visual Basic default form instance, so
            ' the check boxes ticked above belong to the same instance that this call shows.
            frmDirektnaKomunikacija.ShowDialog()
        End If

        ' All local status updates go through this one SqlCommand on myConnection. Oracle writes
        ' use separate OracleCommand objects on mORAConnection.
        Dim myBrojac As New SqlClient.SqlCommand("", myConnection)

        ' The outer Try wraps all four branches. Its Catch calls mORAConnection.Close even on
        ' paths that fail before ConnectDBORA has run, such as an error raised inside
        ' ZakljuciPovrat. It calls neither Postavi nor any list handler, so dgv1 is not reloaded
        ' after such a failure.
        Try
            ' An empty grid returns before any prompt or connection, so nothing is written or
            ' marked.
            If dgv1.RowCount = 0 Then Exit Sub
            ' Promet, Inventura and Narudzbe are matched against fixed text, while Povrat is
            ' matched against the ml_string result for key 1997. If lblStatus matches none of the
            ' four, the handler ends after the row-count check without prompting, connecting or
            ' writing anything.
            If lblStatus.Text = "Promet" Then
                ' The default button is No (Button2), so pressing Enter on the prompt cancels the
                ' transfer.
                If XtraMessageBox.Show(ml_string(5451, "ŽELITE LI POTVRDITI PROMET I POSLATI PODATKE U STEP ONE ?"), ml_string(5452, "PRISTIGLI PODACI PROMET"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If


                ' If the connection fails, nothing has been written yet. The progress controls are
                ' hidden again before the message is shown.
                If ConnectDBORA() = False Then
                    lblpbNaziv.Visible = False
                    lblpb.Visible = False
                    pb1.Visible = False
                    pbTotal.Visible = False


                    XtraMessageBox.Show(ml_string(4748, "GREŠKA PRI KONEKCIJI NA ORACLE DB"), ml_string(4749, "ORACLE KONEKCIJA"), MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' One OracleCommand serves all six Promet passes. Each header statement clears
                ' Parameters before and after its bindings, so the item statements that follow run
                ' with an empty collection. No Transaction is set on it, so every insert stands on
                ' its own in Oracle once it has run.
                Dim myOrsCmd18 As New OracleCommand
                myOrsCmd18.Connection = mORAConnection
                ' A CommandTimeout of 0 means no time limit, so a slow insert waits instead of
                ' failing.
                myOrsCmd18.CommandTimeout = 0

                ' These tables are refilled by SelectResult for every grid row, receipt or item,
                ' so each holds only the result of its latest query. dtGlava drives the receipt
                ' loop, dtArtikal the item loop, dtPorez the tax columns of the current item, dtMT
                ' the Skladiste value and dtPartner the partner columns of the '208' pass.
                Dim dtMT As DataTable
                Dim dtArtikal As DataTable
                Dim dtPorez As DataTable
                Dim dtGlava As DataTable
                Dim dtPartner As DataTable
                Dim dtPlacanje As DataTable

                ' BrojR1 is written as Broj on a receipt's header and on every one of its items,
                ' so the interface tables tie items to their header through Dokument and Broj.
                ' VanjskiIDMT is the MT table's VanjskiID for the receipt's MT and is bound as
                ' Skladiste. Both values are recomputed for each receipt before any insert for it
                ' runs.
                Dim BrojR1 As String
                Dim VanjskiIDMT As String

                dtMT = Nothing
                dtPlacanje = Nothing

                VanjskiIDMT = ""
                BrojR1 = ""

                ' pbTotal follows the rows of dgv1, and pb1 follows the joined receipt rows of the
                ' current grid row. Both bars and both labels stay visible across all six passes.
                ' A pass that fails resets the bars to 0 but leaves them shown.
                lblpbNaziv.Visible = True
                lblpb.Visible = True
                pb1.Visible = True
                pb1.Value = 0

                pbTotal.Visible = True
                pbTotal.Value = 0

                '***** RAČUNI KUPAC je 0 (ZA R1) ***************
                Try
                    ' Promet runs six passes over the same grid rows, each in its own Try. The
                    ' WHERE clauses keep the passes apart. Passes one to three need PrepaidStatus
                    ' = 0: BrojR1 = 0 with Kupac = 0 goes out as '207', BrojR1 = 0 with Kupac <> 0
                    ' as '208', and BrojR1 <> 0 with Kupac <> 0 as '137'. Rows with BrojR1 <> 0
                    ' and Kupac = 0 match none of these passes. Pass four takes PrepaidStatus = 1
                    ' as '209'. Passes five and six take PrepaidStatus 2 or 3, split by
                    ' PrepaidPravniSub 0 and 1 into '207' and '208'. The first exception ends the
                    ' whole confirmation, and receipts handled before it stay marked.
                    For j As Integer = 0 To dgv1.RowCount - 1
                        ' Maximum is set before Value on every iteration, so Value never exceeds
                        ' it. Value runs only up to RowCount − 1, so the bar never shows full.
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = j
                        ' lblpb reads the grid columns "Mjesto troška" and "Fiskalni datum", and
                        ' all six passes use the same two names, so dgv1 must carry these columns
                        ' in Promet mode. A missing column throws inside the pass, and its Catch
                        ' ends the whole confirmation with that pass's error message.
                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & dgv1.Rows(j).Cells("Fiskalni datum").Value
                        ' lblpbNaziv names the pass and its document code, so the screen shows
                        ' which of the six passes was running when an error box appears.
                        lblpbNaziv.Text = ml_string(5454, "PRIJENOS RAČUNI 207")
                        ' DoEvents repaints the labels and bars during the long loop. It also
                        ' processes other input, including further clicks on this form.
                        Application.DoEvents()

                        ' The inner join to MPRPlacanja means a receipt with no payment row is
                        ' never selected. A receipt with several payment rows comes back once per
                        ' row, ordered by ID, and only the first of those rows is processed. The MT and
                        ' Blagajna grid values are concatenated straight into the SQL as numbers.
                        dtGlava = SelectResult("Select MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina, MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum, VrstePlacanja.VanjskiID, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" & _
                            " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID inner join VrstePlacanja" & _
                            " on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                            " where MPRGlava.BrojR1 = 0 and MPRGlava.Kupac = 0 And MPRGlava.MT = " & dgv1.Rows(j).Cells("MT").Value & " and MPRGlava.Kasa = " & dgv1.Rows(j).Cells("Blagajna").Value & " and MPRGlava.LorrarenStatus = 0" & " and PrepaidStatus=0" & " order by MPRGlava.ID", Nothing, True)

                        ' When the query finds no receipts for this grid row, the whole body is
                        ' skipped. pb1 then keeps the Maximum and Value it had from the previous
                        ' grid row until a row with receipts resets them.
                        If dtGlava.Rows.Count > 0 Then
                            For k As Integer = 0 To dtGlava.Rows.Count - 1

                                ' pb1.Maximum counts joined rows, not receipts. A receipt paid
                                ' with two payment types therefore adds two steps, and the second
                                ' step is skipped by the duplicate test below without doing any
                                ' work.
                                pb1.Maximum = dtGlava.Rows.Count
                                pb1.Value = k
                                Application.DoEvents()

                                ' The duplicate test depends on the ORDER BY MPRGlava.ID in the
                                ' query, because it compares each row only with the one before it.
                                ' Example: joined IDs 101, 101, 102 give k = 0 processed, k = 1
                                ' skipped and k = 2 processed. IDs are compared as text, which is
                                ' enough because equal numbers produce equal text.
                                If k > 0 AndAlso dtGlava.Rows(k)("ID").ToString = dtGlava.Rows(k - 1)("ID").ToString Then Continue For

                                ' The MT value comes from the receipt row, not from the grid, and
                                ' is concatenated into the query as a bare number, so a
                                ' non-numeric MT would make the query itself fail.
                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtGlava.Rows(k)("MT"), Nothing, True)
                                ' Every MT that appears on a receipt must have a row in the MT
                                ' table. Otherwise Rows(0) throws and the current pass stops with
                                ' its error message.
                                VanjskiIDMT = dtMT.Rows(0)("VanjskiID")

                                ' BrojR1 is 2 digits of MT, the last 2 of Godina, 1 digit of Kasa
                                ' and 7 digits of BrRacuna. Example: MT 5, a Godina ending in 24,
                                ' Kasa 3 and BrRacuna 412 give "05" & "24" & "3" & "0000412" =
                                ' "052430000412". Wider values keep only their leading digits, so
                                ' MT 123 contributes "12" and Kasa 12 contributes "1".
                                BrojR1 = Mid(dtGlava.Rows(k)("MT").ToString.PadLeft(2, "0"), 1, 2) & Microsoft.VisualBasic.Right(dtGlava.Rows(k)("Godina"), 2).ToString & Mid(dtGlava.Rows(k)("Kasa").ToString.PadLeft(1, "0"), 1, 1) & Mid(dtGlava.Rows(k)("BrRacuna").ToString.PadLeft(7, "0"), 1, 7)

                                'upisujem u interface promet glavu
                                myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                    " Partner, Napomena, Vezni_broj, " & _
                                    " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                    " Placanje, ZKI, JIR, ParagonBrRacun ) " & _
                                    " Values (  '207','" & BrojR1 & "',:Skladiste," & _
                                    " TO_DATE('" & Format(dtGlava.Rows(k)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    "'300','','','','','', " & _
                                    " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    "'I',:Placanje,:ZKI,:JIR,:ParagonBrRacun)"
                                ' Empty strings are NULL in Oracle, so Napomena, Vezni_broj,
                                ' Broj_knjige, Status and Datum_Lorraren are left null. Datum
                                ' carries the receipt time, Datum_Bratenex the send time and Oznaka
                                ' 'I'. Both dates are formatted as yyyy-MM-dd HH:mm:ss to match
                                ' the TO_DATE mask, so changing one requires changing the other.
                                ' The item inserts below bind no parameters, so this header's
                                ' parameters are cleared before the command is reused.
                                myOrsCmd18.Parameters.Clear()
                                ' Skladiste takes the MT's VanjskiID looked up above. Placanje,
                                ' ZKI, JIR and ParagonBrRacun come from the first joined row of
                                ' this receipt, and ToString turns a database null into an empty
                                ' string, so none of these bindings fails on a null column.
                                myOrsCmd18.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMT
                                myOrsCmd18.Parameters.Add("Placanje", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiID").ToString
                                myOrsCmd18.Parameters.Add("ZKI", OracleType.VarChar).Value = dtGlava.Rows(k)("ZKI").ToString
                                myOrsCmd18.Parameters.Add("JIR", OracleType.VarChar).Value = dtGlava.Rows(k)("JIR").ToString
                                myOrsCmd18.Parameters.Add("ParagonBrRacun", OracleType.VarChar).Value = dtGlava.Rows(k)("ParagonBrRacun").ToString
                                ' The header goes in before any of its items. Because the command
                                ' has no transaction, this header stays in Prijenos_promet_glava
                                ' once this call returns, whatever happens to the items that
                                ' follow.
                                myOrsCmd18.ExecuteNonQuery()
                                myOrsCmd18.Parameters.Clear()


                                ' A receipt with no MPRStavke rows still gets its header sent and
                                ' is still marked.
                                dtArtikal = SelectResult("Select * from MPRStavke where ID=" & dtGlava.Rows(k)("ID"), Nothing, True)

                                ' One Prijenos_promet_stavka row is written per MPRStavke row. Poz
                                ' is taken from BrStavke and Artikl from mIDArtiklaInfo of
                                ' IDArtikla. Porez_tarifa comes from mPDVIDInfo of the tax row's
                                ' PorezID, Iznos_porez is that row's IznosPoreza as stored and
                                ' Porez_posto its Stopa, so here the tax amount is not multiplied
                                ' by Kolicina, unlike the Povrat items further down.
                                For m As Integer = 0 To dtArtikal.Rows.Count - 1

                                    ' Each item needs a MPRPorezi row with the same ID and
                                    ' BrStavke. Only the first such row is used. With none,
                                    ' Rows(0) throws and the pass stops with its error message.
                                    dtPorez = SelectResult("Select * from MPRPorezi where ID=" & dtGlava.Rows(k)("ID") & " and BrStavke = " & dtArtikal.Rows(m)("BrStavke"), Nothing, True)

                                    'analitika
                                    myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Iznos, Iznos_zav, " & _
                                        " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                        " Posto_odob, Iznos_odob, " & _
                                        " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                        " Status, Datum_lorraren, Datum_bratenex, Oznaka, Povratna_naknada )" & _
                                        " Values (  '207','" & BrojR1 & "'," & _
                                    dtArtikal.Rows(m)("BrStavke").ToString & ",'" & mIDArtiklaInfo(dtArtikal.Rows(m)("IDArtikla")) & "'," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina"), ",", ".") & ",0,0,''," & _
                                    "'" & mPDVIDInfo(dtPorez.Rows(0)("PorezID")) & "'," & _
                                    Replace(dtPorez.Rows(0)("IznosPoreza"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Popust"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") - (dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100)), ",", ".") & "," & _
                                    (dtPorez.Rows(0)("Stopa").ToString).Replace(",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("MPC"), ",", ".") & ",0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("Ambalaza"), ",", ".") & ")"
                                    ' Numbers are turned into text with the current culture, so
                                    ' any decimal comma is swapped for the point that Oracle
                                    ' literals need (1,5 becomes 1.5). Example: Kolicina 2, MPC
                                    ' 10, Popust 10 and Ambalaza 0.07 give Iznos_mpc 2 × 10 × 0.9
                                    ' = 18, Posto_odob 10, Iznos_odob 20 − 18 = 2, Iznos_mpc_stari
                                    ' 10 (the unit price) and Povratna_naknada 0.14. Iznos and
                                    ' Iznos_zav are always 0 in this statement.
                                    myOrsCmd18.ExecuteNonQuery()

                                Next m


                                ' This update is the only local record that the receipt was sent.
                                ' It runs after the header and every item reached Oracle, on a
                                ' different connection and outside any transaction with those
                                ' inserts. If it is not reached, the receipt still has
                                ' LorrarenStatus = 0 and every pass selects it again.
                                myBrojac.CommandText = "UPDATE MPRGlava SET LorrarenStatus = 1 where ID=" & dtGlava.Rows(k)("ID")
                                ' myBrojac runs on myConnection, which this handler never opens,
                                ' so that connection must already be open when the button is
                                ' pressed, or ExecuteNonQuery throws into the pass's Catch. The ID
                                ' comes from dtGlava, so the mark applies to the receipt just
                                ' sent, not to the grid row.
                                myBrojac.ExecuteNonQuery()

                            Next k

                        End If
                    Next j
                Catch ex As System.Exception
                    ' An error here shows only ex.Message and leaves the later passes unrun for
                    ' this confirmation.
                    pb1.Value = 0
                    pbTotal.Value = 0
                    XtraMessageBox.Show(ml_string(5455, "GREŠKA PRI PRIJENOSU PROMETA - RAČUNI KOJI NISU R1 NITI OTPREMNICA.") + vbNewLine + vbNewLine + ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' A failed pass closes the Oracle connection, disposes the command and leaves
                    ' without calling Postavi or reloading dgv1. The grid is therefore not
                    ' refreshed after a partial run, even though some receipts may already carry
                    ' LorrarenStatus = 1.
                    mORAConnection.Close()
                    myOrsCmd18.Dispose()
                    Exit Sub
                End Try
                '***** RAČUNI R1 *********************
                pb1.Value = 0
                ' pbTotal.Maximum and pb1.Maximum are set again inside the next loop, so only the
                ' values need clearing between passes.
                pbTotal.Value = 0
                ' stringa is declared once for the rest of Promet but written only in the '208'
                ' pass. If that pass fails before its first receipt is reached, the error message
                ' shows it empty.
                Dim stringa As String = ""

                Try
                    For j As Integer = 0 To dgv1.RowCount - 1
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = j
                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & dgv1.Rows(j).Cells("Fiskalni datum").Value
                        lblpbNaziv.Text = ml_string(5457, "PRIJENOS RAČUNI 208")
                        Application.DoEvents()

                        ' The GROUP BY merges identical joined rows, but a receipt with several
                        ' payment types still appears once per VanjskiID; ordered by ID, only its
                        ' first row is processed, as in every pass. The left join keeps
                        ' receipts whose Kupac has no AdresarEvidencijski row.
                        dtGlava = SelectResult("Select MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina, MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum, VrstePlacanja.VanjskiID, AdresarEvidencijski.ID as Kupac, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" & _
                            " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID inner join VrstePlacanja" & _
                            " on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                            " left join AdresarEvidencijski on MPRGlava.Kupac = AdresarEvidencijski.ID" & _
                            " where MPRGlava.BrojR1 = 0 and MPRGlava.Kupac <> 0 And MPRGlava.MT = " & dgv1.Rows(j).Cells("MT").Value & " and MPRGlava.Kasa = " & dgv1.Rows(j).Cells("Blagajna").Value & " and MPRGlava.LorrarenStatus = 0" & " and PrepaidStatus=0" & _
                            " group by MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina," & _
                            " MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum," & _
                            " VrstePlacanja.VanjskiID, AdresarEvidencijski.ID, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun order by MPRGlava.ID", Nothing, True)

                        If dtGlava.Rows.Count > 0 Then

                            ' The partner variables are declared per grid row, but each receipt
                            ' overwrites all three below, either from dtPartner or with empty
                            ' strings, so no receipt inherits another receipt's partner data.
                            Dim AdresarNaziv As String = ""
                            Dim AdresarAdresa As String = ""
                            Dim AdresarPosta As String = ""

                            For k As Integer = 0 To dtGlava.Rows.Count - 1

                                pb1.Maximum = dtGlava.Rows.Count
                                pb1.Value = k
                                Application.DoEvents()

                                If k > 0 AndAlso dtGlava.Rows(k)("ID").ToString = dtGlava.Rows(k - 1)("ID").ToString Then Continue For

                                ' The lookup matches both MT and customer ID, so a customer
                                ' recorded under another MT is not found, and the header then goes
                                ' out with blank partner fields. When the left join found no
                                ' customer, Kupac is null and the If sends ID 0 instead, so the
                                ' query still runs. Example: MT 5 with a null Kupac gives "where
                                ' MT = 5 and ID = 0".
                                dtPartner = SelectResult(" Select Naziv,Adresa,PB from AdresarEvidencijski where MT = " & dtGlava.Rows(k)("MT") & " and ID = " & If(IsDBNull(dtGlava.Rows(k)("Kupac")), "0", dtGlava.Rows(k)("Kupac").ToString), Nothing, True)

                                ' When no row is found, the three partner variables are cleared.
                                If dtPartner.Rows.Count > 0 Then
                                    AdresarNaziv = dtPartner.Rows(0)("Naziv")
                                    AdresarAdresa = dtPartner.Rows(0)("Adresa")
                                    AdresarPosta = dtPartner.Rows(0)("PB")
                                Else
                                    AdresarNaziv = ""
                                    AdresarAdresa = ""
                                    AdresarPosta = ""
                                End If

                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtGlava.Rows(k)("MT"), Nothing, True)
                                VanjskiIDMT = dtMT.Rows(0)("VanjskiID")

                                ' The BrojR1 layout is the same as in the first pass, so a
                                ' receipt's number does not depend on which pass sends it, only
                                ' its Dokument code does.
                                BrojR1 = Mid(dtGlava.Rows(k)("MT").ToString.PadLeft(2, "0"), 1, 2) & Microsoft.VisualBasic.Right(dtGlava.Rows(k)("Godina"), 2).ToString & Mid(dtGlava.Rows(k)("Kasa").ToString.PadLeft(1, "0"), 1, 1) & Mid(dtGlava.Rows(k)("BrRacuna").ToString.PadLeft(7, "0"), 1, 7)
                                ' stringa identifies the MT and cash register being processed so
                                ' the catch below can show it.
                                stringa = "MT:" & dtGlava.Rows(k)("MT").ToString & " / Kasa:" & dgv1.Rows(j).Cells("Blagajna").Value

                                'upisujem u interface promet glavu
                                myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum, Partner, Napomena, Vezni_broj, " & _
                                    " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex," & _
                                    " Oznaka, Placanje, Partner_naziv, Partner_adresa, Partner_maticni_broj, ZKI, JIR, ParagonBrRacun" & _
                                    " )  Values" & _
                                    " (  '208','" & BrojR1 & "'," & _
                                    ":Skladiste," & _
                                    " TO_DATE('" & Format(dtGlava.Rows(k)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'301','','','','','', " & _
                                    " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & _
                                    ":Placanje,:PartnerNaziv,:PartnerAdresa,:PartnerPosta,:ZKI,:JIR,:ParagonBrRacun)"
                                ' Partner is fixed to '301' in this pass, and the header carries
                                ' three extra partner columns that the other passes leave out.
                                myOrsCmd18.Parameters.Clear()
                                myOrsCmd18.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMT
                                myOrsCmd18.Parameters.Add("Placanje", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiID").ToString
                                myOrsCmd18.Parameters.Add("ZKI", OracleType.VarChar).Value = dtGlava.Rows(k)("ZKI").ToString
                                myOrsCmd18.Parameters.Add("JIR", OracleType.VarChar).Value = dtGlava.Rows(k)("JIR").ToString
                                myOrsCmd18.Parameters.Add("ParagonBrRacun", OracleType.VarChar).Value = dtGlava.Rows(k)("ParagonBrRacun").ToString
                                ' Values bind by position in the VALUES list, not by name.
                                ' AdresarNaziv and AdresarAdresa go to Partner_naziv and
                                ' Partner_adresa, and the PB value bound as :PartnerPosta lands in
                                ' Partner_maticni_broj.
                                myOrsCmd18.Parameters.Add("PartnerNaziv", OracleType.VarChar).Value = AdresarNaziv
                                myOrsCmd18.Parameters.Add("PartnerAdresa", OracleType.VarChar).Value = AdresarAdresa
                                myOrsCmd18.Parameters.Add("PartnerPosta", OracleType.VarChar).Value = AdresarPosta
                                myOrsCmd18.ExecuteNonQuery()
                                myOrsCmd18.Parameters.Clear()

                                ' Items in this pass use the same columns and formulas as in the
                                ' first pass and differ only in Dokument '208'. Every pass carries
                                ' its own copy of this statement, so a change to the item layout
                                ' has to be made in each of them.
                                dtArtikal = SelectResult("Select * from MPRStavke where ID=" & dtGlava.Rows(k)("ID"), Nothing, True)

                                For m As Integer = 0 To dtArtikal.Rows.Count - 1

                                    dtPorez = SelectResult("Select * from MPRPorezi where ID=" & dtGlava.Rows(k)("ID") & " and BrStavke = " & dtArtikal.Rows(m)("BrStavke"), Nothing, True)

                                    myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Iznos, Iznos_zav, " & _
                                        " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                        " Posto_odob, Iznos_odob, " & _
                                        " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                        " Status, Datum_lorraren, Datum_bratenex, Oznaka, Povratna_naknada )" & _
                                        " Values (  '208','" & BrojR1 & "'," & _
                                    dtArtikal.Rows(m)("BrStavke").ToString & ",'" & mIDArtiklaInfo(dtArtikal.Rows(m)("IDArtikla")) & "'," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina"), ",", ".") & ",0,0,''," & _
                                    "'" & mPDVIDInfo(dtPorez.Rows(0)("PorezID")) & "'," & _
                                    Replace(dtPorez.Rows(0)("IznosPoreza"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Popust"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") - (dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100)), ",", ".") & "," & _
                                    (dtPorez.Rows(0)("Stopa").ToString).Replace(",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("MPC"), ",", ".") & ",0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("Ambalaza"), ",", ".") & ")"
                                    myOrsCmd18.ExecuteNonQuery()

                                Next m


                                ' Receipts are marked one at a time. If a later receipt of the
                                ' same grid row fails, the earlier ones keep LorrarenStatus = 1
                                ' and are not selected again on the next confirmation.
                                myBrojac.CommandText = "UPDATE MPRGlava SET LorrarenStatus = 1 where ID=" & dtGlava.Rows(k)("ID")
                                myBrojac.ExecuteNonQuery()

                            Next k

                        End If
                    Next j
                Catch ex As System.Exception
                    pb1.Value = 0
                    pbTotal.Value = 0
                    ' The message includes stringa and the last SQL text, which points to the
                    ' receipt or item that failed.
                    XtraMessageBox.Show(ml_string(5458, "GREŠKA PRI PRIJENOSU PROMETA - SAMO R1 RAČUNI - NE VIRMANSKI RAČUNI NITI OTPREMNICA.") + vbCrLf + stringa + vbLf + myOrsCmd18.CommandText + vbCrLf + ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    mORAConnection.Close()
                    myOrsCmd18.Dispose()
                    Exit Sub
                End Try

                'VIRMANSKI I OTPREMNICE
                pb1.Value = 0
                pbTotal.Value = 0

                Try
                    ' This pass takes receipts that have both an R1 number and a customer. The
                    ' customer is read from Adresar rather than AdresarEvidencijski as in the
                    ' '208' pass, and only its VanjskiID is sent, with no name or address columns.
                    For j As Integer = 0 To dgv1.RowCount - 1
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = j
                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & dgv1.Rows(j).Cells("Fiskalni datum").Value
                        lblpbNaziv.Text = ml_string(5459, "PRIJENOS RAČUNI - OTPREMNICE 137")
                        Application.DoEvents()

                        ' The inner join to Adresar drops receipts whose Kupac has no Adresar row.
                        ' Both payment and customer VanjskiID are aliased because both tables have
                        ' a column with that name.
                        dtGlava = SelectResult("Select MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina, MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum, VrstePlacanja.VanjskiID as VanjskiIDPlacanja , Adresar.VanjskiID as VanjskiIDKupac, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" & _
                            " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID inner join VrstePlacanja" & _
                            " on MPRPlacanja.IDPlacanja = VrstePlacanja.ID inner join Adresar on MPRGlava.Kupac = Adresar.ID " & _
                            " where MPRGlava.BrojR1 <> 0 and MPRGlava.Kupac <> 0 And MPRGlava.MT = " & dgv1.Rows(j).Cells("MT").Value & " and MPRGlava.Kasa = " & dgv1.Rows(j).Cells("Blagajna").Value & " and MPRGlava.LorrarenStatus = 0" & " and PrepaidStatus=0" & " order by MPRGlava.ID", Nothing, True)

                        If dtGlava.Rows.Count > 0 Then
                            For k As Integer = 0 To dtGlava.Rows.Count - 1

                                pb1.Maximum = dtGlava.Rows.Count
                                pb1.Value = k
                                Application.DoEvents()

                                ' The sort is on ID only, so when a receipt has several payment
                                ' types, the one sent as Placanje is whichever row the database
                                ' returns first among rows with that ID.
                                If k > 0 AndAlso dtGlava.Rows(k)("ID").ToString = dtGlava.Rows(k - 1)("ID").ToString Then Continue For

                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtGlava.Rows(k)("MT"), Nothing, True)
                                ' The MT lookup runs once for each receipt, even when consecutive
                                ' receipts share an MT. Every call is a separate query.
                                VanjskiIDMT = dtMT.Rows(0)("VanjskiID")

                                BrojR1 = Mid(dtGlava.Rows(k)("MT").ToString.PadLeft(2, "0"), 1, 2) & Microsoft.VisualBasic.Right(dtGlava.Rows(k)("Godina"), 2).ToString & Mid(dtGlava.Rows(k)("Kasa").ToString.PadLeft(1, "0"), 1, 1) & Mid(dtGlava.Rows(k)("BrRacuna").ToString.PadLeft(7, "0"), 1, 7)

                                'upisujem u interface promet glavu
                                myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                    " Partner, Napomena, Vezni_broj, " & _
                                    " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                    " Placanje, ZKI, JIR, ParagonBrRacun ) " & _
                                    " Values (  '137','" & BrojR1 & "',:Skladiste," & _
                                    " TO_DATE('" & Format(dtGlava.Rows(k)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    ":Partner,'','','','','', " & _
                                    " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    "'I',:Placanje,:ZKI,:JIR,:ParagonBrRacun)"
                                myOrsCmd18.Parameters.Clear()
                                myOrsCmd18.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMT
                                ' Partner takes the customer's Adresar.VanjskiID here, unlike the
                                ' fixed partner codes used for receipts without a customer.
                                myOrsCmd18.Parameters.Add("Partner", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDKupac").ToString
                                myOrsCmd18.Parameters.Add("Placanje", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDPlacanja").ToString
                                myOrsCmd18.Parameters.Add("ZKI", OracleType.VarChar).Value = dtGlava.Rows(k)("ZKI").ToString
                                myOrsCmd18.Parameters.Add("JIR", OracleType.VarChar).Value = dtGlava.Rows(k)("JIR").ToString
                                myOrsCmd18.Parameters.Add("ParagonBrRacun", OracleType.VarChar).Value = dtGlava.Rows(k)("ParagonBrRacun").ToString
                                myOrsCmd18.ExecuteNonQuery()
                                myOrsCmd18.Parameters.Clear()


                                dtArtikal = SelectResult("Select * from MPRStavke where ID=" & dtGlava.Rows(k)("ID"), Nothing, True)

                                ' For each item, Iznos_mpc, Iznos_odob and Povratna_naknada are
                                ' computed in .NET from Kolicina, MPC, Popust and Ambalaza and
                                ' then turned into text, so Oracle receives literal numbers, not
                                ' references to the source columns.
                                For m As Integer = 0 To dtArtikal.Rows.Count - 1

                                    dtPorez = SelectResult("Select * from MPRPorezi where ID=" & dtGlava.Rows(k)("ID") & " and BrStavke = " & dtArtikal.Rows(m)("BrStavke"), Nothing, True)


                                    'analitika
                                    myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Iznos, Iznos_zav, " & _
                                        " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                        " Posto_odob, Iznos_odob, " & _
                                        " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                        " Status, Datum_lorraren, Datum_bratenex, Oznaka, Povratna_naknada )" & _
                                        " Values (  '137','" & BrojR1 & "'," & _
                                    dtArtikal.Rows(m)("BrStavke").ToString & ",'" & mIDArtiklaInfo(dtArtikal.Rows(m)("IDArtikla")) & "'," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina"), ",", ".") & ",0,0,''," & _
                                    "'" & mPDVIDInfo(dtPorez.Rows(0)("PorezID")) & "'," & _
                                    Replace(dtPorez.Rows(0)("IznosPoreza"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Popust"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") - (dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100)), ",", ".") & "," & _
                                    (dtPorez.Rows(0)("Stopa").ToString).Replace(",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("MPC"), ",", ".") & ",0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("Ambalaza"), ",", ".") & ")"
                                    myOrsCmd18.ExecuteNonQuery()

                                Next m


                                myBrojac.CommandText = "UPDATE MPRGlava SET LorrarenStatus = 1 where ID=" & dtGlava.Rows(k)("ID")
                                myBrojac.ExecuteNonQuery()

                            Next k

                        End If
                    Next j
                Catch ex As System.Exception
                    pb1.Value = 0
                    pbTotal.Value = 0
                    ' Each pass shows its own fixed heading text, so the dialog tells which pass
                    ' failed even when ex.Message alone does not.
                    XtraMessageBox.Show(ml_string(5460, "GREŠKA PRI PRIJENOSU PROMETA - SAMO VIRMANSKI RAČUNI ODNOSNO OTPREMNICA.") + vbNewLine + vbNewLine + ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    mORAConnection.Close()
                    myOrsCmd18.Dispose()
                    Exit Sub
                End Try

                'PREPAID UPLATE
                pb1.Value = 0
                pbTotal.Value = 0

                Try
                    For j As Integer = 0 To dgv1.RowCount - 1
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = j
                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & dgv1.Rows(j).Cells("Fiskalni datum").Value
                        ' Document code '209' appears only in this pass, which sends receipts with
                        ' PrepaidStatus = 1.
                        lblpbNaziv.Text = ml_string(5461, "PRIJENOS PREPAID UPLATE - 209")
                        Application.DoEvents()

                        ' PrepaidIDPartnera is sent as Partner exactly as stored, with no lookup.
                        ' This pass does not filter on BrojR1 or Kupac.
                        dtGlava = SelectResult("Select MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina, MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum, VrstePlacanja.VanjskiID as VanjskiIDPlacanja , MPRGlava.PrepaidIDPartnera as VanjskiIDKupac, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" & _
                                            " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID inner join VrstePlacanja" & _
                                            " on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                            " where MPRGlava.PrepaidStatus = 1 And MPRGlava.MT = " & dgv1.Rows(j).Cells("MT").Value & " and MPRGlava.Kasa = " & dgv1.Rows(j).Cells("Blagajna").Value & " and MPRGlava.LorrarenStatus = 0" & " order by MPRGlava.ID", Nothing, True)

                        If dtGlava.Rows.Count > 0 Then
                            For k As Integer = 0 To dtGlava.Rows.Count - 1
                                pb1.Maximum = dtGlava.Rows.Count
                                pb1.Value = k
                                Application.DoEvents()

                                If k > 0 AndAlso dtGlava.Rows(k)("ID").ToString = dtGlava.Rows(k - 1)("ID").ToString Then Continue For

                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtGlava.Rows(k)("MT"), Nothing, True)
                                VanjskiIDMT = dtMT.Rows(0)("VanjskiID")

                                BrojR1 = Mid(dtGlava.Rows(k)("MT").ToString.PadLeft(2, "0"), 1, 2) & Microsoft.VisualBasic.Right(dtGlava.Rows(k)("Godina"), 2).ToString & Mid(dtGlava.Rows(k)("Kasa").ToString.PadLeft(1, "0"), 1, 1) & Mid(dtGlava.Rows(k)("BrRacuna").ToString.PadLeft(7, "0"), 1, 7)

                                'upisujem u interface promet glavu
                                myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                    " Partner, Napomena, Vezni_broj, " & _
                                    " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                    " Placanje, ZKI, JIR, ParagonBrRacun ) " & _
                                    " Values (  '209','" & BrojR1 & "',:Skladiste," & _
                                    " TO_DATE('" & Format(dtGlava.Rows(k)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    ":Partner,'','','','','', " & _
                                    " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    "'I',:Placanje,:ZKI,:JIR,:ParagonBrRacun)"
                                myOrsCmd18.Parameters.Clear()
                                myOrsCmd18.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMT
                                ' Partner is PrepaidIDPartnera bound as text. A null value becomes
                                ' an empty string through ToString.
                                myOrsCmd18.Parameters.Add("Partner", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDKupac").ToString
                                myOrsCmd18.Parameters.Add("Placanje", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDPlacanja").ToString
                                myOrsCmd18.Parameters.Add("ZKI", OracleType.VarChar).Value = dtGlava.Rows(k)("ZKI").ToString
                                myOrsCmd18.Parameters.Add("JIR", OracleType.VarChar).Value = dtGlava.Rows(k)("JIR").ToString
                                myOrsCmd18.Parameters.Add("ParagonBrRacun", OracleType.VarChar).Value = dtGlava.Rows(k)("ParagonBrRacun").ToString
                                myOrsCmd18.ExecuteNonQuery()
                                myOrsCmd18.Parameters.Clear()

                                dtArtikal = SelectResult("Select * from MPRStavke where ID=" & dtGlava.Rows(k)("ID"), Nothing, True)

                                ' Prepaid payments read no MPRPorezi rows. Porez_tarifa is '0' and
                                ' Iznos_porez and Porez_posto are 0, so an item without a tax row
                                ' does not stop this pass the way it does in the others.
                                For m As Integer = 0 To dtArtikal.Rows.Count - 1
                                    'analitika
                                    myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Iznos, Iznos_zav, " & _
                                        " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                        " Posto_odob, Iznos_odob, " & _
                                        " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                        " Status, Datum_lorraren, Datum_bratenex, Oznaka, Povratna_naknada )" & _
                                        " Values (  '209','" & BrojR1 & "'," & _
                                    dtArtikal.Rows(m)("BrStavke").ToString & ",'" & mIDArtiklaInfo(dtArtikal.Rows(m)("IDArtikla")) & "'," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina"), ",", ".") & ",0,0,''," & _
                                    "'0',0," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Popust"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") - (dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100)), ",", ".") & _
                                    ",0," & _
                                    Replace(dtArtikal.Rows(m)("MPC"), ",", ".") & ",0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("Ambalaza"), ",", ".") & ")"
                                    myOrsCmd18.ExecuteNonQuery()

                                Next m

                                ' A receipt with PrepaidStatus = 1 matches no other pass's WHERE
                                ' clause, so this is the only place where it can be sent and
                                ' marked.
                                myBrojac.CommandText = "UPDATE MPRGlava SET LorrarenStatus = 1 where ID=" & dtGlava.Rows(k)("ID")
                                myBrojac.ExecuteNonQuery()

                            Next k

                        End If
                    Next j
                Catch ex As System.Exception
                    pb1.Value = 0
                    pbTotal.Value = 0
                    XtraMessageBox.Show(ml_string(5462, "GREŠKA PRI PRIJENOSU PREPAID UPLATA.") + vbNewLine + vbNewLine + ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    mORAConnection.Close()
                    myOrsCmd18.Dispose()
                    Exit Sub
                End Try

                'PREPAID R1 PRAVNE OSOBE
                pb1.Value = 0
                pbTotal.Value = 0

                Try
                    For j As Integer = 0 To dgv1.RowCount - 1
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = j
                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & dgv1.Rows(j).Cells("Fiskalni datum").Value
                        ' Passes five and six share one heading comment. They differ only in the
                        ' PrepaidPravniSub value they select and in the Dokument code written to
                        ' both header and items.
                        lblpbNaziv.Text = ml_string(5463, "PRIJENOS PREPAID RAČUNI - 207")
                        Application.DoEvents()

                        ' PrepaidStatus 2 or 3 with PrepaidPravniSub 0 goes out as document '207',
                        ' like ordinary receipts without a customer.
                        dtGlava = SelectResult("Select MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina, MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum, VrstePlacanja.VanjskiID as VanjskiIDPlacanja , MPRGlava.PrepaidIDPartnera as VanjskiIDKupac, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" & _
                                            " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID inner join VrstePlacanja" & _
                                            " on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                            " where MPRGlava.PrepaidStatus in (2,3) and PrepaidPravniSub=0 And MPRGlava.MT = " & dgv1.Rows(j).Cells("MT").Value & " and MPRGlava.Kasa = " & dgv1.Rows(j).Cells("Blagajna").Value & " and MPRGlava.LorrarenStatus = 0" & " order by MPRGlava.ID", Nothing, True)

                        If dtGlava.Rows.Count > 0 Then
                            For k As Integer = 0 To dtGlava.Rows.Count - 1
                                pb1.Maximum = dtGlava.Rows.Count
                                pb1.Value = k
                                Application.DoEvents()

                                If k > 0 AndAlso dtGlava.Rows(k)("ID").ToString = dtGlava.Rows(k - 1)("ID").ToString Then Continue For

                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtGlava.Rows(k)("MT"), Nothing, True)
                                VanjskiIDMT = dtMT.Rows(0)("VanjskiID")

                                BrojR1 = Mid(dtGlava.Rows(k)("MT").ToString.PadLeft(2, "0"), 1, 2) & Microsoft.VisualBasic.Right(dtGlava.Rows(k)("Godina"), 2).ToString & Mid(dtGlava.Rows(k)("Kasa").ToString.PadLeft(1, "0"), 1, 1) & Mid(dtGlava.Rows(k)("BrRacuna").ToString.PadLeft(7, "0"), 1, 7)

                                'upisujem u interface promet glavu
                                myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                    " Partner, Napomena, Vezni_broj, " & _
                                    " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                    " Placanje, ZKI, JIR, ParagonBrRacun ) " & _
                                    " Values (  '207','" & BrojR1 & "',:Skladiste," & _
                                    " TO_DATE('" & Format(dtGlava.Rows(k)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    ":Partner,'','','','','', " & _
                                    " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    "'I',:Placanje,:ZKI,:JIR,:ParagonBrRacun)"
                                myOrsCmd18.Parameters.Clear()
                                myOrsCmd18.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMT
                                ' Partner here is PrepaidIDPartnera, not a fixed code. The first
                                ' pass also writes Dokument '207', but it puts the literal '300'
                                ' in Partner.
                                myOrsCmd18.Parameters.Add("Partner", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDKupac").ToString
                                myOrsCmd18.Parameters.Add("Placanje", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDPlacanja").ToString
                                myOrsCmd18.Parameters.Add("ZKI", OracleType.VarChar).Value = dtGlava.Rows(k)("ZKI").ToString
                                myOrsCmd18.Parameters.Add("JIR", OracleType.VarChar).Value = dtGlava.Rows(k)("JIR").ToString
                                myOrsCmd18.Parameters.Add("ParagonBrRacun", OracleType.VarChar).Value = dtGlava.Rows(k)("ParagonBrRacun").ToString
                                myOrsCmd18.ExecuteNonQuery()
                                myOrsCmd18.Parameters.Clear()


                                dtArtikal = SelectResult("Select * from MPRStavke where ID=" & dtGlava.Rows(k)("ID"), Nothing, True)

                                For m As Integer = 0 To dtArtikal.Rows.Count - 1

                                    ' Unlike the prepaid payment pass, this pass reads MPRPorezi
                                    ' for every item, so each item of a receipt with PrepaidStatus
                                    ' 2 or 3 needs a tax row, or Rows(0) throws and the pass
                                    ' stops.
                                    dtPorez = SelectResult("Select * from MPRPorezi where ID=" & dtGlava.Rows(k)("ID") & " and BrStavke = " & dtArtikal.Rows(m)("BrStavke"), Nothing, True)


                                    'analitika
                                    myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Iznos, Iznos_zav, " & _
                                        " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                        " Posto_odob, Iznos_odob, " & _
                                        " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                        " Status, Datum_lorraren, Datum_bratenex, Oznaka, Povratna_naknada )" & _
                                        " Values (  '207','" & BrojR1 & "'," & _
                                    dtArtikal.Rows(m)("BrStavke").ToString & ",'" & mIDArtiklaInfo(dtArtikal.Rows(m)("IDArtikla")) & "'," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina"), ",", ".") & ",0,0,''," & _
                                    "'" & mPDVIDInfo(dtPorez.Rows(0)("PorezID")) & "'," & _
                                    Replace(dtPorez.Rows(0)("IznosPoreza"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Popust"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") - (dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100)), ",", ".") & "," & _
                                    (dtPorez.Rows(0)("Stopa").ToString).Replace(",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("MPC"), ",", ".") & ",0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("Ambalaza"), ",", ".") & ")"
                                    myOrsCmd18.ExecuteNonQuery()

                                Next m


                                myBrojac.CommandText = "UPDATE MPRGlava SET LorrarenStatus = 1 where ID=" & dtGlava.Rows(k)("ID")
                                myBrojac.ExecuteNonQuery()

                            Next k

                        End If
                    Next j

                Catch ex As System.Exception
                    pb1.Value = 0
                    pbTotal.Value = 0
                    XtraMessageBox.Show(ml_string(5464, "GREŠKA PRI PRIJENOSU PREPAID RAČUNA 207.") + vbNewLine + vbNewLine + ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    mORAConnection.Close()
                    myOrsCmd18.Dispose()
                    Exit Sub
                End Try

                'PREPAID R1 PRAVNE OSOBE
                pb1.Value = 0
                pbTotal.Value = 0

                Try
                    For j As Integer = 0 To dgv1.RowCount - 1
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = j
                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & dgv1.Rows(j).Cells("Fiskalni datum").Value
                        lblpbNaziv.Text = ml_string(5465, "PRIJENOS PREPAID RAČUNI - 208")
                        Application.DoEvents()

                        ' PrepaidStatus 2 or 3 with PrepaidPravniSub 1 goes out as document '208'.
                        ' Without that split, the same receipt would be sent by both this pass and
                        ' the previous one.
                        dtGlava = SelectResult("Select MPRGlava.ID, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.Godina, MPRGlava.Z, MPRGlava.BrRacuna, MPRGlava.Datum, VrstePlacanja.VanjskiID as VanjskiIDPlacanja , MPRGlava.PrepaidIDPartnera as VanjskiIDKupac, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" & _
                            " from MPRGlava inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID inner join VrstePlacanja" & _
                            " on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                            " where MPRGlava.PrepaidStatus in (2,3) and PrepaidPravniSub=1 And MPRGlava.MT = " & dgv1.Rows(j).Cells("MT").Value & " and MPRGlava.Kasa = " & dgv1.Rows(j).Cells("Blagajna").Value & " and MPRGlava.LorrarenStatus = 0" & " order by MPRGlava.ID", Nothing, True)

                        If dtGlava.Rows.Count > 0 Then
                            For k As Integer = 0 To dtGlava.Rows.Count - 1
                                pb1.Maximum = dtGlava.Rows.Count
                                pb1.Value = k
                                Application.DoEvents()

                                If k > 0 AndAlso dtGlava.Rows(k)("ID").ToString = dtGlava.Rows(k - 1)("ID").ToString Then Continue For

                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtGlava.Rows(k)("MT"), Nothing, True)
                                VanjskiIDMT = dtMT.Rows(0)("VanjskiID")

                                BrojR1 = Mid(dtGlava.Rows(k)("MT").ToString.PadLeft(2, "0"), 1, 2) & Microsoft.VisualBasic.Right(dtGlava.Rows(k)("Godina"), 2).ToString & Mid(dtGlava.Rows(k)("Kasa").ToString.PadLeft(1, "0"), 1, 1) & Mid(dtGlava.Rows(k)("BrRacuna").ToString.PadLeft(7, "0"), 1, 7)

                                'upisujem u interface promet glavu
                                myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                    " Partner, Napomena, Vezni_broj, " & _
                                    " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                    " Placanje, ZKI, JIR, ParagonBrRacun ) " & _
                                    " Values (  '208','" & BrojR1 & "',:Skladiste," & _
                                    " TO_DATE('" & Format(dtGlava.Rows(k)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    ":Partner,'','','','','', " & _
                                    " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                    "'I',:Placanje,:ZKI,:JIR,:ParagonBrRacun)"
                                myOrsCmd18.Parameters.Clear()
                                myOrsCmd18.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMT
                                ' The bindings are identical to pass five, and only the Dokument
                                ' literal in the statements differs ('208' here), so the two
                                ' passes must be changed together.
                                myOrsCmd18.Parameters.Add("Partner", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDKupac").ToString
                                myOrsCmd18.Parameters.Add("Placanje", OracleType.VarChar).Value = dtGlava.Rows(k)("VanjskiIDPlacanja").ToString
                                myOrsCmd18.Parameters.Add("ZKI", OracleType.VarChar).Value = dtGlava.Rows(k)("ZKI").ToString
                                myOrsCmd18.Parameters.Add("JIR", OracleType.VarChar).Value = dtGlava.Rows(k)("JIR").ToString
                                myOrsCmd18.Parameters.Add("ParagonBrRacun", OracleType.VarChar).Value = dtGlava.Rows(k)("ParagonBrRacun").ToString
                                myOrsCmd18.ExecuteNonQuery()
                                myOrsCmd18.Parameters.Clear()


                                dtArtikal = SelectResult("Select * from MPRStavke where ID=" & dtGlava.Rows(k)("ID"), Nothing, True)

                                For m As Integer = 0 To dtArtikal.Rows.Count - 1

                                    dtPorez = SelectResult("Select * from MPRPorezi where ID=" & dtGlava.Rows(k)("ID") & " and BrStavke = " & dtArtikal.Rows(m)("BrStavke"), Nothing, True)


                                    'analitika
                                    myOrsCmd18.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Iznos, Iznos_zav, " & _
                                        " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                        " Posto_odob, Iznos_odob, " & _
                                        " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                        " Status, Datum_lorraren, Datum_bratenex, Oznaka, Povratna_naknada )" & _
                                        " Values (  '208','" & BrojR1 & "'," & _
                                    dtArtikal.Rows(m)("BrStavke").ToString & ",'" & mIDArtiklaInfo(dtArtikal.Rows(m)("IDArtikla")) & "'," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina"), ",", ".") & ",0,0,''," & _
                                    "'" & mPDVIDInfo(dtPorez.Rows(0)("PorezID")) & "'," & _
                                    Replace(dtPorez.Rows(0)("IznosPoreza"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Popust"), ",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") - (dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("MPC") * (1 - dtArtikal.Rows(m)("Popust") / 100)), ",", ".") & "," & _
                                    (dtPorez.Rows(0)("Stopa").ToString).Replace(",", ".") & "," & _
                                    Replace(dtArtikal.Rows(m)("MPC"), ",", ".") & ",0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I'," & Replace(dtArtikal.Rows(m)("Kolicina") * dtArtikal.Rows(m)("Ambalaza"), ",", ".") & ")"
                                    myOrsCmd18.ExecuteNonQuery()

                                Next m

                                ' After this last pass, any receipt with a PrepaidStatus outside 0
                                ' to 3, or with status 2 or 3 and a PrepaidPravniSub other than 0
                                ' or 1, has matched no pass and keeps LorrarenStatus = 0.
                                myBrojac.CommandText = "UPDATE MPRGlava SET LorrarenStatus = 1 where ID=" & dtGlava.Rows(k)("ID")
                                myBrojac.ExecuteNonQuery()

                            Next k

                        End If
                    Next j

                Catch ex As System.Exception
                    pb1.Value = 0
                    pbTotal.Value = 0
                    XtraMessageBox.Show(ml_string(5466, "GREŠKA PRI PRIJENOSU PREPAID RAČUNA 208.") + vbNewLine + vbNewLine + ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    mORAConnection.Close()
                    myOrsCmd18.Dispose()
                    Exit Sub
                End Try

                ' This point is reached only when all six passes finished without an exception.
                ' The bars and labels are cleared and hidden before the grid is reloaded.
                pb1.Value = 0
                pbTotal.Value = 0
                pb1.Visible = False
                pbTotal.Visible = False
                lblpb.Text = ""
                lblpb.Visible = False
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = False

                ' On success the connection is closed after all six passes have finished.
                mORAConnection.Close()
                myOrsCmd18.Dispose()
                myOrsCmd18 = Nothing
                dtGlava = Nothing
                ' Postavi runs first, then btnPromet_Click is called directly with this handler's
                ' own sender and e.
                Postavi()
                btnPromet_Click(sender, e)

                ' Poruka is reached only on full success. A failure in any pass leaves through
                ' that pass's Catch before this point.
                Poruka(ml_string(5467, "PROMET USPJEŠNO POTVRĐEN I POSLAN U STEP ONE"))
                '**************************************************************


                'PODACI POVRAT
            ElseIf lblStatus.Text = ml_string(1997, "Povrat") Then

                ' Declining here exits before anything is closed or written, because
                ' ZakljuciPovrat runs only after this prompt.
                If XtraMessageBox.Show(ml_string(5468, "ŽELITE LI POTVRDITI POVRAT I POSLATI PODATKE U STEP ONE ?"), ml_string(5469, "PRISTIGLI PODACI POVRAT"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                pbTotal.Value = 0
                pbTotal.Visible = True
                lblpb.Text = ""
                lblpb.Visible = True
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = True

                ' dtPOV and mMPR serve only the closing loop below, where mMPR carries the
                ' warehouse-type flag into ZakljuciPovrat.
                Dim dtPOV As DataTable
                Dim mMPR As Boolean

                dtPOV = Nothing
                mMPR = False

                ' Every grid row is closed through ZakljuciPovrat before the Oracle connection is
                ' even tried. If ConnectDBORA then fails, these returns stay closed but are not
                ' transferred or marked. mMPR is true when PovratG.VrstaSkladista is "T".
                For j As Integer = 0 To dgv1.RowCount - 1
                    pbTotal.Maximum = dgv1.RowCount
                    pbTotal.Value = j

                    ' Povrat and Inventura read the grid column "Datum" and format it as
                    ' dd.MM.yyyy, where Promet reads "Fiskalni datum" instead.
                    lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(j).Cells("Mjesto troška").Value & ml_string(5470, " Datum: ") & Format(dgv1.Rows(j).Cells("Datum").Value, "dd.MM.yyyy")
                    lblpbNaziv.Text = ml_string(5471, "ZAKLJUČUJEM POVRAT")
                    Application.DoEvents()

                    ' The return header is read by the grid's ID. When no PovratG row is found,
                    ' dtPOV is empty and mMPR keeps the value set for the previous grid row.
                    dtPOV = SelectResult("Select * from PovratG where ID=" & dgv1.Rows(j).Cells("ID").Value, Nothing, True)
                    If dtPOV.Rows.Count > 0 Then
                        ' The comparison is made without Trim, unlike the VrstaSkladista check
                        ' further down.
                        If dtPOV.Rows(0)("VrstaSkladista") = "T" Then
                            mMPR = True
                        Else
                            mMPR = False
                        End If

                    End If

                    ' The result of ZakljuciPovrat does not change what follows. Every grid row
                    ' goes on to the transfer loop whether or not the call returned True. The call
                    ' receives the return ID, False, mMPR and False.
                    If ZakljuciPovrat(dgv1.Rows(j).Cells("ID").Value, False, mMPR, False) = True Then

                    End If


                Next j


                pbTotal.Value = 0
                lblpb.Text = ""
                lblpbNaziv.Text = ""

                If ConnectDBORA() = False Then
                    lblpbNaziv.Visible = False
                    lblpb.Visible = False
                    pb1.Visible = False
                    pbTotal.Visible = False


                    XtraMessageBox.Show(ml_string(4748, "GREŠKA PRI KONEKCIJI NA ORACLE DB"), ml_string(4749, "ORACLE KONEKCIJA"), MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' myOrsCmd15 carries no transaction, so each '117' and '413' header and item
                ' insert stands on its own in Oracle once it has run.
                Dim myOrsCmd15 As New OracleCommand
                myOrsCmd15.Connection = mORAConnection
                myOrsCmd15.CommandTimeout = 0

                ' VanjskiIDMTP and BrDokP are assigned inside each If before the inserts use them,
                ' so their initial empty values never reach Oracle.
                Dim VanjskiIDMTP As String
                Dim BrDokP As String

                Dim dtMT As DataTable
                Dim dtPovPrijenos As DataTable

                dtMT = Nothing
                VanjskiIDMTP = ""
                BrDokP = ""
                ' VrstaSkl starts at 1, but the 'T' test runs before every use and sets it to 1 or
                ' 2.
                Dim VrstaSkl As Integer = 1

                pb1.Value = 0
                pbTotal.Value = 0
                lblpb.Text = ""
                lblpbNaziv.Text = ""
                pb1.Visible = True
                pbTotal.Visible = True

                For i As Integer = 0 To dgv1.RowCount - 1

                    ' Only grid rows whose ID is at least 14 characters long are sent to Oracle.
                    ' The LorrarenStatus update after this If still runs for every grid row,
                    ' including the short ones.
                    If Len(dgv1.Rows(i).Cells("ID").Value.ToString) >= 14 Then

                        ' pbTotal is updated only for long IDs, so skipped rows do not advance the
                        ' bar.
                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = i

                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(i).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & Format(dgv1.Rows(i).Cells("Datum").Value, "dd.MM.yyyy")
                        lblpbNaziv.Text = ml_string(5472, "PRIJENOS POVRAT")
                        Application.DoEvents()



                        ' Each row is one item joined to its header, so header values are read
                        ' from row 0.
                        dtPovPrijenos = SelectResult("select PovratG.ID,PovratG.MT,PovratG.Godina,PovratG.BrojPovrata,PovratG.Z,PovratG.Datum,PovratG.Napomena,PovratG.VrstaSkladista, PovratS.IDArtikla,PovratS.Kolicina,PovratS.NC,PovratS.PDVID," & _
                                      " PovratS.PDVStopa,PovratS.PDVIznos,PovratS.MPC,PovratS.KolicinaNesukladno from PovratG" & _
                                      " inner join PovratS on PovratG.ID=PovratS.IDGlave" & _
                                      " where PovratS.IDGlave = " & dgv1.Rows(i).Cells("ID").Value & _
                                      " and LorrarenStatus = 0", Nothing, True)

                        ' With no unsent items for this return, no '117' document is written. The
                        ' non-conforming query below adds a further filter, so it finds nothing
                        ' either, and the return goes straight to its LorrarenStatus update.
                        If dtPovPrijenos.Rows.Count > 0 Then
                            dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtPovPrijenos.Rows(0)("MT"), Nothing, True)
                            VanjskiIDMTP = dtMT.Rows(0)("VanjskiID")

                            ' VrstaSkl becomes the fifth character of BrDokP. It is 1 for "T" and
                            ' 2 for anything else.
                            If Trim(dtPovPrijenos.Rows(0)("VrstaSkladista")) = "T" Then  'tražim da li se radi o skladištu ( trgovina = "T" a ostalo je "-" )
                                VrstaSkl = 1
                            Else
                                VrstaSkl = 2
                            End If


                            ' BrDokP is 2 digits of MT, characters 3 and 4 of Godina, VrstaSkl, 3
                            ' digits of Z and 3 digits of BrojPovrata. Example: MT 5, a four-digit
                            ' Godina ending in 24, type "T", Z 7 and BrojPovrata 12 give
                            ' "05241007012". A Godina shorter than three characters contributes
                            ' nothing, and wider Z or BrojPovrata values are cut to their first 3
                            ' digits.
                            BrDokP = Mid(dtPovPrijenos.Rows(0)("MT").ToString.PadLeft(2, "0"), 1, 2) & Mid(dtPovPrijenos.Rows(0)("Godina").ToString.PadLeft(2, "0"), 3, 2) & VrstaSkl.ToString & Mid(dtPovPrijenos.Rows(0)("Z").ToString.PadLeft(3, "0"), 1, 3) & Mid(dtPovPrijenos.Rows(0)("BrojPovrata").ToString.PadLeft(3, "0"), 1, 3)

                            'upisujem u interface GLAVNI POVRAT GLAVA
                            myOrsCmd15.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                " Partner, Napomena, Vezni_broj, " & _
                                " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                " Placanje ) " & _
                                " Values (  '117','" & BrDokP & "'," & _
                                ":Skladiste," & _
                                " TO_DATE('" & Format(dtPovPrijenos.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                "'300',:Napomena,'','','','', " & _
                                " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                "'I','')"

                            ' The '117' header has Partner '300' and an empty Placanje, and
                            ' Napomena comes from the return. Unlike the receipt headers, it has
                            ' no ZKI, JIR or ParagonBrRacun columns.
                            myOrsCmd15.Parameters.Clear()
                            myOrsCmd15.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMTP
                            ' Napomena is bound as a parameter, so quotes in the note cannot break
                            ' the statement.
                            myOrsCmd15.Parameters.Add("Napomena", OracleType.VarChar).Value = dtPovPrijenos.Rows(0)("Napomena")
                            myOrsCmd15.ExecuteNonQuery()
                            myOrsCmd15.Parameters.Clear()


                            'upisujem stavke u interface GLAVNI POVRAT STAVKE
                            For j As Integer = 0 To dtPovPrijenos.Rows.Count - 1

                                ' pb1 counts the items of the '117' document. The '413' loop below
                                ' does not move pb1.
                                pb1.Maximum = dtPovPrijenos.Rows.Count
                                pb1.Value = j
                                Application.DoEvents()

                                ' Poz is numbered j + 1 in query order, not taken from a stored
                                ' item number. Only the conforming quantity is sent. Example:
                                ' Kolicina 10, KolicinaNesukladno 3, NC 4, PDVIznos 0.5, MPC 6
                                ' give Kolicina 7, Iznos_zav 28, Iznos_porez 3.5 and Iznos_mpc 42.
                                ' Iznos is 0 and the NC total goes to Iznos_zav. An item whose
                                ' whole quantity is non-conforming still produces a line with
                                ' quantity 0.
                                myOrsCmd15.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                    " Kolicina, Iznos, Iznos_zav, " & _
                                    " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                    " Posto_odob, Iznos_odob, " & _
                                    " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                    " Status, Datum_lorraren, Datum_bratenex, Oznaka )" & _
                                    " Values (  '117','" & BrDokP & "'," & _
                                j + 1 & ",'" & mIDArtiklaInfo(dtPovPrijenos.Rows(j)("IDArtikla")) & "'," & _
                                Replace(dtPovPrijenos.Rows(j)("Kolicina") - dtPovPrijenos.Rows(j)("KolicinaNesukladno"), ",", ".") & ",0," & Replace(dtPovPrijenos.Rows(j)("NC") * (dtPovPrijenos.Rows(j)("Kolicina") - dtPovPrijenos.Rows(j)("KolicinaNesukladno")), ",", ".") & ",''," & _
                                "'" & mPDVIDInfo(dtPovPrijenos.Rows(j)("PDVID")) & "'," & _
                                Replace(dtPovPrijenos.Rows(j)("PDVIznos") * (dtPovPrijenos.Rows(j)("Kolicina") - dtPovPrijenos.Rows(j)("KolicinaNesukladno")), ",", ".") & "," & _
                                Replace((dtPovPrijenos.Rows(j)("Kolicina") - dtPovPrijenos.Rows(j)("KolicinaNesukladno")) * dtPovPrijenos.Rows(j)("MPC"), ",", ".") & ",0,0," & _
                                Replace(dtPovPrijenos.Rows(j)("PDVStopa").ToString, ",", ".") & ",0,0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I')"

                                myOrsCmd15.ExecuteNonQuery()
                            Next
                        End If

                        'neskl
                        dtPovPrijenos = SelectResult("select PovratG.ID,PovratG.MT,PovratG.Godina,PovratG.BrojPovrata,PovratG.Z,PovratG.Datum,PovratG.Napomena,PovratG.VrstaSkladista, PovratS.IDArtikla,PovratS.Kolicina,PovratS.NC,PovratS.PDVID," & _
                                      " PovratS.PDVStopa,PovratS.PDVIznos,PovratS.MPC,PovratS.KolicinaNesukladno from PovratG" & _
                                      " inner join PovratS on PovratG.ID=PovratS.IDGlave" & _
                                      " where PovratS.IDGlave = " & dgv1.Rows(i).Cells("ID").Value & " And PovratS.KolicinaNesukladno <> 0" & _
                                      " and LorrarenStatus = 0", Nothing, True)

                        ' The second query keeps only items with a non-zero KolicinaNesukladno.
                        ' They are sent as document '413' under the same BrDokP as the '117'
                        ' document. With the example above, this line carries quantity 3,
                        ' Iznos_zav 12, Iznos_porez 1.5 and Iznos_mpc 18.
                        If dtPovPrijenos.Rows.Count > 0 Then


                            ' MT is looked up again from row 0 of the second query, which holds
                            ' the same PovratG header as before, so VanjskiIDMTP gets the same
                            ' value again.
                            dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtPovPrijenos.Rows(0)("MT"), Nothing, True)
                            VanjskiIDMTP = dtMT.Rows(0)("VanjskiID")

                            ' This repeats the same type test so that the '413' document gets the
                            ' same number as the '117' one.
                            If Trim(dtPovPrijenos.Rows(0)("VrstaSkladista")) = "T" Then  'tražim da li se radi o skladištu ( trgovina = "T" a ostalo je "-" )
                                VrstaSkl = 1
                            Else
                                VrstaSkl = 2
                            End If


                            BrDokP = Mid(dtPovPrijenos.Rows(0)("MT").ToString.PadLeft(2, "0"), 1, 2) & Mid(dtPovPrijenos.Rows(0)("Godina").ToString.PadLeft(2, "0"), 3, 2) & VrstaSkl.ToString & Mid(dtPovPrijenos.Rows(0)("Z").ToString.PadLeft(3, "0"), 1, 3) & Mid(dtPovPrijenos.Rows(0)("BrojPovrata").ToString.PadLeft(3, "0"), 1, 3)

                            'upisujem u interface STORNO POVRAT GLAVA
                            myOrsCmd15.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                                " Partner, Napomena, Vezni_broj, " & _
                                " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                                " Placanje ) " & _
                                " Values (  '413','" & BrDokP & "'," & _
                                ":Skladiste," & _
                                " TO_DATE('" & Format(dtPovPrijenos.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                "'300',:Napomena,'','','','', " & _
                                " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                "'I','')"

                            myOrsCmd15.Parameters.Clear()
                            myOrsCmd15.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMTP
                            ' The '413' header carries the same header note as the '117' document.
                            myOrsCmd15.Parameters.Add("Napomena", OracleType.VarChar).Value = dtPovPrijenos.Rows(0)("Napomena")
                            myOrsCmd15.ExecuteNonQuery()
                            myOrsCmd15.Parameters.Clear()

                            'upisujem stavke u interface STORNO POVRAT STAVKE
                            For j As Integer = 0 To dtPovPrijenos.Rows.Count - 1

                                'upisujem u interface  STORNI STAVKE
                                myOrsCmd15.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                    " Kolicina, Iznos, Iznos_zav, " & _
                                    " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                    " Posto_odob, Iznos_odob, " & _
                                    " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                    " Status, Datum_lorraren, Datum_bratenex, Oznaka )" & _
                                    " Values (  '413','" & BrDokP & "'," & _
                                j + 1 & ",'" & mIDArtiklaInfo(dtPovPrijenos.Rows(j)("IDArtikla")) & "'," & _
                                Replace(dtPovPrijenos.Rows(j)("KolicinaNesukladno"), ",", ".") & ",0," & Replace(dtPovPrijenos.Rows(j)("NC") * dtPovPrijenos.Rows(j)("KolicinaNesukladno"), ",", ".") & ",''," & _
                                "'" & mPDVIDInfo(dtPovPrijenos.Rows(j)("PDVID")) & "'," & _
                                Replace(dtPovPrijenos.Rows(j)("PDVIznos") * dtPovPrijenos.Rows(j)("KolicinaNesukladno"), ",", ".") & "," & _
                                Replace(dtPovPrijenos.Rows(j)("KolicinaNesukladno") * dtPovPrijenos.Rows(j)("MPC"), ",", ".") & ",0,0," & _
                                Replace(dtPovPrijenos.Rows(j)("PDVStopa").ToString, ",", ".") & ",0,0,0,'','', TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I')"

                                myOrsCmd15.ExecuteNonQuery()
                            Next
                        End If
                    End If


                    ' This runs on every grid row in the loop, whether or not any Oracle row was
                    ' written for it.
                    myBrojac.CommandText = "UPDATE PovratG SET LorrarenStatus = 1 where ID=" & dgv1.Rows(i).Cells("ID").Value
                    myBrojac.ExecuteNonQuery()
                Next

                ' Povrat has no Try of its own, so an error in any grid row goes to the outer
                ' Catch, and the rows handled before it keep LorrarenStatus = 1.
                pb1.Value = 0
                pbTotal.Value = 0
                pb1.Visible = False
                pbTotal.Visible = False
                lblpb.Text = ""
                lblpb.Visible = False
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = False

                mORAConnection.Close()
                myOrsCmd15.Dispose()
                myOrsCmd15 = Nothing
                dtMT = Nothing
                dtPovPrijenos = Nothing

                ' As in Promet, Postavi runs before the list handler btnPovrati_Click, and the
                ' success message comes last.
                Postavi()
                btnPovrati_Click(sender, e)
                Poruka(ml_string(5473, "POVRAT USPJEŠNO POTVRĐEN I POSLAN U STEP ONE"))
                '****************************************************************************************************

                'PODACI INVENTURA
            ElseIf lblStatus.Text = "Inventura" Then

                ' Inventura needs no selection in the grid. Every row of dgv1 is processed once
                ' the user confirms.
                If XtraMessageBox.Show(ml_string(5474, "ŽELITE LI POTVRDITI INVENTURU I POSLATI PODATKE U STEP ONE ?"), ml_string(5475, "PRISTIGLI PODACI INVENTURA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                pbTotal.Value = 0
                pbTotal.Visible = True
                lblpb.Text = ""
                lblpb.Visible = True
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = True


                If ConnectDBORA() = False Then
                    lblpbNaziv.Visible = False
                    lblpb.Visible = False
                    pb1.Visible = False
                    pbTotal.Visible = False


                    XtraMessageBox.Show(ml_string(4748, "GREŠKA PRI KONEKCIJI NA ORACLE DB"), ml_string(4749, "ORACLE KONEKCIJA"), MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' myOrsCmd carries no transaction, so the header and items of an inventory are
                ' separate statements in Oracle.
                Dim myOrsCmd As New OracleCommand
                myOrsCmd.Connection = mORAConnection
                myOrsCmd.CommandTimeout = 0

                Dim VanjskiIDMTInv As String
                Dim BrDokInv As String

                Dim dtMT As DataTable
                Dim dtInvGlava As DataTable

                dtMT = Nothing
                VanjskiIDMTInv = ""
                BrDokInv = ""


                pb1.Value = 0
                pbTotal.Value = 0
                lblpb.Text = ""
                lblpbNaziv.Text = ""
                pb1.Visible = True
                pbTotal.Visible = True


                ' pbTotal advances on every grid row here, because Inventura does not skip short
                ' IDs the way Povrat and Narudzbe do.
                For i As Integer = 0 To dgv1.RowCount - 1

                    pbTotal.Maximum = dgv1.RowCount
                    pbTotal.Value = i

                    lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(i).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & Format(dgv1.Rows(i).Cells("Datum").Value, "dd.MM.yyyy")
                    lblpbNaziv.Text = ml_string(5476, "PRIJENOS INVENTURA")
                    Application.DoEvents()


                    'upisujem podatke iz glave
                    dtInvGlava = SelectResult(" SELECT InventuraG.ID, InventuraG.MT, InventuraG.Godina, InventuraG.BrInventure, InventuraG.Datum, InventuraG.Napomena," & _
                                  "InventuraS.BrStavke, InventuraS.IDArtikla, InventuraS.KolicinaPoslije from InventuraG inner join InventuraS on InventuraG.ID = InventuraS.ID" & _
                                  " where InventuraG.ID = " & dgv1.Rows(i).Cells("ID").Value & " And InventuraG.LorrarenStatus = 0" & _
                                  " order by InventuraS.BrStavke", Nothing, True)

                    ' An inventory with no InventuraS rows returns nothing from the inner join. It
                    ' is then neither sent nor marked.
                    If dtInvGlava.Rows.Count > 0 Then

                        dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtInvGlava.Rows(0)("MT"), Nothing, True)
                        VanjskiIDMTInv = dtMT.Rows(0)("VanjskiID")

                        ' BrDokInv is 2 digits of MT, characters 3 and 4 of Godina and 6 digits of
                        ' BrInventure. Example: MT 5, a Godina ending in 24 and BrInventure 31
                        ' give "0524000031".
                        BrDokInv = Mid(dtInvGlava.Rows(0)("MT").ToString.PadLeft(2, "0"), 1, 2) & Mid(dtInvGlava.Rows(0)("Godina").ToString.PadLeft(2, "0"), 3, 2) & Mid(dtInvGlava.Rows(0)("BrInventure").ToString.PadLeft(6, "0"), 1, 6)

                        ' Dokument is '109', Partner '300' and Placanje empty. Datum carries the
                        ' inventory date and Datum_Bratenex the send time.
                        myOrsCmd.CommandText = " INSERT INTO Prijenos_promet_glava ( Dokument, Broj, Skladiste, Datum," & _
                            " Partner, Napomena, Vezni_broj, " & _
                            " Broj_knjige, Status, Datum_Lorraren, Datum_Bratenex, Oznaka," & _
                            " Placanje ) " & _
                            " Values (  '109','" & BrDokInv & "'," & _
                            ":Skladiste," & _
                            " TO_DATE('" & Format(dtInvGlava.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                            "'300',:Napomena,'','','','', " & _
                            " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                            "'I','')"

                        myOrsCmd.Parameters.Clear()
                        myOrsCmd.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMTInv
                        myOrsCmd.Parameters.Add("Napomena", OracleType.VarChar).Value = dtInvGlava.Rows(0)("Napomena")
                        ' The Skladiste and Napomena parameters stay bound until the Clear inside
                        ' the loop below.
                        myOrsCmd.ExecuteNonQuery()

                        'UPISUJEM STAVKE
                        For j As Integer = 0 To dtInvGlava.Rows.Count - 1

                            ' pb1 counts the items of this inventory. Poz in the statement below
                            ' is the stored BrStavke, not a running number as in Povrat.
                            pb1.Maximum = dtInvGlava.Rows.Count
                            pb1.Value = j
                            Application.DoEvents()

                            ' Quantity is KolicinaPoslije, and every amount and tax column is sent
                            ' as 0. Napomena is bound per item from the joined row, which carries
                            ' the header's note.
                            myOrsCmd.CommandText = " INSERT INTO Prijenos_promet_stavka ( Dokument, Broj, Poz, Artikl," & _
                                " Kolicina, Iznos, Iznos_zav, " & _
                                " Napomena, Porez_tarifa, Iznos_porez, Iznos_mpc," & _
                                " Posto_odob, Iznos_odob, " & _
                                " Porez_posto, Iznos_mpc_stari, Ppu_posto, Ppu_iznos," & _
                                " Status, Datum_lorraren, Datum_bratenex, Oznaka ) Values (  '109','" & BrDokInv & "'," & _
                                dtInvGlava.Rows(j)("BrStavke") & _
                                ",'" & mIDArtiklaInfo(dtInvGlava.Rows(j)("IDArtikla")) & _
                                "'," & Replace(dtInvGlava.Rows(j)("KolicinaPoslije"), ",", ".") & _
                                "," & "0,0,:Napomena" & _
                                ",'',0,0,0,0,0,0,0,0,'',''," & " TO_DATE('" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I')"
                            ' Clearing drops the header's Skladiste parameter, which the item
                            ' statement has no placeholder for.
                            myOrsCmd.Parameters.Clear()
                            myOrsCmd.Parameters.Add("Napomena", OracleType.VarChar).Value = dtInvGlava.Rows(j)("Napomena")
                            myOrsCmd.ExecuteNonQuery()

                        Next
                        myOrsCmd.Parameters.Clear()

                        'konacno update na Lorraren Status
                        myBrojac.CommandText = "UPDATE InventuraG SET LorrarenStatus = 1 where ID=" & dgv1.Rows(i).Cells("ID").Value
                        ' The update sits inside the If, so only inventories that produced Oracle
                        ' rows are marked.
                        myBrojac.ExecuteNonQuery()

                    End If

                Next i

                pb1.Value = 0
                pbTotal.Value = 0
                pb1.Visible = False
                pbTotal.Visible = False
                lblpb.Text = ""
                lblpb.Visible = False
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = False

                mORAConnection.Close()
                myOrsCmd.Dispose()
                myOrsCmd = Nothing
                dtMT = Nothing
                dtInvGlava = Nothing

                ' The closing order is Postavi, then btnInventure_Click, then the success message.
                ' An error in any inventory goes to the outer Catch instead.
                Postavi()
                btnInventure_Click(sender, e)

                Poruka(ml_string(5477, "INVENTURA USPJEŠNO POTVRĐENA I POSLANA U STEP ONE"))
            ElseIf lblStatus.Text = "Narudzbe" Then
                ' Zakljuselektovane records only whether at least one row is ticked, and the loop
                ' stops at the first tick it finds.
                Dim Zakljuselektovane As Boolean = False

                For i As Integer = 0 To dgv1.RowCount - 1
                    ' At least one ticked Odabir is required before the confirmation prompt is
                    ' shown.
                    If dgv1.Rows(i).Cells("Odabir").Value = True Then
                        Zakljuselektovane = True
                        Exit For
                    End If
                Next
                If Zakljuselektovane = False Then
                    XtraMessageBox.Show(ml_string(5479, "ODABERITE NARUDŽBU ZA SLANJE U STEP"), ml_string(5480, "SLANJE U STEP"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If


                If XtraMessageBox.Show(ml_string(5481, "ŽELITE LI POTVRDITI NARUDŽBE I POSLATI PODATKE U STEP ONE ?"), ml_string(5482, "PRISTIGLI PODACI NARUDŽBE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                pbTotal.Value = 0
                pbTotal.Visible = True
                lblpb.Text = ""
                lblpb.Visible = True
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = True

                If ConnectDBORA() = False Then
                    lblpbNaziv.Visible = False
                    lblpb.Visible = False
                    pb1.Visible = False
                    pbTotal.Visible = False

                    XtraMessageBox.Show(ml_string(4748, "GREŠKA PRI KONEKCIJI NA ORACLE DB"), ml_string(4749, "ORACLE KONEKCIJA"), MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' Unlike the other modes, each order gets its own OracleTransaction on this
                ' command, set just before the order's reads.
                Dim myOrsCmd As New OracleCommand
                myOrsCmd.Connection = mORAConnection
                myOrsCmd.CommandTimeout = 0


                Dim dtMT As DataTable = Nothing
                ' VanjskiIDMTNar is the MT's VanjskiID and is bound as Skladiste for either the
                ' header update or the header insert.
                Dim VanjskiIDMTNar As String = ""
                Dim VanjskiIDZakNar As String = ""

                pb1.Value = 0
                pbTotal.Value = 0
                lblpb.Text = ""
                lblpbNaziv.Text = ""
                pb1.Visible = True
                pbTotal.Visible = True
                Dim dtNar1 As DataTable = Nothing
                Dim dtNar0 As DataTable = Nothing
                ' trNar is reset to Nothing before each BeginTransaction, so the Catch can tell
                ' whether a transaction was actually started for the current order before it rolls
                ' back.
                Dim trNar As OracleTransaction = Nothing
                ' NarGreska keeps only the message of the last failed order, because each failure
                ' overwrites it. A non-empty value turns the final message into an error box.
                Dim NarGreska As String = ""

                For i As Integer = 0 To dgv1.RowCount - 1  'Potvrdi sve nezakljucene narudzbe
                    ' Only ticked rows are processed. Unticked rows are neither sent nor marked.
                    If dgv1.Rows(i).Cells("Odabir").Value = True Then

                        ' Short IDs are skipped before any progress update and are not marked.
                        If Len(dgv1.Rows(i).Cells("ID").Value.ToString) < 14 Then Continue For

                        pbTotal.Maximum = dgv1.RowCount
                        pbTotal.Value = i

                        lblpb.Text = ml_string(3630, "Mjesto troška: ") & dgv1.Rows(i).Cells("Mjesto troška").Value & ml_string(5453, "  Datum: ") & Format(dgv1.Rows(i).Cells("Datum").Value, "dd.MM.yyyy")
                        lblpbNaziv.Text = ml_string(5483, "PRIJENOS NARUDŽBE")
                        Application.DoEvents()

                        Try
                            trNar = Nothing
                            ' The transaction covers only this order's Oracle DELETE, UPDATE and
                            ' INSERT statements. The local reads through SelectResult and the
                            ' LorrarenStatus update on myConnection lie outside it.
                            trNar = mORAConnection.BeginTransaction()
                            myOrsCmd.Transaction = trNar
                            ' Only closed (Zakljuceno = 1) orders that were not yet sent are
                            ' transferred.
                            dtNar1 = SelectResult(" Select NarucivanjeG.ID,NarucivanjeG.MT,NarucivanjeG.Godina,NarucivanjeG.Broj, " & _
                                         " NarucivanjeG.Datum,NarucivanjeG.Napomena,NarucivanjeG.LorrarenBroj from NarucivanjeG" & _
                                         " where NarucivanjeG.ID = " & dgv1.Rows(i).Cells("ID").Value & " and NarucivanjeG.LorrarenStatus = 0 and NarucivanjeG.Zakljuceno = 1", Nothing, True)

                            If dtNar1.Rows.Count > 0 Then

                                dtMT = SelectResult("Select VanjskiID from MT where MT = " & dtNar1.Rows(0)("MT"), Nothing, True)
                                VanjskiIDMTNar = dtMT.Rows(0)("VanjskiID")

                                ' A non-empty LorrarenBroj selects the resend path: delete the
                                ' items, update the header, then insert the items under that
                                ' number. An empty one selects the first send: insert the header
                                ' and items with Broj '0'. LorrarenBroj is only read in this
                                ' handler.
                                If dtNar1.Rows(0)("LorrarenBroj").ToString <> "" Then 'Ako je narudzba veceras vec poslana u step a korisnik uradi naknadne promjene po narudzbi
                                    'Da se obrisu stavke i glava narudzbe u pomocnim tabelama
                                    myOrsCmd.CommandText = " DELETE FROM Prijenos_zakljuc_stavka where  Dokument = '064' and Broj = :Broj"
                                    ' This removes the items previously stored under LorrarenBroj
                                    ' so they can be replaced with the current set below.
                                    myOrsCmd.Parameters.Clear()
                                    myOrsCmd.Parameters.Add("Broj", OracleType.VarChar).Value = dtNar1.Rows(0)("LorrarenBroj").ToString
                                    myOrsCmd.ExecuteNonQuery()
                                    ' The Broj parameter added for the DELETE above is still bound
                                    ' here, because the collection is not cleared in between. Only
                                    ' Skladiste is added, so the header row is matched on Dokument
                                    ' '064', Broj and Skladiste. Status is reset to null, Oznaka
                                    ' becomes 'Z', and Datum_bratenex takes the order's own Datum
                                    ' rather than the current time.
                                    myOrsCmd.CommandText = " UPDATE Prijenos_zakljuc_glava SET Status = null, " & _
                                                       " Datum_bratenex = TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                                       " Oznaka = 'Z' where Dokument ='064' and Broj=:Broj and Skladiste = :Skladiste"
                                    myOrsCmd.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMTNar
                                    myOrsCmd.ExecuteNonQuery()
                                    myOrsCmd.Parameters.Clear()

                                    'Upis uvek sve stavke
                                    dtNar0 = SelectResult("Select NarucivanjeS.IDArtikla, NarucivanjeS.Kolicina, NarucivanjeS.BrStavke" & _
                                    " from NarucivanjeS" & _
                                    " where NarucivanjeS.IDGlave = " & dtNar1.Rows(0)("ID") & _
                                    " order by BrStavke", Nothing, True)

                                    For j As Integer = 0 To dtNar0.Rows.Count - 1

                                        pb1.Maximum = dtNar0.Rows.Count
                                        pb1.Value = j
                                        Application.DoEvents()


                                        ' A resent item carries the existing LorrarenBroj as Broj,
                                        ' Oznaka 'Z' and an empty Vezni_broj. All current items
                                        ' are written again, because the DELETE above removed
                                        ' every item previously stored under that number.
                                        myOrsCmd.CommandText = _
                                                             " INSERT INTO Prijenos_zakljuc_stavka ( Dokument, Broj, Poz, Artikl," & _
                                                " Kolicina, Cijena, Porez_tarifa, Porez_posto, Porez_iznos," & _
                                                " Iznos, Napomena, Pak_jed_mjere, Pak_kolicina, Status, Datum_bratenex, Oznaka, Vezni_broj ) Values ( " & _
                                                " '064',:Broj," & dtNar0.Rows(j)("BrStavke") & _
                                                            ",'" & mIDArtiklaInfo(dtNar0.Rows(j)("IDArtikla")) & "'," & _
                                                            Replace(dtNar0.Rows(j)("Kolicina"), ",", ".") & _
                                                            ",0,'',0,0,0,'','',0,null," & _
                                                            " TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                                            "'Z','')"
                                        myOrsCmd.Parameters.Clear()
                                        ' Broj is bound for each item from LorrarenBroj. Poz is
                                        ' the stored BrStavke, which the ORDER BY keeps ascending.
                                        myOrsCmd.Parameters.Add("Broj", OracleType.VarChar).Value = dtNar1.Rows(0)("LorrarenBroj").ToString
                                        myOrsCmd.ExecuteNonQuery()
                                        myOrsCmd.Parameters.Clear()
                                    Next
                                Else
                                    ' A first send writes the header with Broj '0' and the local
                                    ' order ID in Vezni_broj. Datum, Datum_isporuke, Datum_bratenex
                                    ' and Datum_kreiranja all take the order's Datum, not the send
                                    ' time. Status is null and Oznaka is 'I'.
                                    myOrsCmd.CommandText = " INSERT INTO Prijenos_zakljuc_glava ( Dokument, Broj, Datum, Datum_isporuke, Partner, Cjenik, Skladiste," & _
                                        " Status, Napomena, Valuta, Datum_bratenex, Oznaka, Datum_kreiranja, Vezni_broj) " & _
                                        " Values ( " & _
                                        " '064','0'," & _
                                        " TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                        " TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                        " '300','',:Skladiste,null,'',''," & _
                                        " TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                        " 'I'," & _
                                        " TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS')," & _
                                        "'" & dtNar1.Rows(0)("ID") & "')"

                                    ' Only Skladiste is bound. Dokument '064', Partner '300' and
                                    ' the four dates are literals in the statement text.
                                    myOrsCmd.Parameters.Clear()
                                    myOrsCmd.Parameters.Add("Skladiste", OracleType.VarChar).Value = VanjskiIDMTNar
                                    myOrsCmd.ExecuteNonQuery()
                                    myOrsCmd.Parameters.Clear()

                                    dtNar0 = SelectResult("Select NarucivanjeS.IDArtikla, NarucivanjeS.Kolicina, NarucivanjeS.BrStavke" & _
                                        " from NarucivanjeS" & _
                                        " where NarucivanjeS.IDGlave = " & dtNar1.Rows(0)("ID") & _
                                        " order by BrStavke", Nothing, True)

                                    For j As Integer = 0 To dtNar0.Rows.Count - 1

                                        pb1.Maximum = dtNar0.Rows.Count
                                        pb1.Value = j
                                        Application.DoEvents()

                                        ' Every first-time order is written with Broj '0', so its
                                        ' items are tied to their header only through Vezni_broj,
                                        ' which holds the local order ID. Status and Datum_lorraren
                                        ' are null. Cijena and all tax and amount columns are 0,
                                        ' and only the quantity is sent.
                                        myOrsCmd.CommandText = " INSERT INTO Prijenos_zakljuc_stavka ( Dokument, Broj, Poz, Artikl," & _
                                        " Kolicina, Cijena, Porez_tarifa, Porez_posto, Porez_iznos," & _
                                        " Iznos, Napomena, Pak_jed_mjere, Pak_kolicina, Status, Datum_lorraren, Datum_bratenex, Oznaka, Vezni_broj )" & _
                                        " Values ( " & _
                                        " '064','0'," & _
                                        dtNar0.Rows(j)("BrStavke") & _
                                        ",'" & mIDArtiklaInfo(dtNar0.Rows(j)("IDArtikla")) & _
                                        "'," & Replace(dtNar0.Rows(j)("Kolicina"), ",", ".") & _
                                        ",0,'',0,0,0,'','',0,null,null," & _
                                        " TO_DATE('" & Format(dtNar1.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "','YYYY-MM-DD HH24:MI:SS'),'I','" & _
                                        dtNar1.Rows(0)("ID") & "')"
                                        ' No parameters are bound for these item inserts, because
                                        ' the Clear after the header insert left the collection
                                        ' empty.
                                        myOrsCmd.ExecuteNonQuery()
                                    Next

                                End If
                            End If
                            ' The commit runs whether or not an order row was found, so an order
                            ' that matched nothing commits an empty transaction.
                            trNar.Commit()
                        Catch ex As System.Exception
                            ' Any exception for one order rolls back its Oracle rows and skips its
                            ' LorrarenStatus update, and the loop moves on to the next order. That
                            ' order therefore stays unsent and is offered again on the next
                            ' confirmation. The error is shown after the loop.
                            If trNar IsNot Nothing Then trNar.Rollback()
                            NarGreska = ex.Message
                            Continue For
                        End Try
                        'konacno update na Lorraren Status
                        myBrojac.CommandText = "UPDATE NarucivanjeG SET LorrarenStatus = 1 where ID=" & dgv1.Rows(i).Cells("ID").Value
                        ' This update is outside the Try above, so an exception here is not
                        ' recorded in NarGreska. It goes to the outer Catch and stops the loop for
                        ' the remaining orders.
                        myBrojac.ExecuteNonQuery()
                    End If
                Next

                pb1.Value = 0
                pbTotal.Value = 0
                pb1.Visible = False
                pbTotal.Visible = False
                lblpb.Text = ""
                lblpb.Visible = False
                lblpbNaziv.Text = ""
                lblpbNaziv.Visible = False

                mORAConnection.Close()
                myOrsCmd.Dispose()
                myOrsCmd = Nothing

                dtMT = Nothing
                dtNar1 = Nothing
                dtNar0 = Nothing
                Postavi()
                ' The list is reloaded through btnNarudzbe_Click before either result message is
                ' shown.
                btnNarudzbe_Click(sender, e)

                ' Any failed order turns the final message into an error that shows the last
                ' recorded message, even when other orders in the same run succeeded.
                If NarGreska <> "" Then
                    XtraMessageBox.Show(ml_string(5485, "GREŠKA PRI POTVRDI") & vbCrLf & NarGreska, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Poruka(ml_string(5484, "NARUDŽBE USPJEŠNO POTVRĐENE I POSLANE U STEP ONE"))
                End If
            End If

        Catch ex As Exception
            ' This catches errors outside the per-pass Try blocks, which covers everything in
            ' Povrat and Inventura and the status updates in Narudzbe.
            mORAConnection.Close()
            poruka_radim(True, "", "")

            pb1.Value = 0
            pbTotal.Value = 0
            pb1.Visible = False
            pbTotal.Visible = False
            ' DoEvents lets the bars repaint as hidden before the modal error box blocks the UI
            ' thread.
            Application.DoEvents()

            XtraMessageBox.Show(ml_string(5485, "GREŠKA PRI POTVRDI") & vbCrLf & ex.Message, ml_string(5456, "PRIJENOS"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


End Class
