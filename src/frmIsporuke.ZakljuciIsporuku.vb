' Concludes a delivery by copying its concluded dispatch notes into a linked company's remote
' database as a foreign-currency calculation and a goods receipt. ZakljuciIsporuku first checks
' the local data through SelectResult. It then opens the remote database on the primary server or
' the fallback one and confirms that the IDDB in its Config table matches the local record.
' Header, cost and item rows are written inside one remote transaction, and
' Spremi_Isporuke_Kreirani_Dokumenti runs only after that transaction commits.
' KopirajKalkulacijuUDrugeDrzave then runs for each active remote MT, and KreirajMSI runs last;
' both use the already open connection after the commit.
Imports DevExpress.XtraEditors

Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every stage succeeds. Each failure after a connection attempt closes
    ''' cnt1 and cnt2 and returns False, and most failures show a message first. The early
    ''' validation exits return before anything is opened.
    ''' </summary>
    Private Function ZakljuciIsporuku() As Boolean
        Dim dtOtpr As DataTable = Nothing
        Dim dtOtpr_Drugo As DataTable = Nothing
        Dim dtpovpar As DataTable = Nothing
        Dim iddb As String = ""
        Dim DatumDok As Date
        Dim DatumIsporuke As Date
        Dim Godina As Integer
        Dim BrojIsporuke As Integer
        Dim GodinaIsporuke As Integer
        Dim IDDok As Long = 0
        Dim BrojDok As Long = 0
        Dim CentralnoMTIsporuke As Long = 0
        Dim OpisDok As String
        Dim SQL As String = ""
        Dim UserOpis_Drugo As String = ""
        Dim Svi_SmartDB_Ok As Boolean = False
        Dim SmartMoneyTip As Integer = 1
        ' Only one of cnt1 and cnt2 is ever opened. cnt2 is tried only when cnt1 fails, and
        ' SmartMoneyTip records which one is in use.
        Dim cnt1 As New SqlClient.SqlConnection
        Dim cnt2 As New SqlClient.SqlConnection
        Dim cmd1 As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim tran1 As SqlClient.SqlTransaction = Nothing
        Dim VrstaDok As Integer
        ' IDIsporuke is passed to the helper calls. The two validation queries below read
        ' nudID.Value directly.
        Dim IDIsporuke As Long = CLng(nudID.Value)
        'definiramo connection stringove
        Dim cntstring As String = ""
        Dim cntstring2 As String = ""
        Dim dtIznos As DataTable
        Dim dtArtikli_Drugo As DataTable
        Dim PDVIDTest As DataTable
        Dim MPCFDrugo As DataTable
        Dim Iznos2 As Decimal
        Dim Iznos3 As Decimal
        Dim Iznos6 As Decimal
        Dim Iznos8 As Decimal
        Dim Iznos9 As Decimal
        Dim Iznos10 As Decimal
        Dim Iznos12 As Decimal
        Dim Iznos13 As Decimal
        Dim PDVStopa9 As Decimal
        Dim PDVID9 As Integer
        Dim Marza As Decimal
        Dim MarzaIznos As Decimal
        Dim IznosKNStavka As Decimal
        Dim CK_Manje_NC As Decimal
        Dim Stavka11 As Decimal
        '------------------------------

        Dim iddob As Long = 0
        Dim iddrzave As Integer = 0
        Dim idkupac As Long = 0
        Dim zav_tr As Decimal = 0
        Dim tecaj As Decimal = 0
        Dim iznosrn As Decimal
        Dim DatumVrijemeZaklj As Date
        Dim idkupacdob As Long


        Try

            ' All rows join the same Isporuke record, so the delivery fields later read from row 0
            ' are the same on every row. PartnerID and CentralnoMTIsporuke, however, are taken
            ' from the first dispatch note only.
            dtOtpr = SelectResult(" Select OtpremnicaG.ID,OtpremnicaG.PartnerID,OtpremnicaG.CentralnoMTIsporuke,OtpremnicaG.MTIsporuke,Drzave.ID as IDDrzave, Isporuke.ZavisniTrosak,Isporuke.TecajHRK,Isporuke.Datum,Isporuke.Broj,Isporuke.Godina,Isporuke.Opis from OtpremnicaG inner join Isporuke on Isporuke.ID=OtpremnicaG.IDIsporuke inner join Drzave on Drzave.ID=Isporuke.IDDrzave where OtpremnicaG.IDIsporuke=" & nudID.Value & " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0", Nothing, True)

            ' At least one concluded, non-cancelled dispatch note is required. The code below
            ' reads row 0 without further checks.
            If dtOtpr.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4215, "NE POSTOJE OTPREMNICE ZA ODABRANU ISPORUKU"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Any dispatch note of this delivery with Zakljuceno=0 blocks the conclusion, whatever
            ' its Storno value.
            dtOtpr_Drugo = SelectResult(" Select * from OtpremnicaG where OtpremnicaG.IDIsporuke=" & nudID.Value & " and OtpremnicaG.Zakljuceno=0", Nothing, True)

            If dtOtpr_Drugo.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(4217, "POSTOJE NEZAKLJUČENE OTPREMNICE ZA ODABRANU ISPORUKU"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' ispisem id otpremnice
            For i As Integer = 0 To dtOtpr.Rows.Count - 1

                ' Builds a comma-led list of the header IDs. For example, IDs 5 and 7 give ",5,7",
                ' and the Mid call below strips the first comma to leave "5,7". That list feeds
                ' the IN clauses and KreirajMSI.
                UserOpis_Drugo = UserOpis_Drugo & "," & dtOtpr.Rows(i)("ID")

            Next

            UserOpis_Drugo = Mid(UserOpis_Drugo, 2)
            iddrzave = dtOtpr.Rows(0)("IDDrzave")
            iddob = dtOtpr.Rows(0)("PartnerID")
            CentralnoMTIsporuke = dtOtpr.Rows(0)("CentralnoMTIsporuke")
            tecaj = dtOtpr.Rows(0)("TecajHRK")
            zav_tr = dtOtpr.Rows(0)("ZavisniTrosak")
            DatumIsporuke = dtOtpr.Rows(0)("Datum")
            BrojIsporuke = dtOtpr.Rows(0)("Broj")
            GodinaIsporuke = dtOtpr.Rows(0)("Godina")
            OpisDok = dtOtpr.Rows(0)("Opis")

            ' A zero rate is rejected here because later item amounts are divided by tecaj.
            If tecaj = 0 Then
                XtraMessageBox.Show(ml_string(4218, "NA DOKUMENTU ISPORUKE DEFINIRAJTE TEČAJ"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            'pristupni podaci iz povezanih poduzeca
            Try
                ' The linked-company row is found by the dispatch partner, and only its first row
                ' is used. iddobavljac becomes the supplier on the remote documents, and id is
                ' passed to the numbering and MSI calls.
                dtpovpar = SelectResult("Select * from PovezanaPoduzeca where idkupac=" & iddob, Nothing, True)

                If dtpovpar.Rows.Count = 0 Then
                    XtraMessageBox.Show(ml_string(4219, "NE POSTOJE PODACI POVEZANIH PODUZEĆA"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                iddb = dtpovpar.Rows(0)("IDDB")
                idkupac = dtpovpar.Rows(0)("iddobavljac")
                idkupacdob = dtpovpar.Rows(0)("id")
                ' Port 0 leaves the port out. Any other value is appended after a comma, so port
                ' 1433 gives "Server,1433". The second string differs only in Server2 and Port2,
                ' and both strings share the same catalog and credentials.
                cntstring = "Data Source=" & dtpovpar.Rows(0)("Server") & IIf(dtpovpar.Rows(0)("Port") = 0, "", "," & dtpovpar.Rows(0)("Port")) & ";Initial Catalog=" & dtpovpar.Rows(0)("Baza") & ";Persist Security Info=True;User ID=" & dtpovpar.Rows(0)("KorisnickoIme") & ";Password=" & dtpovpar.Rows(0)("Lozinka") & ";Connect Timeout=10"
                cntstring2 = "Data Source=" & dtpovpar.Rows(0)("Server2") & IIf(dtpovpar.Rows(0)("Port2") = 0, "", "," & dtpovpar.Rows(0)("Port2")) & ";Initial Catalog=" & dtpovpar.Rows(0)("Baza") & ";Persist Security Info=True;User ID=" & dtpovpar.Rows(0)("KorisnickoIme") & ";Password=" & dtpovpar.Rows(0)("Lozinka") & ";Connect Timeout=10"
                cnt1.ConnectionString = cntstring
                poruka_radim(False, ml_string(4220, "PRIČEKAJTE, SPAJAM SE NA UDALJENU LOKACIJU ..."), "")
                ' Lets the wait message paint before QuickOpen blocks for up to its timeout.
                Application.DoEvents()
                If clsTrySQLConnect.QuickOpen(cnt1, 5) Then ' Prilikom otvaranja connectiona provjerava se dostupnost servera
                    Svi_SmartDB_Ok = True
                    SmartMoneyTip = 1
                    cmd1 = New SqlClient.SqlCommand("", cnt1)
                Else
                    If cnt1.State = ConnectionState.Open Then cnt1.Close()
                    cnt2.ConnectionString = cntstring2
                    If clsTrySQLConnect.QuickOpen(cnt2, 5) Then
                        Svi_SmartDB_Ok = True
                        SmartMoneyTip = 2
                        cmd1 = New SqlClient.SqlCommand("", cnt2)
                    End If

                End If

                ' Prilikom otvaranja connectiona provjerava se da li su povezani na istu mrezu

                If Svi_SmartDB_Ok Then
                    ' cmd1 is already bound to whichever connection opened, so this reads Config
                    ' from the remote database.
                    cmd1.CommandText = "Select IDDB from Config"
                    Dim dtIDDB As New DataTable
                    Dim drIDDB As SqlClient.SqlDataReader
                    drIDDB = cmd1.ExecuteReader
                    dtIDDB.Load(drIDDB)
                    drIDDB.Close()
                    drIDDB = Nothing
                    If dtIDDB.Rows.Count > 0 Then

                        ' Guards against connecting to a database that is reachable but is not the
                        ' linked company recorded locally. The wait message is cleared before the
                        ' warning.
                        If dtIDDB.Rows(0)("iddb") <> iddb Then
                            poruka_radim(True, "", "")
                            If cnt1.State = ConnectionState.Open Then cnt1.Close()
                            If cnt2.State = ConnectionState.Open Then cnt2.Close()
                            XtraMessageBox.Show(ml_string(4221, "IDDB UDALJENE LOKACIJE NE ODGOVARA IDDB POVEZANIH PODUZEĆA"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        End If
                        poruka_radim(True, "", "")
                    Else
                        poruka_radim(True, "", "")
                        If cnt1.State = ConnectionState.Open Then cnt1.Close()
                        If cnt2.State = ConnectionState.Open Then cnt2.Close()
                        XtraMessageBox.Show(ml_string(4222, "NEMA PODATAKA U Config tablici"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Else
                    ' Neither server could be opened. The Close calls are guards, since QuickOpen
                    ' may leave a connection in any state.
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(4223, "GREŠKA PRI KONEKCIJI NA UDALJENU LOKACIJU"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    If cnt1.State = ConnectionState.Open Then cnt1.Close()
                    If cnt2.State = ConnectionState.Open Then cnt2.Close()
                    Return False
                End If

            Catch ex As Exception
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(4223, "GREŠKA PRI KONEKCIJI NA UDALJENU LOKACIJU") & vbCrLf & vbCrLf & ex.Message, ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If cnt1.State = ConnectionState.Open Then cnt1.Close()
                If cnt2.State = ConnectionState.Open Then cnt2.Close()
                Return False
            End Try

            'insert dokumenata za svaku drzavu
            'DEVIZNE KALKULACIJE
            Try
                VrstaDok = 1
                ' If FindDatum returns the sentinel date compared below, the method closes both
                ' connections and stops silently with no message.
                DatumDok = My.Forms.frmFindDatum.FindDatum(DatumIsporuke)
                If DatumDok = DateSerial(1900, 1, 1) Then
                    If cnt1.State = ConnectionState.Open Then cnt1.Close()
                    If cnt2.State = ConnectionState.Open Then cnt2.Close()
                    Return False
                End If

                poruka_radim(False, ml_string(4224, "KREIRAM DEVIZNU PRIMKU NA UDALJENOJ LOKACIJI"), "")
                Application.DoEvents()
                Godina = DatumDok.Year
                ' The document number is drawn per linked-company id, MT and year of the chosen
                ' date, not the delivery date.
                BrojDok = PrikaziBrojDok(idkupacdob, CentralnoMTIsporuke, Godina)
                ' Joins the date's text form with the current clock time and parses the result
                ' back. The conclusion timestamp therefore keeps the chosen day with the time of
                ' execution.
                DatumVrijemeZaklj = CDate(DatumDok & " " & Format(Now, "HH:mm:ss"))
                ' Builds an 18-digit ID: MT padded to 5 digits, the last two digits of the year,
                ' the document type, then the number padded to 10 digits. For example, MT 12, a
                ' year ending in 31, type 1 and number 45 give "000123110000000045", which becomes
                ' 123110000000045. KalkulacijeG, PrimkeG and all item rows use this ID.
                IDDok = CLng(CentralnoMTIsporuke.ToString.PadLeft(5, "0"c) & Mid(Godina, 3, 2).PadLeft(2, "0"c) & VrstaDok & BrojDok.ToString.PadLeft(10, "0"c))

                ' Totals quantity times VPC over every line of the listed notes, and ISNULL yields
                ' 0 when there are none. The total is stored as IznosRn and later divided by
                ' nudTecaj to form the cost-spreading base.
                dtIznos = SelectResult("Select isnull(SUM(kolicina*VPC),0) as Iznos from OtpremnicaS where ID in (" & UserOpis_Drugo & ")", Nothing, True)
                iznosrn = dtIznos.Rows(0)("Iznos")

                ' The transaction must belong to the connection cmd1 was created on, so
                ' SmartMoneyTip chooses between them. Everything up to the Commit runs in this
                ' transaction.
                If SmartMoneyTip = 1 Then
                    tran1 = cnt1.BeginTransaction
                Else
                    tran1 = cnt2.BeginTransaction
                End If
                cmd1.Transaction = tran1

                ' IDENTITY_INSERT is switched on only for this statement so that the precomputed
                ' IDDok can be stored as the key. The rate is stored inverted and rounded to 9
                ' places; for example, nudTecaj 7.5 gives 0.133333333. Replace swaps a comma
                ' decimal separator for a point in numeric literals.
                SQL = "SET IDENTITY_INSERT KalkulacijeG ON ; INSERT INTO KalkulacijeG (ID,MT,Godina,Broj,Datum,Dobavljac,VrijediOd,Napomena,Zakljuceno,Storno,UserOrg,DatumOrg,UserZaklj,DatumZaklj,ExportZaklj,ExportStorno,Aktivna,UserAktiviranja,DatumAktiviranja,Valuta,Tecaj,IznosRn,VrijediDo,DeviznaKalk,RealDatumZaklj,SmartCommStatus) VALUES (" & _
                    IDDok & "," & CentralnoMTIsporuke & "," & Godina & "," & BrojDok & ",'" & Format(DatumDok, "yyyy-MM-dd") & "'," & idkupac & ",'" & Format(DatumDok, "yyyy-MM-dd") & "','" & _
                    Replace(BrojIsporuke & "/" & GodinaIsporuke & ", Datum isporuke: " & Format(DatumIsporuke, "dd.MM.yyyy") & ", " & OpisDok, "'", "''") & _
                    "',1,0,'" & Replace(gUserName, "'", "''") & "','" & Format(Now, "yyyy-MM-dd") & "','" & Replace(gUserName, "'", "''") & "','" & Format(DatumVrijemeZaklj, "yyyy-MM-dd HH:mm:ss") & _
                    "',0,0,1,'" & Replace(gUserName, "'", "''") & "','" & Format(Now, "yyyy-MM-dd") & "','HRK'," & Replace(Math.Round(1 / nudTecaj.Value, 9), ",", ".") & "," & Replace(iznosrn, ",", ".") & _
                    ",'" & Format(DatumDok, "yyyy-MM-dd") & "',1,'" & Format(DatumVrijemeZaklj, "yyyy-MM-dd HH:mm:ss") & "',1); SET IDENTITY_INSERT KalkulacijeG OFF"
                cmd1.CommandText = SQL
                cmd1.ExecuteNonQuery()

                ' The receipt header reuses IDDok, the number and the note text, which links it
                ' one to one with the calculation header written above.
                SQL = "SET IDENTITY_INSERT PrimkeG ON ;INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,UserZaklj,DatumZaklj,RealDatumZaklj,SmartCommStatus)  VALUES (" & _
                    IDDok & "," & CentralnoMTIsporuke & "," & Godina & "," & BrojDok & ",'" & Format(DatumDok, "yyyy-MM-dd") & "'," & idkupac & ",'" & _
                    Replace(BrojIsporuke & "/" & GodinaIsporuke & ", Datum isporuke: " & Format(DatumIsporuke, "dd.MM.yyyy") & ", " & OpisDok, "'", "''") & _
                    "',1,0,'T','" & Replace(gUserName, "'", "''") & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',0,0,0,'" & Replace(gUserName, "'", "''") & "','" & Format(DatumVrijemeZaklj, "yyyy-MM-dd HH:mm:ss") & _
                    "','" & Format(DatumVrijemeZaklj, "yyyy-MM-dd HH:mm:ss") & "',2); SET IDENTITY_INSERT PrimkeG OFF "
                cmd1.CommandText = SQL
                cmd1.ExecuteNonQuery()

            Catch ex As Exception

                poruka_radim(True, "", "")
                ' ROLLBACK TRANSACTION
                If tran1 IsNot Nothing Then tran1.Rollback()
                If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
                XtraMessageBox.Show(ml_string(4225, "GREŠKA PRI SPREMANJU GLAVE DEVIZNE KALKULACIJE U DRUGU DRŽAVU") & vbCrLf & vbCrLf & ex.Message, ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try

            Try

                ' Writes one cost line: IznosKn holds zav_tr, and IznosValuta holds zav_tr
                ' multiplied by tecaj.
                SQL = "INSERT INTO KalkulacijeT (ID,RB,NazivTroska,IznosKn,IznosValuta,PDVID,StopaPDV,IznosPDV) values(" & IDDok & ",1,'TROŠKOVI'," & Replace(zav_tr, ",", ".") & "," & Replace(zav_tr * tecaj, ",", ".") & ",0,0,0)"
                cmd1.CommandText = SQL
                cmd1.ExecuteNonQuery()

            Catch ex As Exception
                poruka_radim(True, "", "")
                ' ROLLBACK TRANSACTION
                tran1.Rollback()
                If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
                XtraMessageBox.Show(ml_string(4226, "GREŠKA PRI SPREMANJU TROŠKOVA DEVIZNE KALKULACIJE U DRUGU DRŽAVU") & vbCrLf & vbCrLf & ex.Message, ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try

            Try
                ' tu definiram artikle koje treba spremiti na stavke

                dtArtikli_Drugo = SelectResult(" Select IDArtikla,SUM(Kolicina) as Kolicina,max(Rabat) Rabat,sum(RabatIznos) RabatIznos,sum(Ambalaza) Ambalaza,max(VPC) VPC,max(EAN) EAN,max(JMJ) JMJ " & _
                " from OtpremnicaS where ID in (" & UserOpis_Drugo & ") group by IDArtikla  order by IDArtikla", Nothing, True)

                ' Each per-item amount is reset so that no value from the previous article carries
                ' over. The loop index plus one becomes the item number in both detail tables.
                For j As Integer = 0 To dtArtikli_Drugo.Rows.Count - 1
                    Iznos3 = 0
                    Iznos6 = 0
                    Iznos2 = 0
                    Iznos12 = 0
                    Iznos13 = 0
                    Marza = 0
                    Iznos8 = 0
                    PDVID9 = 0
                    PDVStopa9 = 0
                    MarzaIznos = 0
                    Iznos10 = 0
                    Iznos9 = 0
                    IznosKNStavka = 0
                    CK_Manje_NC = 0
                    Stavka11 = 0
                    ' Reads the VAT id and rate defined for this article in the delivery's
                    ' country. Like the MPC query, this runs locally through SelectResult, not on
                    ' cmd1.
                    PDVIDTest = SelectResult(" Select PoreziPDV_Drzave.PDVID,PoreziPDV_Drzave.Stopa from PoreziPDV_Drzave inner join Artikli_Drzave on PoreziPDV_Drzave.IDDrzave=Artikli_Drzave.IDDrzave and PoreziPDV_Drzave.PDVID=Artikli_Drzave.PDVID where Artikli_Drzave.IDArtikla=" & dtArtikli_Drugo.Rows(j)("IDArtikla") & " and Artikli_Drzave.IDDrzave=" & iddrzave, Nothing, True)

                    If PDVIDTest.Rows.Count = 0 Then
                        poruka_radim(True, "", "")
                        ' ROLLBACK TRANSACTION
                        tran1.Rollback()

                        If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                        If cnt2.State <> ConnectionState.Closed Then cnt2.Close()

                        XtraMessageBox.Show(ml_string(4227, "ZA IDArtikla: ") & dtArtikli_Drugo.Rows(j)("IDArtikla") & ml_string(4228, " NIJE DEFINIRAN POREZ ZA DRUGE DRZAVE"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If

                    ' Takes the MPC for the delivery country from the most recent concluded,
                    ' non-cancelled calculation in a central MT that contains this article.
                    MPCFDrugo = SelectResult(" Select MPC from KalkulacijeS_Drzave where KalkulacijeS_Drzave.ID in (Select TOP 1 KalkulacijeG.ID from KalkulacijeG inner join KalkulacijeS on Kalkulacijeg.ID=KalkulacijeS.ID inner join MT on Kalkulacijeg.MT=MT.MT where KalkulacijeS.IDArtikla=" & dtArtikli_Drugo.Rows(j)("IDArtikla") & " and mt.Centrala =1" & " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0" & " order by KalkulacijeG.Datum desc)" & " and KalkulacijeS_Drzave.IDDrzave=" & iddrzave & " AND KalkulacijeS_Drzave.IDArtikla=" & dtArtikli_Drugo.Rows(j)("IDArtikla"), Nothing, True)
                    If MPCFDrugo.Rows.Count = 0 Then
                        poruka_radim(True, "", "")
                        ' ROLLBACK TRANSACTION
                        tran1.Rollback()

                        If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                        If cnt2.State <> ConnectionState.Closed Then cnt2.Close()

                        XtraMessageBox.Show(ml_string(4227, "ZA IDArtikla: ") & dtArtikli_Drugo.Rows(j)("IDArtikla") & ml_string(4229, " NIJE DEFINIRANA MPC ZA DRUGE DRZAVE"), ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If

                    IznosKNStavka = zav_tr
                    ' The remote value of the delivery. For example, iznosrn 1000 with nudTecaj 2
                    ' gives 500. If this is 0, the division in Stavka11 raises an exception, and
                    ' the Catch below rolls back.
                    CK_Manje_NC = Math.Round(iznosrn / nudTecaj.Value, 9)
                    Iznos2 = dtArtikli_Drugo.Rows(j)("VPC") / tecaj
                    Iznos12 = dtArtikli_Drugo.Rows(j)("Rabat")
                    Iznos13 = dtArtikli_Drugo.Rows(j)("RabatIznos") / tecaj
                    Iznos9 = MPCFDrugo.Rows(0)("MPC")
                    PDVStopa9 = PDVIDTest.Rows(0)("Stopa")
                    PDVID9 = PDVIDTest.Rows(0)("PDVID")
                    ' The VAT part of MPC. For example, MPC 120 at a 20 rate gives 120 - 100 = 20,
                    ' which is written as the VAT amount.
                    MarzaIznos = Iznos9 - (Iznos9 / (1 + (PDVStopa9 / 100)))
                    Iznos10 = dtArtikli_Drugo.Rows(j)("Ambalaza") / tecaj
                    ' Spreads the dependent cost in proportion to the item's net price. Example:
                    ' VPC 100 and tecaj 2 give Iznos2 = 50, a rebate amount of 10 gives Iznos13 =
                    ' 5, and zav_tr 50 over base 500 gives 50 × 45 / 500 = 4.5. NC (Iznos3) is
                    ' then 49.5, and Iznos6 is 99.
                    Stavka11 = ((IznosKNStavka * (Iznos2 - Iznos13)) / CK_Manje_NC)
                    Iznos3 = (Iznos2 - Iznos13) + Stavka11
                    Iznos6 = Iznos3 * tecaj
                    ' The margin is MPC net of packaging and VAT, minus NC. Continuing the example
                    ' with no packaging: 120 / 1.2 - 49.5 = 50.5, giving a margin rate of about
                    ' 102.02. An NC of 0 makes the rate division throw an exception, which leads
                    ' to a rollback.
                    Iznos8 = ((Iznos9 - Iznos10) / (1 + (PDVStopa9 / 100))) - Iznos3
                    Marza = (Iznos8 / Iznos3) * 100
                    SQL = "INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) VALUES (" & IDDok & "," & j + 1 & "," & dtArtikli_Drugo.Rows(j)("IDArtikla") & "," & Replace(dtArtikli_Drugo.Rows(j)("Kolicina"), ",", ".") & "," & Replace(Iznos3, ",", ".") & "," & Replace(Iznos2, ",", ".") & "," & Replace(Iznos12, ",", ".") & "," & Replace(Iznos13, ",", ".") & "," & Replace(Marza, ",", ".") & "," & Replace(Iznos8, ",", ".") & "," & PDVID9 & "," & Replace(PDVStopa9, ",", ".") & "," & Replace(MarzaIznos, ",", ".") & "," & Replace(Iznos10, ",", ".") & "," & Replace(Iznos9, ",", ".") & ",'" & Replace(dtArtikli_Drugo.Rows(j)("EAN") & "", "'", "''") & "')"
                    cmd1.CommandText = SQL
                    cmd1.ExecuteNonQuery()

                    ' Mirrors the PrimkeS row in the calculation items. RbtOsnovni_Valuta is VPC
                    ' times Rabat / 100, ZavisniTrosak holds the spread cost Stavka11, and
                    ' NC_Valuta holds Iznos6.
                    SQL = "INSERT INTO KalkulacijeS (ID, RB, IDArtikla,  FakturnaCijena, RbtOsnovni_P, RbtOsnovni_KN, UkupniRabat_P, UkupniRabat_KN, RbtZbroj, NC, Marza_P, Marza_KN, PDV_ID, PDV_P, PDV_KN, Ambalaza, MPC, FakturnaCijena_Valuta, RbtOsnovni_Valuta, Carina_P, Carina_KN, Trosarina_P, Trosarina_KN, ZavisniTrosak,NC_Valuta) VALUES(" & IDDok & "," & j + 1 & "," & dtArtikli_Drugo.Rows(j)("IDArtikla") & "," & Replace(Iznos2, ",", ".") & "," & Replace(Iznos12, ",", ".") & "," & Replace(Iznos13, ",", ".") & "," & Replace(Iznos12, ",", ".") & "," & Replace(Iznos13, ",", ".") & ",1," & Replace(Iznos3, ",", ".") & "," & Replace(Marza, ",", ".") & "," & Replace(Iznos8, ",", ".") & "," & PDVID9 & ", " & Replace(PDVStopa9, ",", ".") & "," & Replace(MarzaIznos, ",", ".") & "," & Replace(Iznos10, ",", ".") & "," & Replace(Iznos9, ",", ".") & "," & Replace(dtArtikli_Drugo.Rows(j)("VPC"), ",", ".") & "," & Replace(dtArtikli_Drugo.Rows(j)("VPC") * Iznos12 / 100, ",", ".") & ",0,0,0,0," & Replace(Stavka11, ",", ".") & "," & Replace(Iznos6, ",", ".") & ")"
                    cmd1.CommandText = SQL
                    cmd1.ExecuteNonQuery()
                Next
                poruka_radim(True, "", "")
                ' COMMIT TRANSACTION
                tran1.Commit()
                ' Clearing tran1 after the commit keeps the outer Catch from calling Rollback on a
                ' transaction that has already finished.
                tran1 = Nothing
                'azuriraj metapodatak
                Spremi_Isporuke_Kreirani_Dokumenti(IDIsporuke, CentralnoMTIsporuke, "DKAL", IDDok)

            Catch ex As Exception
                poruka_radim(True, "", "")
                ' ROLLBACK TRANSACTION
                If tran1 IsNot Nothing Then tran1.Rollback()
                If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                If cnt2.State <> ConnectionState.Closed Then cnt2.Close()

                XtraMessageBox.Show(ml_string(4226, "GREŠKA PRI SPREMANJU TROŠKOVA DEVIZNE KALKULACIJE U DRUGU DRŽAVU") & vbCrLf & vbCrLf & ex.Message, ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try

            ''''''''''''KALKULACIJE U DRUGIM PROSTORIMA U CENTRALI'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'ovdje updejtaj KalkulacijeG ako imaju ulaz u centrali za tu mt
            'a da se primjeni i broj u brojcanicima

            Try
                ' Lists the active MTs from the remote database through cmd1. The copy step runs
                ' once for each, and the first failure stops the rest. Work committed earlier
                ' stays in place.
                cmd1.CommandText = "Select MT from MT where Aktivan=1 order by MT"
                Dim dtDrMT As New DataTable
                Dim drDrMT As SqlClient.SqlDataReader
                drDrMT = cmd1.ExecuteReader
                dtDrMT.Load(drDrMT)
                drDrMT.Close()
                drDrMT = Nothing
                If dtDrMT.Rows.Count > 0 Then
                    For i As Integer = 0 To dtDrMT.Rows.Count - 1
                        'dohvati dali postoji ista mt u centrali i subotici
                        If KopirajKalkulacijuUDrugeDrzave(IDDok, DatumDok.Year, dtDrMT.Rows(i)("MT"), idkupac, If(SmartMoneyTip = 1, cnt1, cnt2), IDIsporuke) = False Then
                            poruka_radim(True, "", "")
                            If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                            If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
                            Return False
                        End If
                    Next
                End If
            Catch ex As Exception
                poruka_radim(True, "", "")
                If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
                Return False
            End Try

            Try
                ' Receives the same open connection and dispatch-note list, together with the rate
                ' and totals used above.
                If KreirajMSI(CentralnoMTIsporuke, DatumDok, If(SmartMoneyTip = 1, cnt1, cnt2), UserOpis_Drugo, iddrzave, zav_tr, tecaj, iznosrn, idkupacdob, IDIsporuke) = False Then
                    poruka_radim(True, "", "")
                    If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                    If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
                    Return False
                End If

            Catch ex As Exception
                poruka_radim(True, "", "")
                If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
                If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
                Return False
            End Try

            ' Success path: closes whichever connection was opened before returning True.
            If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
            If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
            Return True

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' tran1 is non-null here only if an exception escaped while the transaction was still
            ' open.
            If tran1 IsNot Nothing Then tran1.Rollback()
            If cnt1.State <> ConnectionState.Closed Then cnt1.Close()
            If cnt2.State <> ConnectionState.Closed Then cnt2.Close()
            XtraMessageBox.Show(ml_string(4230, "GREŠKA PRI ZAKLJUČENJU ISPORUKE") & vbCrLf & vbCrLf & ex.Message, ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try

    End Function

End Class
