' Closes or cancels (storno) an inter-warehouse transfer document in one function. It reads the
' header, checks the fiscal-day value for the active location and builds the closing timestamp.
' For trade documents on the receiving side, it requires a last retail price for every article and
' stops with a list dialog if any article lacks one. Where the transfer price differs from that
' last price, it writes a price-change protocol header and items. It then marks the header closed
' or cancelled with a sync status, posts amounts through SrediKP, shows the result and calls
' ZadnjaPromjena. Reads go through SelectResult, while all writes share one connection and command
' opened just before the item loop.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Module modSmartOffice

#Region "MedjuSkladisnica"

#Region "ZakljuciMedjuskladisnicu"
    ''' <summary>
    ''' Returns True on success and on every early stop (unknown header, fiscal day not open, no
    ''' items, articles without a price), and False only after an exception has been shown. Storno
    ''' switches the final update to the cancel columns, TrgDok enables the protocol and SrediKP
    ''' steps, and Konsignacija only changes the type codes passed to SrediKP.
    ''' </summary>
    Public Function ZakljuciMedjuskladisnicu(ByVal mIDMedjuskl As Int64, ByVal Storno As Boolean, ByVal TrgDok As Boolean, ByVal Konsignacija As Boolean) As Boolean
        Dim mSQLStr As String = "" 'za razne stringove
        Dim dtIzlaz As DataTable = Nothing
        Dim Datum As Date
        Dim Konekcija As New SqlConnection(myConnection.ConnectionString)
        ' One command serves every write below; its text and parameters are reset before each
        ' execution.
        Dim cmdUnosSt As New SqlCommand(mSQLStr, Konekcija)
        ' Holds the ZBO_Z value for the active location and is written to the protocol header's Z
        ' column.
        Dim FiskaliziranDokument As Integer = 0
        Dim UlMT As Long = 0L
        Dim IznosMT As Decimal = 0D
        Dim mNC As Decimal = 0
        ' Highest protocol number already used for this year at the receiving location; the new
        ' protocol gets zadMT + 1.
        Dim zadMT As Int64 = 0L
        ' Stays 0 until the first protocol header is inserted; later steps treat a nonzero value
        ' as "a protocol was created".
        Dim mIDZapisnika As Long = 0L
        ' Item number within the protocol, starting at 1 and raised only when a ZapisnikS row is
        ' inserted.
        Dim br As Long = 1L
        Dim ZadnjaMPCProjena As DataTable = Nothing
        Dim colEAN As DataColumn
        Dim colNaziv As DataColumn
        Dim colArtId As DataColumn
        Dim dtArtBezKalk As DataTable
        Dim rowArtBezKalk As DataRow
        Dim rowArtBezKalk2 As DataRow
        Dim mNewMPC As Decimal
        Dim mStaraMPC As Decimal
        Dim mNewNC As Decimal
        Dim mIDZap As Long
        Dim mNovoStanje As Integer
        Dim mDatum As Date
        Dim mGodina As Integer
        Dim mRbrKP As Long
        Dim tmpSQL() As String

        Try
            ' An unknown ID yields no rows, and the function returns True with nothing changed.
            dtIzlaz = SelectResult("Select Otpremno,Dopremno,Ulaz,RbMedjuskl,Datum,VrstaSkladista from MedjuSklG where ID=" & mIDMedjuskl)

            If dtIzlaz.Rows.Count = 0 Then
                dtIzlaz = Nothing
                Return True
            End If


            ' Ulaz selects the side: True works on the receiving location (Dopremno), False on the
            ' sending one (Otpremno), for the fiscal check, date, protocol and posting steps
            ' alike.
            Dim ZaglOtp As Long = dtIzlaz.Rows(0)("Otpremno")
            Dim ZaglDop As Long = dtIzlaz.Rows(0)("Dopremno")
            Dim UlazZagl As Boolean = dtIzlaz.Rows(0)("Ulaz")
            Dim RbMSZagl As Int64 = dtIzlaz.Rows(0)("RbMedjuskl")
            Dim VrstaSkladista As String = Trim(dtIzlaz.Rows(0)("VrstaSkladista"))

            'Provjera fiskalnog dana za Otpremno/Dopremno!!!
            If ZBO_Z(IIf(UlazZagl, ZaglDop, ZaglOtp)) = Nothing Then
                ' A Nothing result aborts before anything is written, yet still returns True.
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Return True
            End If
            FiskaliziranDokument = ZBO_Z(IIf(UlazZagl, ZaglDop, ZaglOtp))


            ' Collects articles with no usable last retail price, for display in
            ' frmArtikliBezKalkulacije.
            dtArtBezKalk = New DataTable("dtMS")
            colEAN = New DataColumn("EAN", GetType(String))
            colNaziv = New DataColumn("Naziv", GetType(String))
            colArtId = New DataColumn("IDArtikla", GetType(Int64))
            dtArtBezKalk.Columns.Add(colEAN)
            dtArtBezKalk.Columns.Add(colNaziv)
            dtArtBezKalk.Columns.Add(colArtId)

            If UlazZagl = True Then
                Datum = ZBO_Datum(ZaglDop)
            Else
                Datum = ZBO_Datum(ZaglOtp)
            End If

            Dim FiskalniDan As Boolean = False
            ' Registry setting read with default "1", so an unset value means fiscal-day mode.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalniDan = True
            Else
                FiskalniDan = False
            End If

            ' The date part comes from ZBO_Datum in fiscal-day mode, otherwise from the header's
            ' Datum. In both cases the current clock time is appended, e.g. " 14:05:09", and the
            ' string is implicitly converted back to Date.
            Datum = IIf(FiskalniDan, Datum & " " & Format(Date.Now, "HH:mm:ss"), Format(dtIzlaz.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            ' For non-trade documents DatumZakljDok may replace Datum (code 2 receiving, 6
            ' sending). For trade documents it is called with code 7 and ZaglDop on both branches,
            ' and its return value is not assigned, so Datum keeps the value built above.
            If TrgDok = False Then
                If UlazZagl = True Then
                    Datum = DatumZakljDok(2, Datum, ("U"), ZaglDop)
                Else
                    Datum = DatumZakljDok(6, Datum, ("U"), ZaglOtp)
                End If
            Else
                If UlazZagl = True Then
                    DatumZakljDok(7, Datum, ("T"), ZaglDop)
                Else
                    DatumZakljDok(7, Datum, ("T"), ZaglDop)
                End If
            End If
            'Datum zaključenja

            If TrgDok Then
                If UlazZagl = True Then


                    ' MAX over no rows returns one NULL row, which is treated as 0, so the first
                    ' protocol of a year becomes number 1.
                    dtIzlaz = SelectResult("Select MAX(BrojZapisnika) as Zadnji from ZapisnikG where Godina=" & Year(Datum) & " AND MT=" & ZaglDop)
                    If IsDBNull(dtIzlaz.Rows(0)("Zadnji")) Then
                        zadMT = 0
                    Else
                        zadMT = dtIzlaz.Rows(0)("Zadnji")
                    End If


                End If

                ' Quantities are summed per article and per identical price, VAT, packaging and
                ' EAN values, so an article entered at two prices gives two rows.
                dtIzlaz = SelectResult("SELECT MedjusklS.IDArtikla, SUM(MedjusklS.Kolicina) as Kolicina, MedjusklS.NC, MedjusklS.MarzaIznos, " & _
                                        " MedjusklS.PDVID, MedjusklS.PDVStopa, MedjusklS.PDVIznos, MedjusklS.MPC, MedjusklS.Ambalaza, MedjusklS.EAN, " & _
                                        "Artikli.Naziv " & _
                                        " FROM MedjusklS INNER JOIN " & _
                                        " Artikli ON MedjusklS.IDArtikla = Artikli.ID " & _
                                        " WHERE MedjusklS.IDGlave=" & mIDMedjuskl & " Group by MedjusklS.IDArtikla, MedjusklS.NC, MedjusklS.MarzaIznos, " & _
                                        " MedjusklS.PDVID, MedjusklS.PDVStopa, MedjusklS.PDVIznos, MedjusklS.MPC, MedjusklS.Ambalaza, MedjusklS.EAN, Artikli.Naziv")
                If dtIzlaz.Rows.Count = 0 Then
                    dtIzlaz = Nothing
                    Return True
                End If


                If UlazZagl = True Then
                    'radimo provjeru da li postoji zadnjaMPC

                    Dim cntr As Integer = 0
                    If dtIzlaz.Rows.Count > 0 Then
                        ' Each item needs a last retail price at the receiving location; an empty
                        ' result or a NULL MPC lists it. Passing this check guarantees
                        ' ZadnjaMpcTRG returns a row for each item when the write loop later reads
                        ' Rows(0).
                        For WW = 0 To dtIzlaz.Rows.Count - 1
                            ZadnjaMPCProjena = ZadnjaMpcTRG(ZaglDop, Datum, dtIzlaz.Rows(WW)("IDArtikla"))
                            If ZadnjaMPCProjena.Rows.Count = 0 Then
                                rowArtBezKalk = dtArtBezKalk.NewRow
                                rowArtBezKalk("EAN") = dtIzlaz.Rows(WW)("EAN")
                                rowArtBezKalk("Naziv") = dtIzlaz.Rows(WW)("Naziv")
                                rowArtBezKalk("IDArtikla") = dtIzlaz.Rows(WW)("IDArtikla")
                                dtArtBezKalk.Rows.Add(rowArtBezKalk)
                                cntr = cntr + 1
                            Else
                                If IsDBNull(ZadnjaMPCProjena.Rows(0)("MPC")) Then
                                    rowArtBezKalk2 = dtArtBezKalk.NewRow
                                    rowArtBezKalk2("EAN") = dtIzlaz.Rows(WW)("EAN")
                                    rowArtBezKalk2("Naziv") = dtIzlaz.Rows(WW)("Naziv")
                                    rowArtBezKalk2("IDArtikla") = dtIzlaz.Rows(WW)("IDArtikla")
                                    dtArtBezKalk.Rows.Add(rowArtBezKalk2)
                                    cntr = cntr + 1
                                End If
                            End If
                        Next
                    End If
                    ' If any article lacks a price, the grid and document details are filled and
                    ' the dialog is shown modally. The function then returns True without closing
                    ' the document or opening the connection.
                    If cntr > 0 Then
                        poruka_radim(True)
                        Application.DoEvents()
                        frmArtikliBezKalkulacije.dgvArtBezKalk.DataSource = dtArtBezKalk
                        frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").Width = 120
                        frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").Width = 340
                        frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").Width = 100

                        frmArtikliBezKalkulacije.mVrstaDokMSBezKalk = ml_string(4548, "MEĐUSKLADIŠNICA")
                        frmArtikliBezKalkulacije.mBrDokBezKalk = RbMSZagl
                        frmArtikliBezKalkulacije.mDopremnoBezKalk = ZaglDop
                        frmArtikliBezKalkulacije.mOtpremnoBezKalk = ZaglOtp
                        frmArtikliBezKalkulacije.mDatumDokBezKalk = Datum

                        frmArtikliBezKalkulacije.ShowDialog()
                        Return True
                    End If

                End If

            End If


            ' Opened for the protocol inserts and the header update; closed after the update or in
            ' Catch.
            Konekcija.Open()
            ' Only trade documents on the receiving side do per-row work; in every other case the
            ' loop body does nothing.
            For i = 0 To dtIzlaz.Rows.Count - 1

                If TrgDok Then

                    If UlazZagl = True Then

                        mNewNC = 0
                        mNewMPC = 0
                        mStaraMPC = 0
                        ' The row's MPC is treated as the new price and its NC as the old one. The
                        ' last price and NC at the receiving location come from ZadnjaMpcTRG, with
                        ' NULL turned into 0.
                        ZadnjaMPCProjena = ZadnjaMpcTRG(ZaglDop, Datum, dtIzlaz.Rows(i)("IDArtikla"))
                        mNewNC = dtIzlaz.Rows(i)("MPC")
                        mStaraMPC = dtIzlaz.Rows(i)("NC")
                        If IsDBNull(ZadnjaMPCProjena.Rows(0)("MPC")) Then
                            mNewMPC = 0
                        Else
                            mNewMPC = ZadnjaMPCProjena.Rows(0)("MPC")
                        End If

                        If IsDBNull(ZadnjaMPCProjena.Rows(0)("NC")) Then
                            mNC = 0
                        Else
                            mNC = ZadnjaMPCProjena.Rows(0)("NC")
                        End If


                        ' A protocol line is written only when the transfer MPC differs from the
                        ' last MPC, e.g. 12.50 against 11.00. Equal prices skip the row and use no
                        ' item number.
                        If Not mNewMPC = mNewNC Then
                            ' The header is inserted once, on the first differing row, and later
                            ' rows reuse mIDZapisnika.
                            If mIDZapisnika = 0 Then
                                ' The ID joins the location padded to 5 digits, the last two year
                                ' digits, this state digit and zadMT + 1 padded to 10 digits. For
                                ' ZaglDop = 12 and zadMT = 41, that is 00012, the year digits, 1,
                                ' then 0000000042.
                                mNovoStanje = 1
                                'ID = MT + godina + stanje + broj zapisnika
                                mIDZap = CLng(ZaglDop.ToString.PadLeft(5, "0") & Mid(Year(Datum), 3, 2).PadLeft(2, "0") & mNovoStanje & (zadMT + 1).ToString.PadLeft(10, "0"))
                                ' IDENTITY_INSERT is switched on around the insert so the explicit
                                ' ID is accepted. DatumZaklj is stored one second before Datum,
                                ' and RealDatumZaklj holds the clock time.
                                tmpSQL = New String() {"SET IDENTITY_INSERT ZapisnikG ON; INSERT INTO ZapisnikG (ID,MT,Godina,BrojZapisnika,Datum,DokumentUzrokVrsta,DokumentUzrokID,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,ExportZaklj,ExportStorno,Z,DatumZaklj,RealDatumZaklj,SmartCommStatus) VALUES(", mIDZap, ",", ZaglDop, ",", Year(Datum), ",", zadMT + 1, ",'", Format(Datum, "yyyy-MM-dd"), "',1,", mIDMedjuskl, ",1,0,'T',@UserOrg,'", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), "',0,0,", FiskaliziranDokument, ",'", Format(Datum.AddSeconds(-1), "yyyy-MM-dd HH:mm:ss"), "','", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), "',1); SET IDENTITY_INSERT ZapisnikG OFF"}
                                mSQLStr = String.Concat(tmpSQL)

                                cmdUnosSt.CommandText = mSQLStr
                                cmdUnosSt.Parameters.Clear()
                                ' gUserName is passed as a parameter, or an empty string when it
                                ' is Nothing.
                                cmdUnosSt.Parameters.AddWithValue("@UserOrg", If(gUserName, ""))
                                cmdUnosSt.ExecuteNonQuery()
                                mIDZapisnika = mIDZap
                            End If


                            ' Decimals are turned into text with the current culture, so commas
                            ' are replaced by dots to form SQL literals (12,50 becomes 12.50).
                            ' NovaMPC gets the last MPC, StaraMPC the row's MPC, StaraNC the row's
                            ' NC, and NC the last NC.
                            cmdUnosSt.CommandText = "INSERT INTO ZapisnikS (IDZapisnika,BrStavke,IDArtikla,Zaliha,NC,FakturnaCijena,Rabat,RabatIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,NovaMPC,StaraMPC,EAN,StaraNC) VALUES (" & mIDZapisnika & "," & br & "," & dtIzlaz.Rows(i)("IDArtikla") & "," & Replace(dtIzlaz.Rows(i)("Kolicina"), ",", ".") & "," & Replace(mNC, ",", ".") & ",0,0,0," & dtIzlaz.Rows(i)("PDVID") & "," & Replace(dtIzlaz.Rows(i)("PDVStopa"), ",", ".") & "," & Replace(dtIzlaz.Rows(i)("PDVIznos"), ",", ".") & "," & Replace(dtIzlaz.Rows(i)("Ambalaza"), ",", ".") & "," & Replace(mNewMPC, ",", ".") & "," & Replace(mNewNC, ",", ".") & ",@EAN," & Replace(mStaraMPC, ",", ".") & ")"
                            cmdUnosSt.Parameters.Clear()
                            cmdUnosSt.Parameters.AddWithValue("@EAN", dtIzlaz.Rows(i)("EAN").ToString())
                            cmdUnosSt.ExecuteNonQuery()
                            br = br + 1

                        End If
                    End If

                End If


            Next
            ' Default sync status, kept when none of the branches below match.
            Dim SmartCommStatus As Integer = 1

            If OvaBaza.ImaUdaljeneKonekcije Then
                If UlazZagl Then

                    ' Receiving side: 2 only when this database is the main one and hosts the
                    ' receiving location; every other combination leaves 1.
                    If (DictPostavkeRadaMT(ZaglDop).IDDB_MTDB = OvaBaza.IDDB) And OvaBaza.IsGlavna Then
                        SmartCommStatus = 2
                    ElseIf (Not DictPostavkeRadaMT(ZaglDop).IDDB_MTDB = OvaBaza.IDDB) And OvaBaza.IsGlavna Then
                        SmartCommStatus = 1
                    ElseIf (DictPostavkeRadaMT(ZaglDop).IDDB_MTDB = OvaBaza.IDDB) And Not OvaBaza.IsGlavna Then
                        SmartCommStatus = 1
                    End If

                Else  'IZLAZ

                    ' Sending side: 2 when this main database hosts both locations, and 0 when it
                    ' hosts the sending location but is not main or does not host the receiving
                    ' one. The value stays 1 when the sending location is hosted elsewhere.
                    If (DictPostavkeRadaMT(ZaglOtp).IDDB_MTDB = OvaBaza.IDDB) And OvaBaza.IsGlavna And (DictPostavkeRadaMT(ZaglDop).IDDB_MTDB = OvaBaza.IDDB) Then
                        SmartCommStatus = 2
                    ElseIf (DictPostavkeRadaMT(ZaglOtp).IDDB_MTDB = OvaBaza.IDDB) And OvaBaza.IsGlavna And (Not DictPostavkeRadaMT(ZaglDop).IDDB_MTDB = OvaBaza.IDDB) Then
                        SmartCommStatus = 0
                    ElseIf (DictPostavkeRadaMT(ZaglOtp).IDDB_MTDB = OvaBaza.IDDB) And (Not OvaBaza.IsGlavna) Then
                        SmartCommStatus = 0
                    End If

                End If

                ' Closing sets Zakljuceno, DatumZaklj and UserZaklj, while storno sets the
                ' matching Storno columns. Both store Datum as the booking time and the current
                ' clock in the Real... column.
                If Not Storno Then
                    tmpSQL = New String() {"Update MedjuSklG SET Zakljuceno=1,SmartCommStatus=", SmartCommStatus, ",DatumZaklj='", Format(Datum, "yyyy-MM-dd HH:mm:ss"), "', UserZaklj=@User,RealDatumZaklj='", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), "' WHERE ID=", mIDMedjuskl}
                    mSQLStr = String.Concat(tmpSQL)
                Else
                    tmpSQL = New String() {"Update MedjuSklG SET Storno=1,SmartCommStatus=", SmartCommStatus, ",DatumStorno='", Format(Datum, "yyyy-MM-dd HH:mm:ss"), "', UserStorno=@User,RealDatumStorno='", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), "' WHERE ID=", mIDMedjuskl}
                    mSQLStr = String.Concat(tmpSQL)
                End If
            Else


                'ovo je stara varijanta kad zakljuci
                If Not Storno Then
                    ' Without remote connections the status is fixed: 1 for receiving, 0 for
                    ' sending.
                    mSQLStr = "Update MedjuSklG SET Zakljuceno=1," & IIf(UlazZagl, "SmartCommStatus=1,", "SmartCommStatus=0,") & "DatumZaklj='" & Format(Datum, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@User,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDMedjuskl
                Else

                    mSQLStr = "Update MedjuSklG SET Storno=1," & IIf(UlazZagl, "SmartCommStatus=1,", "SmartCommStatus=0,") & "DatumStorno='" & Format(Datum, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@User,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDMedjuskl
                End If

            End If


            cmdUnosSt.CommandText = mSQLStr
            cmdUnosSt.Parameters.Clear()
            ' Every update variant uses @User, filled from My.User.Name or an empty string.
            cmdUnosSt.Parameters.AddWithValue("@User", If(My.User.Name, ""))
            cmdUnosSt.ExecuteNonQuery()

            Konekcija.Close()


            If TrgDok Then
                ' obrnuti iznos u predznak od MT-a (kod ulaza je kupomprodajna vrijednost, a za izlaz je tu stajati s minusom)

                dtIzlaz = SelectResult("Select sum(kolicina*mpc) as Iznos from MedjuSklS where IDGlave=" & mIDMedjuskl)
                If dtIzlaz.Rows.Count = 0 Then
                    IznosMT = 0
                Else
                    IznosMT = dtIzlaz.Rows(0)("Iznos")
                End If
                dtIzlaz = Nothing

                ' SrediKP gets the total retail value of the items: positive for the receiving
                ' location, negated for the sending one. For example, 10 pieces at 12.50 give
                ' 125.00 or -125.00. Consignment selects code 31 or 33 instead of 5 or 6.
                If UlazZagl = True Then
                    SrediKP(ZaglDop, Year(Datum), Datum, RbMSZagl, IIf(Konsignacija, 31, 5), mIDMedjuskl, IznosMT, 0)
                Else
                    SrediKP(ZaglOtp, Year(Datum), Datum, RbMSZagl, IIf(Konsignacija, 33, 6), mIDMedjuskl, (-1 * IznosMT), 0)
                End If
            End If

            If TrgDok Then
                ' Runs only when a protocol was inserted. The posted change is the sum of stock
                ' times price difference per line, e.g. 10 × (12.50 − 11.00) = 15.00. It is posted
                ' with code 9 under the year, closing date and number read back from ZapisnikG.
                If UlazZagl = True And Not mIDZapisnika = 0 Then
                    'sredjivanje za trgovsku evidenciju 
                    dtIzlaz = SelectResult("Select sum(Zaliha*(NovaMPC-StaraMPC)) as Iznos from ZapisnikS where IDZapisnika=" & mIDZapisnika)
                    If dtIzlaz.Rows.Count = 0 Then
                        Exit Try
                    Else
                        IznosMT = dtIzlaz.Rows(0)("Iznos")
                    End If
                    dtIzlaz = Nothing

                    dtIzlaz = SelectResult("Select * from ZapisnikG where id=" & mIDZapisnika)
                    If dtIzlaz.Rows.Count > 0 Then
                        mGodina = dtIzlaz.Rows(0)("Godina")
                        mDatum = dtIzlaz.Rows(0)("DatumZaklj")
                        mRbrKP = dtIzlaz.Rows(0)("BrojZapisnika")
                        'Jedan IB red.3 (povećanje VP+MP zapisnik), promjena cijene
                        SrediKP(ZaglDop, mGodina, CDate(Format(mDatum, "yyyy-MM-dd HH:mm:ss")), mRbrKP, 9, mIDZapisnika, IznosMT, 0)
                    End If
                    dtIzlaz = Nothing
                End If
            End If

            ' The message depends on close versus storno and on whether a protocol was created.
            If Not Storno Then
                If Not mIDZapisnika = 0 Then
                    Poruka(ml_string(6250, "MEĐUSKLADIŠNICA USPJEŠNO ZAKLJUČENA, KREIRAN ZAPISNIK !"))
                Else
                    Poruka(ml_string(6251, "MEĐUSKLADIŠNICA USPJEŠNO ZAKLJUČENA !"))
                End If
                Application.DoEvents()

            Else
                If Not mIDZapisnika = 0 Then
                    Poruka(ml_string(6252, "MEĐUSKLADIŠNICA USPJEŠNO STORNIRANA, KREIRAN ZAPISNIK !"))
                Else
                    Poruka(ml_string(6253, "MEĐUSKLADIŠNICA USPJEŠNO STORNIRANA !"))
                End If
                Application.DoEvents()

            End If
            dtIzlaz = Nothing


            'Zadnja promjena

            If UlazZagl = True Then
                ' The last-change step runs for the location on the document's side, using the
                ' closing Datum.
                ZadnjaPromjena(ZaglDop, Datum)
            Else
                ZadnjaPromjena(ZaglOtp, Datum)
            End If

            Return True
        Catch ex As Exception
            ' Any exception, including failed implicit conversions or errors from SelectResult,
            ' closes the connection, shows a message titled for close or storno, and returns
            ' False. Writes already executed are not rolled back by this handler.
            Konekcija.Close()
            If Not Storno Then
                XtraMessageBox.Show(ex.Message, ml_string(6254, "ZAKLJUČENJE MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ex.Message, ml_string(6255, "STORNO MEĐUSKLADIŠNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try

    End Function
#End Region

#End Region

End Module
