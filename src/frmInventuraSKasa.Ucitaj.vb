' Moves counted items held in TMP_InventuraSBrivovik into the document type that RTVrstaDokumenta
' selects. For a stocktake it adds the counts to InventuraS; for a receipt (PrimkeG/PrimkeS), an
' inter-store transfer (MedjuSklG/MedjuSklS) or a delivery note (OtpremnicaG/OtpremnicaS) it
' writes the items, plus a header when no document is open yet. Each branch reads the staged rows
' first. It then writes every target row and deletes the staged row it came from in one
' transaction, so a rollback leaves both tables as they were. Prices for the non-stocktake
' documents come from ZadnjaKalkulacijaPodaci, and items it returns nothing for are skipped. After
' the commit, the owning entry form redisplays its document and Grid(False) refreshes this form's
' grid.
Imports DevExpress.XtraEditors

Partial Public Class frmInventuraSKasa
    Inherits XtraForm

    ''' <summary>
    ''' Handler for the load button. It asks for confirmation twice before it writes anything. Every
    ''' branch except the till stocktake one reads only rows marked KalkulacijaOK = 1, so the
    ''' flagged rows stay in the staging table after a load.
    ''' </summary>
    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        If XtraMessageBox.Show(ml_string(4031, "ŽELITE LI UČITATI PODATKE ?"), ml_string(4032, "UČITAVANJE PODATAKA INVENTURE S BRIVOVIK"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' ExportTable is called before the second question, so it has already run even when the
        ' user then answers No.
        ExportTable("TMP_InventuraSBrivovik")

        Dim sSQL As String = ""
        Dim dtOrg As DataTable = Nothing
        ' This command is bound to the shared myConnection and is used only by the two stocktake
        ' branches. The receipt, transfer and delivery-note branches each build their own
        ' connection and command.
        Dim SqlCmd As New SqlClient.SqlCommand("", myConnection)
        ' Declared once for all branches so that every Catch can test it. After Commit or
        ' Rollback, an SqlTransaction's Connection property becomes Nothing. The Catch blocks
        ' check that property so they never roll back a transaction that has already finished.
        Dim Tran As SqlClient.SqlTransaction = Nothing
        Dim i As Integer

        'Provjera da li je pronađena kalkulacija za sve artikle koji se unose (moguće je da se unose i starije količine) 
        'Ako se unose starije količine za koje nema kalkulacije, onda će se preskočiti
        If lblStavkeBezKalkulacije.Visible Then
            ' The warning version of the question is used while lblStavkeBezKalkulacije is
            ' visible. Answering No in either version returns before anything is written to the
            ' database.
            If XtraMessageBox.Show(ml_string(4076, "Učitavanje podataka.") & vbCrLf & _
                                   ml_string(4077, "Artikli za koje nije pronađena kalkulacija neće biti učitani.") & vbCrLf & _
                                   ml_string(4078, "Želite li nastaviti"), ml_string(4079, "Učitavanje podataka"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            If XtraMessageBox.Show(ml_string(4076, "Učitavanje podataka.") & vbCrLf & vbCrLf & _
                                   ml_string(4078, "Želite li nastaviti"), ml_string(4079, "Učitavanje podataka"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        ' Called with False before the database work starts. Every path past this point ends with
        ' a call passing True, and the last such call at the end of the method covers them all.
        poruka_radim(False, "", "")
        Application.DoEvents()

        ' Warehouse stocktake. Only till-0 rows (KASA = 0) that passed the calculation check are
        ' taken. The inner join with InventuraS limits them to articles already on the document
        ' selected in frmInventuraUnos, and other staged articles are left untouched.
        If RTVrstaDokumenta = RTDokument.Inventura Then 'SKLADISTE
            Try
                ' Quantities are summed per MT, till, list, article and EAN. For example, two
                ' staged rows for the same article and list, with KolicinaZbirno 2 × Kolicina 6
                ' and 1 × 4, become one row with Kolicina 16.
                sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina" & _
                   " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                   " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & " and TMP_InventuraSBrivovik.KASA = 0  and TMP_InventuraSBrivovik.KalkulacijaOK = 1 and InventuraS.ID=" & frmInventuraUnos.cboPriprema.SelectedValue & _
                   " group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN"
                dtOrg = SelectResult(sSQL, Nothing, True)

                ' BeginTransaction is called directly on myConnection, so that connection must
                ' already be open when this branch runs.
                Tran = myConnection.BeginTransaction
                SqlCmd.Transaction = Tran


                For i = 0 To dtOrg.Rows.Count - 1

                    ' KolicinaPoslije is increased, not replaced, so counts loaded from several
                    ' lists add up on the same stocktake line. The culture's decimal comma is
                    ' swapped for a point so that SQL Server reads 12,5 as 12.5.
                    SqlCmd.CommandText = " UPDATE InventuraS SET " & _
                                   "KolicinaPoslije=KolicinaPoslije+" & Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & _
                                   " WHERE ID=" & frmInventuraUnos.cboPriprema.SelectedValue & _
                                   " AND IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla")
                    SqlCmd.ExecuteNonQuery()

                    ' The staged rows just applied are deleted in the same transaction. A later
                    ' load therefore cannot add them a second time, and a rollback restores them
                    ' together with the quantities.
                    SqlCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                    SqlCmd.ExecuteNonQuery()

                Next

                Tran.Commit()
                ' Runs only after the commit, so the entry form redisplays committed data.
                frmInventuraUnos.PostaviInventuru()
                Grid(False)

            Catch ex As Exception
                poruka_radim(True, "", "")
                ' Rollback is skipped when the transaction was never begun or has already been
                ' committed, for example when PostaviInventuru or Grid throws after the commit.
                If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
                XtraMessageBox.Show(ml_string(4080, "Greška pri učitavanju !") & vbCrLf & ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            poruka_radim(True, "", "")

        ElseIf RTVrstaDokumenta = RTDokument.Primka Then 'PRIMKE

            Dim NovaSifra As Long
            ' ZBO_Z(RTMT) supplies the Z column of a newly written receipt header.
            Dim brojac As Long = ZBO_Z(RTMT)
            Dim RBrStavke As Integer = 0
            Dim rb As Long
            ' The next receipt number is one past frmPrimkaTrg.ZadnjaPrimka. It is stored as
            ' BrojPrimke and also forms the last ten digits of the header ID.
            NovaSifra = frmPrimkaTrg.ZadnjaPrimka + 1L
            ' Receipts use a separate connection with the same connection string, so this
            ' transaction is independent of work on myConnection. It is opened before the Try, so
            ' the Catch below does not cover a failure to open it.
            Dim Konekcija As New SqlClient.SqlConnection
            Dim SqCmd As New SqlClient.SqlCommand("", Konekcija)
            Konekcija.ConnectionString = myConnection.ConnectionString
            Konekcija.Open()

            Try

                ' A value of 0 means no receipt is open in frmPrimkaTrg, so a header is written
                ' and items are numbered from 1. Any other value appends items to that existing
                ' receipt, after its highest BrStavke.
                If frmPrimkaTrg.nudIDPrimke.Value = 0 Then


                    'provjera xa nudIDPrimke=0
                    'dodaje novu primku zaglavlje i novu primku stavke.


                    sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina from TMP_InventuraSBrivovik " & _
                           "WHERE TMP_InventuraSBrivovik.MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 and TMP_InventuraSBrivovik.KalkulacijaOK = 1 " & _
                           "group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN"
                    dtOrg = SelectResult(sSQL, Nothing, True)

                    Tran = Konekcija.BeginTransaction
                    SqCmd.Transaction = Tran
                    ' The header ID is built as a string of digits and then converted to Long: the
                    ' MT padded to 5 digits, the last two digits of the year, 2 for consignment or
                    ' 1 otherwise, and the receipt number padded to 10. For example, MT 12, year
                    ' 2024, no consignment and number 37 give 00012 24 1 0000000037, which is
                    ' 122410000000037.
                    rb = frmPrimkaTrg.cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(frmPrimkaTrg.nudGodina.Value, 3, 2).PadLeft(2, "0") & IIf(chkKonsignacija.Checked, "2", "1") & NovaSifra.ToString.PadLeft(10, "0")
                    ' IDENTITY_INSERT is switched on so the built ID is stored in place of a
                    ' generated one, and it is switched off again in the same batch. The header is
                    ' written even when no staged rows were found.
                    sSQL = "SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID,MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                            " VALUES (" & rb & "," & _
                            frmPrimkaTrg.cboMT.SelectedValue & "," & _
                            frmPrimkaTrg.nudGodina.Value & "," & _
                            NovaSifra & ",'" & _
                            Format(frmPrimkaTrg.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                            frmPrimkaTrg.cboDobavljac.SelectedValue & ",'" & _
                            Replace(frmPrimkaTrg.txtDokument.Text, "'", "''") & "',0,0,'" & _
                            IIf(chkKonsignacija.Checked, "K", "T") & "','" & Replace(My.User.Name, "'", "''") & "','" & _
                            Format(Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                            brojac & ",0,0); " & _
                            "SET IDENTITY_INSERT PrimkeG OFF"
                    SqCmd.CommandText = sSQL
                    SqCmd.ExecuteNonQuery()

                    If dtOrg.Rows.Count > 0 Then

                        For i = 0 To dtOrg.Rows.Count - 1
                            Dim dtMax As DataTable = Nothing
                            ' The line counter advances before the calculation lookup. An article
                            ' skipped by Continue For still uses up a number, so lines run 1, 3
                            ' when the second article has no calculation.
                            RBrStavke = RBrStavke + 1
                            ' Prices come from the latest calculation for the receipt's MT at the
                            ' receipt date. Nothing means no calculation was found, and the
                            ' article is then neither inserted nor removed from staging.
                            dtMax = ZadnjaKalkulacijaPodaci(frmPrimkaTrg.cboMT.SelectedValue, frmPrimkaTrg.dtpDatum.Value, dtOrg.Rows(i).Item("IDArtikla"))

                            If dtMax Is Nothing Then Continue For

                            ' The quantity and the calculation figures are written into the
                            ' statement as literals with commas turned into points. Only EAN goes
                            ' in as a parameter.
                            sSQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                                    "VALUES (" & rb & "," & RBrStavke & "," & dtOrg.Rows(i).Item("IDArtikla") & "," & _
                                    Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mNC"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mFakturna"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabat_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabatIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarza_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarzaIznos"), ",", ".") & "," & _
                                    dtMax.Rows(0)("mPDVID") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVStopa"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mAmbalaza"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMPC"), ",", ".") & _
                                    ",@EAN)"
                            SqCmd.CommandText = sSQL
                            SqCmd.Parameters.Clear()
                            ' Convert.ToString turns a DBNull EAN into an empty string, so a
                            ' missing EAN is stored as '' rather than NULL.
                            SqCmd.Parameters.AddWithValue("@EAN", Convert.ToString(dtOrg.Rows(i).Item("EAN")))
                            SqCmd.ExecuteNonQuery()
                            ' Cleared so the DELETE that reuses this command carries no leftover
                            ' parameter.
                            SqCmd.Parameters.Clear()

                            ' The delete matches MT, article, till and list, so every staged row
                            ' of that article on that till and list is removed, including the rows
                            ' summed into this line.
                            SqCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                            SqCmd.ExecuteNonQuery()

                        Next i
                    End If
                    Tran.Commit()
                    Konekcija.Close()
                    ' Setting the connection to Nothing after closing it lets the Catch see that
                    ' there is nothing left to close if a redisplay below throws.
                    Konekcija = Nothing
                    ' Both the header and the items are reloaded from the committed receipt in the
                    ' receipt form.
                    frmPrimkaTrg.PrikaziPrimku()
                    frmPrimkaTrg.PrikaziStavke()
                    Grid(False)
                Else
                    'postoji primka
                    'dodaje novu primku stavke

                    Dim pID As Long = Convert.ToInt64(frmPrimkaTrg.nudIDPrimke.Value)
                    Dim dtReturn As DataTable

                    sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina from TMP_InventuraSBrivovik WHERE TMP_InventuraSBrivovik.MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 and TMP_InventuraSBrivovik.KalkulacijaOK = 1 group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN"
                    dtOrg = SelectResult(sSQL, Nothing, True)

                    dtReturn = Nothing
                    dtReturn = modSmartOffice.SelectResult("select MAX(BrStavke) as RB from PrimkeS where IDGlave=" & pID, Nothing, True)
                    If IsDBNull(dtReturn.Rows(0).Item("RB")) Then
                        RBrStavke = 0
                    Else
                        RBrStavke = dtReturn.Rows(0).Item("RB")
                    End If
                    ' No header is written on this path. Every item references the existing
                    ' receipt through pID.
                    Tran = Konekcija.BeginTransaction
                    SqCmd.Transaction = Tran

                    If dtOrg.Rows.Count > 0 Then
                        For i = 0 To dtOrg.Rows.Count - 1
                            Dim dtMax As DataTable = Nothing
                            RBrStavke = RBrStavke + 1
                            dtMax = ZadnjaKalkulacijaPodaci(frmPrimkaTrg.cboMT.SelectedValue, frmPrimkaTrg.dtpDatum.Value, dtOrg.Rows(i).Item("IDArtikla"))
                            If dtMax Is Nothing Then Continue For
                            sSQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                                    "VALUES (" & pID & "," & RBrStavke & "," & dtOrg.Rows(i).Item("IDArtikla") & "," & _
                                    Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mNC"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mFakturna"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabat_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabatIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarza_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarzaIznos"), ",", ".") & "," & _
                                     dtMax.Rows(0)("mPDVID") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVStopa"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mAmbalaza"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMPC"), ",", ".") & _
                                    ",@EAN)"
                            SqCmd.CommandText = sSQL
                            SqCmd.Parameters.Clear()
                            SqCmd.Parameters.AddWithValue("@EAN", Convert.ToString(dtOrg.Rows(i).Item("EAN")))
                            SqCmd.ExecuteNonQuery()
                            SqCmd.Parameters.Clear()

                            SqCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                            SqCmd.ExecuteNonQuery()
                        Next i
                    End If
                    Tran.Commit()
                    Konekcija.Close()
                    Konekcija = Nothing

                    frmPrimkaTrg.PrikaziPrimku()
                    frmPrimkaTrg.PrikaziStavke()
                    Grid(False)
                End If

            Catch ex As Exception
                poruka_radim(True, "", "")
                If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
                ' Closes the separate connection only when the success path has not already closed
                ' it and set it to Nothing.
                If Konekcija IsNot Nothing Then Konekcija.Close()
                Konekcija = Nothing
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") + vbCrLf + ex.Message, ml_string(4082, "SPREMANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            poruka_radim(True, "", "")

        ElseIf RTVrstaDokumenta = RTDokument.MedjuskladisnicaIzlaz Then 'MEDJUSKLADISNICA IZLAZ
            Dim NovaSifra As Long
            Dim brojac As Long = ZBO_Z(RTMT)
            Dim RBrStavke As Integer = 0
            Dim rb As Long
            Dim Konekcija As New SqlClient.SqlConnection
            Dim SqCmd As New SqlClient.SqlCommand("", Konekcija)
            Dim godKonš As Integer = 0


            ' The next transfer number is one past frmMedjuskladisnicaTrg.ZadnjaMeduskl. It is
            ' stored as RBMedjuSkl and forms the last nine digits of the header ID.
            NovaSifra = frmMedjuskladisnicaTrg.ZadnjaMeduskl + 1L
            Konekcija.ConnectionString = myConnection.ConnectionString
            Konekcija.Open()

            Try

                ' A value of 0 means no transfer is open, so a header is created. Any other value
                ' appends items to the transfer whose ID is in nudIDMed.
                If frmMedjuskladisnicaTrg.nudIDMed.Value = 0 Then

                    sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla, TMP_InventuraSBrivovik.EAN, sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina " & _
                               " from TMP_InventuraSBrivovik " & _
                               " WHERE TMP_InventuraSBrivovik.MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 and TMP_InventuraSBrivovik.KalkulacijaOK = 1 " & _
                               "group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN"
                    dtOrg = SelectResult(sSQL, Nothing, True)

                    Tran = Konekcija.BeginTransaction
                    SqCmd.Transaction = Tran

                    ' godKonš supplies the consignment digit of the header ID: 2 when the transfer
                    ' form's consignment box is ticked, 1 otherwise.
                    If frmMedjuskladisnicaTrg.chkKonsignacija.Checked Then
                        godKonš = 2
                    Else
                        godKonš = 1
                    End If

                    ' The ID digits are built in this order: the receiving store when chkUlaz is
                    ' ticked, otherwise the sending store, padded to 5 digits; the two-digit year;
                    ' 1 for incoming or 0 for outgoing; the consignment digit; and the number
                    ' padded to 9. For example, sending store 3, year 2024, outgoing, no
                    ' consignment and number 15 give 00003 24 0 1 000000015.
                    rb = IIf(frmMedjuskladisnicaTrg.chkUlaz.Checked, frmMedjuskladisnicaTrg.cboDopremno.SelectedValue.ToString.PadLeft(5, "0"), frmMedjuskladisnicaTrg.cboOtpremno.SelectedValue.ToString.PadLeft(5, "0")) & _
                                Mid(frmMedjuskladisnicaTrg.nudGodina.Value, 3, 2).PadLeft(2, "0") & _
                                IIf(frmMedjuskladisnicaTrg.chkUlaz.Checked, 1, 0) & _
                                godKonš & _
                                NovaSifra.ToString.PadLeft(9, "0")


                    ' The Z column takes ZBO_Z of the same store chosen for the ID prefix, not of
                    ' RTMT.
                    sSQL = "SET IDENTITY_INSERT MedjuSklG ON; " & _
                                "INSERT INTO MedjuSklG (ID, Otpremno, Dopremno, Godina, RBMedjuSkl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
                                " VALUES (" & rb & "," & _
                                frmMedjuskladisnicaTrg.cboOtpremno.SelectedValue & "," & _
                                frmMedjuskladisnicaTrg.cboDopremno.SelectedValue & "," & _
                                frmMedjuskladisnicaTrg.nudGodina.Value & "," & _
                                NovaSifra & ",'" & _
                                Format(frmMedjuskladisnicaTrg.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                                IIf(frmMedjuskladisnicaTrg.chkUlaz.Checked, 1, 0) & ",'" & _
                                Replace(frmMedjuskladisnicaTrg.txtNapomena.Text, "'", "''") & "',0,0,'" & _
                                IIf(chkKonsignacija.Checked, "K", "T") & "','" & Replace(My.User.Name, "'", "''") & "','" & _
                                Format(Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                                IIf(frmMedjuskladisnicaTrg.chkUlaz.Checked, modSmartOffice.ZBO_Z(frmMedjuskladisnicaTrg.cboDopremno.SelectedValue), modSmartOffice.ZBO_Z(frmMedjuskladisnicaTrg.cboOtpremno.SelectedValue)) & ",0,0 );" & _
                                "SET IDENTITY_INSERT MedjuSklG OFF"
                    SqCmd.CommandText = sSQL
                    SqCmd.ExecuteNonQuery()

                    If dtOrg.Rows.Count > 0 Then

                        For i = 0 To dtOrg.Rows.Count - 1
                            Dim dtMax As DataTable = Nothing
                            RBrStavke = RBrStavke + 1
                            ' Transfer prices always come from the sending store's latest
                            ' calculation at the transfer date, whichever direction is ticked.
                            dtMax = ZadnjaKalkulacijaPodaci(frmMedjuskladisnicaTrg.cboOtpremno.SelectedValue, frmMedjuskladisnicaTrg.dtpDatum.Value, dtOrg.Rows(i).Item("IDArtikla"))

                            If dtMax Is Nothing Then Continue For
                            sSQL = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                                    "VALUES (" & rb & "," & RBrStavke & "," & dtOrg.Rows(i).Item("IDArtikla") & "," & _
                                    Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mNC"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mFakturna"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabat_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabatIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarza_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarzaIznos"), ",", ".") & "," & _
                                    dtMax.Rows(0)("mPDVID") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVStopa"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mAmbalaza"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMPC"), ",", ".") & _
                                    ",@EAN)"
                            SqCmd.CommandText = sSQL
                            SqCmd.Parameters.Clear()
                            SqCmd.Parameters.AddWithValue("@EAN", Convert.ToString(dtOrg.Rows(i).Item("EAN")))
                            SqCmd.ExecuteNonQuery()
                            SqCmd.Parameters.Clear()

                            SqCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                            SqCmd.ExecuteNonQuery()
                        Next i
                    End If
                    Tran.Commit()
                    Konekcija.Close()
                    Konekcija = Nothing
                    frmMedjuskladisnicaTrg.PrikaziMedjuSkl()
                    frmMedjuskladisnicaTrg.PrikaziStavke()
                    Grid(False)
                Else

                    Dim medID As Long = Convert.ToInt64(frmMedjuskladisnicaTrg.nudIDMed.Value)
                    Dim dtReturn As DataTable

                    sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla, TMP_InventuraSBrivovik.EAN, sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina " & _
                                " from TMP_InventuraSBrivovik " & _
                                " WHERE TMP_InventuraSBrivovik.MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 and TMP_InventuraSBrivovik.KalkulacijaOK = 1 " & _
                                "group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN"
                    dtOrg = SelectResult(sSQL, Nothing, True)

                    dtReturn = Nothing
                    ' Numbering continues after the highest BrStavke already on this transfer, or
                    ' starts from 1 when the transfer has no lines and MAX returns NULL.
                    dtReturn = modSmartOffice.SelectResult("select MAX(BrStavke) as RB from MedjuSklS where IDGlave=" & medID, Nothing, True)
                    If IsDBNull(dtReturn.Rows(0).Item("RB")) Then
                        RBrStavke = 0
                    Else
                        RBrStavke = dtReturn.Rows(0).Item("RB")
                    End If

                    Tran = Konekcija.BeginTransaction
                    SqCmd.Transaction = Tran
                    If dtOrg.Rows.Count > 0 Then
                        For i = 0 To dtOrg.Rows.Count - 1
                            Dim dtMax As DataTable = Nothing
                            RBrStavke = RBrStavke + 1
                            dtMax = ZadnjaKalkulacijaPodaci(frmMedjuskladisnicaTrg.cboOtpremno.SelectedValue, frmMedjuskladisnicaTrg.dtpDatum.Value, dtOrg.Rows(i).Item("IDArtikla"))
                            If dtMax Is Nothing Then Continue For
                            sSQL = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " & _
                                    "VALUES (" & medID & "," & RBrStavke & "," & dtOrg.Rows(i).Item("IDArtikla") & "," & _
                                    Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mNC"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mFakturna"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabat_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mRabatIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarza_P"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMarzaIznos"), ",", ".") & "," & _
                                    dtMax.Rows(0)("mPDVID") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVStopa"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mPDVIznos"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mAmbalaza"), ",", ".") & "," & _
                                    Replace(dtMax.Rows(0)("mMPC"), ",", ".") & _
                                    ",@EAN)"
                            SqCmd.CommandText = sSQL
                            SqCmd.Parameters.Clear()
                            SqCmd.Parameters.AddWithValue("@EAN", Convert.ToString(dtOrg.Rows(i).Item("EAN")))
                            SqCmd.ExecuteNonQuery()
                            SqCmd.Parameters.Clear()

                            SqCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                            SqCmd.ExecuteNonQuery()
                        Next i
                    End If
                    Tran.Commit()
                    Konekcija.Close()
                    Konekcija = Nothing

                    frmMedjuskladisnicaTrg.PrikaziMedjuSkl()
                    frmMedjuskladisnicaTrg.PrikaziStavke()
                    Grid(False)
                End If


            Catch ex As Exception
                poruka_radim(True, "", "")
                If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
                If Konekcija IsNot Nothing Then Konekcija.Close()
                Konekcija = Nothing
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") + vbCrLf + ex.Message, ml_string(4083, "SPREMANJE MEĐUSKLADIŠNICE IZLAZ"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            poruka_radim(True, "", "")

        ElseIf RTVrstaDokumenta = RTDokument.InventuraSBrivovik Then 'INVENTURA ULAZ

            ' lblInvTRG picks which stocktake entry form owns the document, and it also filters
            ' staged rows by their Trg flag: "1" reads Trg = 1 rows, and anything else reads Trg =
            ' 0 rows. Within each case, the till and list combos choose one of four queries, and
            ' none of them checks KalkulacijaOK.
            Try
                'TRG

                'PREMA LISTI
                If lblInvTRG.Text = ml_string(389, "1") Then
                    ' Till 0 with the first list entry selects every till above 0 and every list.
                    ' A list number chosen without a till matches that list on any till, including
                    ' till 0. The list number is inserted into the query exactly as the combo text
                    ' reads.
                    If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                        'All lists from store
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.KASA > 0  and TMP_InventuraSBrivovik.Trg = 1 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                        'Selected list from store
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.BrListe = " & cboLista.Text & _
                               " and TMP_InventuraSBrivovik.Trg = 1 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                        'All lists from checkout
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.KASA =" & cboKasa.SelectedValue & _
                               " and TMP_InventuraSBrivovik.Trg = 1 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                        'Select list from checkout
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.KASA =" & cboKasa.SelectedValue & _
                               " and TMP_InventuraSBrivovik.BrListe = " & cboLista.Text & _
                               " and TMP_InventuraSBrivovik.Trg = 1 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    End If

                Else

                    If cboKasa.SelectedValue = 0 And cboLista.SelectedIndex = 0 Then
                        'All lists from store
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.KASA > 0  and TMP_InventuraSBrivovik.Trg = 0 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    ElseIf cboKasa.SelectedValue = 0 And cboLista.SelectedIndex <> 0 Then
                        'Selected list from store
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.BrListe = " & cboLista.Text & _
                               " and TMP_InventuraSBrivovik.Trg = 0 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex = 0 Then
                        'All lists from checkout
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.KASA =" & cboKasa.SelectedValue & _
                               " and TMP_InventuraSBrivovik.Trg = 0 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    ElseIf cboKasa.SelectedValue <> 0 And cboLista.SelectedIndex <> 0 Then
                        'Select list from checkout
                        sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.RB,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " & _
                               "TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina as Kolicina" & _
                               " FROM TMP_InventuraSBrivovik INNER JOIN InventuraS ON TMP_InventuraSBrivovik.IDArtikla = InventuraS.IDartikla" & _
                               " WHERE TMP_InventuraSBrivovik.MT =" & RTMT & _
                               " and TMP_InventuraSBrivovik.KASA =" & cboKasa.SelectedValue & _
                               " and TMP_InventuraSBrivovik.BrListe = " & cboLista.Text & _
                               " and TMP_InventuraSBrivovik.Trg = 0 and InventuraS.ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue)
                        dtOrg = SelectResult(sSQL, Nothing, True)
                    End If
                End If

                ' Also begun on myConnection, so all the updates and deletes for the chosen rows
                ' commit or roll back together.
                Tran = myConnection.BeginTransaction
                SqlCmd.Transaction = Tran

                'TRG

                For i = 0 To dtOrg.Rows.Count - 1

                    ' These rows are not summed, so each staged row adds its own KolicinaZbirno ×
                    ' Kolicina. Rows of 3 × 2 and 1 × 5 for one article add 6 and then 5, 11 in
                    ' all, to the same stocktake line.
                    SqlCmd.CommandText = "UPDATE InventuraS SET " & _
                                   "KolicinaPoslije=KolicinaPoslije+" & Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & _
                                   " WHERE ID=" & IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboPriprema.SelectedValue, frmInventuraUnosUGO.cboPriprema.SelectedValue) & _
                                   " AND IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla")
                    SqlCmd.ExecuteNonQuery()

                    ' RB is part of this delete, so only the one staged row just applied is
                    ' removed, matching the row-by-row read above.
                    SqlCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & _
                                          " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & _
                                          " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & _
                                          " and RB=" & dtOrg.Rows(i).Item("RB") & _
                                          " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                    SqlCmd.ExecuteNonQuery()
                Next

                Tran.Commit()
                'TRG

                If lblInvTRG.Text = "1" Then
                    ' The form that owns the stocktake document redisplays it after the commit.
                    frmInventuraUnos.PostaviInventuru()
                Else
                    frmInventuraUnosUGO.PostaviInventuru()
                End If
                Grid(False)

            Catch ex As Exception
                poruka_radim(True, "", "")
                If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
                XtraMessageBox.Show(ml_string(4080, "Greška pri učitavanju !") & vbCrLf & ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        ElseIf RTVrstaDokumenta = 8 Then 'OTPREMNICE U RADNJI
            Dim NovaSifra As Long
            ' ZBO_Z(RTMT) supplies the Z column of a new delivery-note header.
            Dim brojac As Long = ZBO_Z(RTMT)
            Dim RBrStavke As Integer = 0
            Dim rb As Long
            Dim Rabat As Decimal = 0
            Dim dtAPR As DataTable
            ' The next delivery-note number is one past frmRacun_Virman.ZadnjaOtpremnica. It fills
            ' Broj and the last ten digits of the header ID.
            NovaSifra = frmRacun_Virman.ZadnjaOtpremnica + 1L
            Dim Konekcija As New SqlClient.SqlConnection
            Dim SqCmd As New SqlClient.SqlCommand("", Konekcija)


            ' When a partner is chosen, the customer's discount percentage comes from
            ' Adresar.Rabat. With no partner, Rabat stays 0 and no discount is applied below.
            If frmRacun_Virman.nudIDPartner.Value > 0 Then
                dtAPR = SelectResult("Select * from Adresar where ID=" & frmRacun_Virman.nudIDPartner.Value, Nothing, True)
                Rabat = dtAPR.Rows(0).Item("Rabat")
            End If

            Konekcija.ConnectionString = myConnection.ConnectionString
            Konekcija.Open()

            Try
                ' The linked-company lookup uses this form's IDPartner field, not the partner
                ' chosen in frmRacun_Virman. When it finds a row, every line is priced from cost
                ' plus that row's marza.
                Dim dtPP As DataTable = SelectResult("select * from PovezanaPoduzeca where idKupac=" & IDPartner, Nothing, True)
                ' A value of 0 means no delivery note is open, so a header is written. Any other
                ' value appends items to the note whose ID is in nudIDOtpremnice.
                If frmRacun_Virman.nudIDOtpremnice.Value = 0 Then
                    ' This query also joins Artikli, so each line can carry the article name and
                    ' unit of measure.
                    sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, " &
                               "sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina, Artikli.Naziv, Artikli.JMJ" &
                               " from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla=Artikli.ID" &
                               " WHERE TMP_InventuraSBrivovik.MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 and TMP_InventuraSBrivovik.KalkulacijaOK = 1" &
                               " group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN,Artikli.Naziv, Artikli.JMJ"
                    dtOrg = SelectResult(sSQL, Nothing, True)

                    Tran = Konekcija.BeginTransaction
                    SqCmd.Transaction = Tran
                    ' The header ID is built from the MT padded to 5 digits, the two-digit year, 9
                    ' for consignment or 8 otherwise, and the note number padded to 10.
                    rb = frmRacun_Virman.cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(frmRacun_Virman.nudGodina.Value, 3, 2).PadLeft(2, "0") & IIf(chkKonsignacija.Checked, "9", "8") & NovaSifra.ToString.PadLeft(10, "0")
                    ' Datum is stored as a date only (yyyy-MM-dd), while DatumOrg keeps the time
                    ' of saving. VPRID, BrojFakture and Auto are written as 0.
                    sSQL = "SET IDENTITY_INSERT OtpremnicaG ON; " & _
                            "INSERT INTO OtpremnicaG (ID,Godina,MT,Z,Broj,Datum,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,VPRID,BrojFakture,Auto,Napomena2)" & _
                            " VALUES (" & rb & "," & _
                            frmRacun_Virman.nudGodina.Value & "," & _
                            frmRacun_Virman.cboMT.SelectedValue & "," & _
                            brojac & "," & _
                            NovaSifra & ",'" & _
                            Format(frmRacun_Virman.dtpDatum.Value, "yyyy-MM-dd") & "'," & _
                            frmRacun_Virman.nudIDPartner.Value & ",'" & _
                           IIf(chkKonsignacija.Checked, "K", "T") & "',0,0,'" & _
                            Replace(modSmartOffice.gUserName, "'", "''") & "','" & _
                            Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & _
                            Replace(frmRacun_Virman.txtNapomena.Text, "'", "''") & "'," & _
                            "0,0,0,'" & _
                            Replace(frmRacun_Virman.txtNapomena2.Text, "'", "''") & "'); " &
                            "SET IDENTITY_INSERT OtpremnicaG OFF"
                    SqCmd.CommandText = sSQL
                    SqCmd.ExecuteNonQuery()

                    If dtOrg.Rows.Count > 0 Then

                        For i = 0 To dtOrg.Rows.Count - 1
                            Dim dtMax As DataTable = Nothing
                            RBrStavke = RBrStavke + 1
                            dtMax = ZadnjaKalkulacijaPodaci(frmRacun_Virman.cboMT.SelectedValue, frmRacun_Virman.dtpDatum.Value, dtOrg.Rows(i).Item("IDArtikla"))
                            If dtMax Is Nothing Then Continue For

                            Dim NC As Decimal = 0
                            Dim MPC As Decimal = 0
                            Dim FaktCijena As Decimal = 0
                            Dim RabatIzn As Decimal = 0
                            Dim FinNC As Decimal = 0
                            Dim IznosPDV As Decimal = 0
                            Dim Ambalaza As Decimal = 0
                            Dim PDVID As Integer = 0
                            Dim PDVStopa As Decimal = 0
                            Dim VPC As Decimal = 0

                            NC = dtMax.Rows(0)("mNC")
                            MPC = dtMax.Rows(0)("mMPC")
                            Ambalaza = dtMax.Rows(0)("mAmbalaza")
                            PDVID = dtMax.Rows(0)("mPDVID")
                            PDVStopa = dtMax.Rows(0)("mPDVStopa")
                            ' The wholesale price VPC has two sources. With a linked-company row,
                            ' it is NC raised by that row's marza percent, so NC 80 and marza 25
                            ' give 100. Otherwise it is MPC minus packaging, minus the amount
                            ' IznosPoreza returns for the tax rate of PDVID on that same base.
                            If dtPP.Rows.Count > 0 Then
                                VPC = NC * (1 + dtPP.Rows(0)("marza") / 100)
                            Else
                                VPC = MPC - Ambalaza - IznosPoreza(modSmartOffice.PDVStopa(PDVID), MPC - Ambalaza)
                            End If


                            ' Worked through with VPC 100, Rabat 10, PDVStopa 25 and NC 80:
                            ' RabatIzn is 10, FinNC is 90, IznosPDV is 22.5 and FaktCijena is 10.
                            RabatIzn = VPC * Rabat / 100
                            FinNC = VPC - RabatIzn
                            IznosPDV = (VPC - RabatIzn) * PDVStopa / 100
                            FaktCijena = FinNC - NC
                            Dim Marza As Decimal
                            ' Marza is FaktCijena as a percentage of NC, which is 12.5 in the
                            ' example above. NC = 0 gives 0 instead, because Decimal division by
                            ' zero throws.
                            If NC = 0 Then
                                Marza = 0
                            Else
                                Marza = FaktCijena / NC * 100
                            End If

                            ' FakturnaCijena receives FinNC and MarzaIznos receives FaktCijena.
                            ' The article name has its quotes doubled and is then cut to 50
                            ' characters. JMJ is stored as the name that mNazivJMJ returns.
                            sSQL = "Insert into OtpremnicaS(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ) " &
                                    "VALUES (" & rb & "," & RBrStavke & "," & dtOrg.Rows(i).Item("IDArtikla") & "," & Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & "," &
                                    Replace(NC, ",", ".") & "," &
                                    Replace(FinNC, ",", ".") & "," &
                                    Replace(Rabat, ",", ".") & "," &
                                    Replace(RabatIzn, ",", ".") & "," &
                                    Replace(Marza, ",", ".") & "," &
                                    Replace(FaktCijena, ",", ".") & "," &
                                    PDVID & "," &
                                    Replace(PDVStopa, ",", ".") & "," &
                                    Replace(IznosPDV, ",", ".") & "," &
                                    Replace(Ambalaza, ",", ".") & "," &
                                    Replace(MPC, ",", ".") & "," &
                                    Replace(VPC, ",", ".") & ",@EAN,'" &
                                    Mid(Replace(dtOrg.Rows(i).Item("Naziv"), "'", "''"), 1, 50) & "','','" & Replace(modSmartOffice.mNazivJMJ(dtOrg.Rows(i).Item("JMJ")), "'", "''") & "')"

                            SqCmd.CommandText = sSQL
                            SqCmd.Parameters.Clear()
                            SqCmd.Parameters.AddWithValue("@EAN", Convert.ToString(dtOrg.Rows(i).Item("EAN")))
                            SqCmd.ExecuteNonQuery()
                            SqCmd.Parameters.Clear()

                            SqCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                            SqCmd.ExecuteNonQuery()

                        Next i
                    End If
                    Tran.Commit()
                    Konekcija.Close()
                    Konekcija = Nothing
                    frmRacun_Virman.PostaviRacun()
                    frmRacun_Virman.PrikaziStavke()
                    Grid(False)
                Else

                    Dim pID As Long = Convert.ToInt64(frmRacun_Virman.nudIDOtpremnice.Value)
                    Dim dtReturn As DataTable

                    sSQL = " SELECT TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN, sum(TMP_InventuraSBrivovik.KolicinaZbirno*Kolicina) as Kolicina, Artikli.Naziv, Artikli.JMJ from TMP_InventuraSBrivovik inner join Artikli on TMP_InventuraSBrivovik.IDArtikla=Artikli.ID WHERE TMP_InventuraSBrivovik.MT = " & RTMT & " and TMP_InventuraSBrivovik.KASA = 0 and TMP_InventuraSBrivovik.KalkulacijaOK = 1 group by TMP_InventuraSBrivovik.MT,TMP_InventuraSBrivovik.KASA,TMP_InventuraSBrivovik.BrListe,TMP_InventuraSBrivovik.IDArtikla,TMP_InventuraSBrivovik.EAN,Artikli.Naziv, Artikli.JMJ"
                    dtOrg = SelectResult(sSQL, Nothing, True)

                    dtReturn = Nothing
                    ' Delivery-note lines are matched on OtpremnicaS.ID, where the other document
                    ' types use IDGlave. Numbering continues after the highest BrStavke, or starts
                    ' from 1 when MAX returns NULL.
                    dtReturn = SelectResult("select MAX(BrStavke) as RB from OtpremnicaS where ID=" & pID, Nothing, True)
                    If IsDBNull(dtReturn.Rows(0).Item("RB")) Then
                        RBrStavke = 0
                    Else
                        RBrStavke = dtReturn.Rows(0).Item("RB")
                    End If

                    Tran = Konekcija.BeginTransaction
                    SqCmd.Transaction = Tran

                    If dtOrg.Rows.Count > 0 Then
                        For i = 0 To dtOrg.Rows.Count - 1
                            Dim dtMax As DataTable = Nothing
                            RBrStavke = RBrStavke + 1
                            dtMax = ZadnjaKalkulacijaPodaci(frmRacun_Virman.cboMT.SelectedValue, frmRacun_Virman.dtpDatum.Value, dtOrg.Rows(i).Item("IDArtikla"))
                            If dtMax Is Nothing Then Continue For
                            Dim NC As Decimal = 0
                            Dim MPC As Decimal = 0
                            Dim FaktCijena As Decimal = 0
                            Dim RabatIzn As Decimal = 0
                            Dim FinNC As Decimal = 0
                            Dim IznosPDV As Decimal = 0
                            Dim Marza As Decimal = 0
                            Dim Ambalaza As Decimal = 0
                            Dim PDVID As Integer = 0
                            Dim PDVStopa As Decimal = 0
                            Dim VPC As Decimal = 0

                            NC = dtMax.Rows(0)("mNC")
                            MPC = dtMax.Rows(0)("mMPC")
                            Ambalaza = dtMax.Rows(0)("mAmbalaza")
                            PDVID = dtMax.Rows(0)("mPDVID")
                            PDVStopa = dtMax.Rows(0)("mPDVStopa")
                            ' Pricing, discount and margin are worked out exactly as for a new
                            ' note.
                            If dtPP.Rows.Count > 0 Then
                                VPC = NC * (1 + dtPP.Rows(0)("marza") / 100)
                            Else
                                VPC = MPC - Ambalaza - IznosPoreza(modSmartOffice.PDVStopa(PDVID), MPC - Ambalaza)
                            End If

                            RabatIzn = VPC * Rabat / 100
                            FinNC = VPC - RabatIzn
                            IznosPDV = (VPC - RabatIzn) * PDVStopa / 100
                            FaktCijena = FinNC - NC
                            If NC = 0 Then
                                Marza = 0
                            Else
                                Marza = FaktCijena / NC * 100
                            End If

                            sSQL = "Insert into OtpremnicaS(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ) " &
                                    "VALUES (" & pID & "," & RBrStavke & "," & dtOrg.Rows(i).Item("IDArtikla") & "," & Replace(dtOrg.Rows(i).Item("Kolicina"), ",", ".") & "," &
                                    Replace(NC, ",", ".") & "," &
                                    Replace(FinNC, ",", ".") & "," &
                                    Replace(Rabat, ",", ".") & "," &
                                    Replace(RabatIzn, ",", ".") & "," &
                                    Replace(Marza, ",", ".") & "," &
                                    Replace(FaktCijena, ",", ".") & "," &
                                    PDVID & "," &
                                    Replace(PDVStopa, ",", ".") & "," &
                                    Replace(IznosPDV, ",", ".") & "," &
                                    Replace(Ambalaza, ",", ".") & "," &
                                    Replace(MPC, ",", ".") & "," &
                                    Replace(VPC, ",", ".") & ",@EAN,'" &
                                    Mid(Replace(dtOrg.Rows(i).Item("Naziv"), "'", "''"), 1, 50) & "','','" & Replace(modSmartOffice.mNazivJMJ(dtOrg.Rows(i).Item("JMJ")), "'", "''") & "')"

                            SqCmd.CommandText = sSQL
                            SqCmd.Parameters.Clear()
                            SqCmd.Parameters.AddWithValue("@EAN", Convert.ToString(dtOrg.Rows(i).Item("EAN")))
                            SqCmd.ExecuteNonQuery()
                            SqCmd.Parameters.Clear()

                            SqCmd.CommandText = "DELETE from TMP_InventuraSBrivovik where MT=" & RTMT & " and IDArtikla=" & dtOrg.Rows(i).Item("IDArtikla") & " and Kasa=" & dtOrg.Rows(i).Item("Kasa") & " and BrListe=" & dtOrg.Rows(i).Item("BrListe")
                            SqCmd.ExecuteNonQuery()
                        Next i
                    End If
                    Tran.Commit()
                    Konekcija.Close()
                    Konekcija = Nothing
                    frmRacun_Virman.PostaviRacun()
                    frmRacun_Virman.PrikaziStavke()
                    Grid(False)
                End If


            Catch ex As Exception
                poruka_radim(True, "", "")
                If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
                ' Closes the separate connection only when the success path has not already closed
                ' it and set it to Nothing.
                If Konekcija IsNot Nothing Then Konekcija.Close()
                Konekcija = Nothing
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") + vbCrLf + ex.Message, ml_string(4084, "SPREMANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            poruka_radim(True, "", "")

        End If

        ' This last call with True covers every branch. That includes the till stocktake branch,
        ' which has no call of its own after its Try, and any document type that matches no
        ' branch.
        poruka_radim(True, "", "")


    End Sub
End Class
