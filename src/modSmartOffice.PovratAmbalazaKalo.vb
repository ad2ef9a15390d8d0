' Closes or reverses (storno) three kinds of header documents: returns in PovratG, packaging in
' AmbalazaG and shrinkage in KaloG. Each function reads the header's MT and Datum and builds a
' closing timestamp from either ZBO_Datum for that MT or the header date, plus the current clock
' time. It then sets the closed or storno flag, date and user in one UPDATE. Returns in trade mode
' first check that every article has a last retail price, and afterwards post the summed value
' through SrediKP. Shrinkage runs the AzurirajNC procedure before its update. Each function shows
' a message and returns True when it completes, or shows the error and returns False.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports ADODB
Imports System.Collections.Generic
Imports System.Data.Entity
Imports System.Linq
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Partial Module modSmartOffice


    ''' <summary>
    ''' Closes or reverses one PovratG return identified by mIDPovrata. Storno selects the storno
    ''' columns instead of the closed ones, and TrgDok enables the price check and the SrediKP
    ''' posting. Konsignacija only changes the code passed to SrediKP. A missing header exits with
    ''' the default False, while the price check can return True without updating anything.
    ''' </summary>
    Public Function ZakljuciPovrat(ByVal mIDPovrata As Long, ByVal Storno As Boolean, ByVal TrgDok As Boolean, ByVal Konsignacija As Boolean) As Boolean

        Dim StrSQL As String = ""
        Dim SqlCon As SqlConnection = New SqlConnection(myConnection.ConnectionString)
        Dim SqlCom As SqlCommand = New SqlCommand(StrSQL, SqlCon)

        Dim mVal As Boolean = False
        Dim mPass As Integer = 0
        Dim mMT As Integer = 0
        Dim mDokument As Long = 0
        Dim DTP As DataTable = Nothing
        Dim IznosPovrata As Decimal = 0
        Dim mNeFiltrirajBrojDokumentaDD As Decimal = 0
        Dim IDPartnera As Long = 0
        Dim DTK As DataTable
        Dim DTI As DataTable

        Try
            ' Only the first row is used, so ID is expected to be unique. mDokument receives
            ' PartnerID and IDPartnera receives BrojPovrata, which is later handed to the dialog
            ' as mBrDokBezKalk.
            DTP = SelectResult("select MT,PartnerID,Datum,BrojPovrata from PovratG where ID=" & mIDPovrata, Nothing, True)

            If DTP.Rows.Count = 0 Then
                mVal = False
                Exit Function
            Else
                mMT = DTP.Rows(0)("MT")
                mDokument = CLng(DTP.Rows(0)("PartnerID"))
                IDPartnera = CLng(DTP.Rows(0)("BrojPovrata"))
            End If
            Dim mDatum As Date = ZBO_Datum(mMT)
            Dim FiskalniDan As Boolean = False

            ' The setting defaults to "1", so with no stored value the date comes from ZBO_Datum
            ' for this MT rather than from the document's Datum.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalniDan = True
            Else
                FiskalniDan = False
            End If
            ' A date part plus the current clock time, parsed back into a Date; with the clock at
            ' 14:05:09 the value is the chosen day at 14:05:09. IIf evaluates both branches, so
            ' the document Datum is formatted even when FiskalniDan is set.
            Dim mVrDatZakljApp As Date = IIf(FiskalniDan, mDatum & " " & Format(Date.Now, "HH:mm:ss"), Format(DTP.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            ' Only the non-trade path assigns the adjusted date back. In the trade path the
            ' DatumZakljDok result is not stored, and mVrDatZakljApp keeps the value computed
            ' above.
            If Not (TrgDok) Then
                mVrDatZakljApp = DatumZakljDok(4, mVrDatZakljApp, "U", mMT)
            Else
                DatumZakljDok(7, mVrDatZakljApp, "T", mMT)
            End If
            ' The connection is opened before the price check, so each early return below closes
            ' it, and the later UPDATE reuses it.
            SqlCon.Open()

            ' For this one OIB value the missing-price check is skipped entirely.
            If mOIBKorisnika = "12345678903" Then

            Else

                If TrgDok Then
                    ' Grouping by the price and tax columns means one article with two different
                    ' prices in the document yields two rows. Each row is checked separately, so
                    ' the article can appear twice in the dialog list.
                    Dim DTArtNemaCj As DataTable = SelectResult("SELECT PovratS.IDArtikla, SUM(PovratS.Kolicina) as Kolicina, PovratS.NC, PovratS.MarzaIznos, PovratS.PDVID, PovratS.PDVStopa, PovratS.PDVIznos, PovratS.MPC, PovratS.Ambalaza, PovratS.EAN, Artikli.Naziv FROM PovratS inner join Artikli on Artikli.ID = PovratS.IDArtikla WHERE PovratS.IDGlave =" & mIDPovrata & " Group by PovratS.IDArtikla, PovratS.NC, PovratS.MarzaIznos, PovratS.PDVID, PovratS.PDVStopa, PovratS.PDVIznos, PovratS.MPC, PovratS.Ambalaza, PovratS.EAN, Artikli.Naziv", Nothing, True)
                    Dim DTCjCount As DataTable = Nothing

                    Dim DTMS As New DataTable("dtMS")
                    Dim EAN As New DataColumn("EAN", GetType(String))
                    Dim Naziv As New DataColumn("Naziv", GetType(String))
                    Dim IDArtikla As New DataColumn("IDArtikla", GetType(Long))

                    DTMS.Columns.Add(EAN)
                    DTMS.Columns.Add(Naziv)
                    DTMS.Columns.Add(IDArtikla)


                    ' A trade return with no item rows returns True here, without the PovratG
                    ' update, the SrediKP posting or the success message.
                    If DTArtNemaCj.Rows.Count = 0 Then
                        DTArtNemaCj = Nothing
                        SqlCon.Close()
                        Return True
                    Else
                        Dim Brojac As Int32 = 0

                        If DTArtNemaCj.Rows.Count > 0 Then
                            For inttt As Integer = 0 To DTArtNemaCj.Rows.Count - 1
                                ' An article is listed when ZadnjaMpcTRG returns no row, or when
                                ' its first row has a null MPC. The lookup uses the current
                                ' moment, not the closing date.
                                DTCjCount = ZadnjaMpcTRG(mMT, Date.Now, DTArtNemaCj.Rows(inttt)("IDArtikla"))
                                If DTCjCount.Rows.Count = 0 Then
                                    Dim qw As DataRow = DTMS.NewRow
                                    qw("EAN") = DTArtNemaCj.Rows(inttt)("EAN")
                                    qw("Naziv") = DTArtNemaCj.Rows(inttt)("Naziv")
                                    qw("IDArtikla") = DTArtNemaCj.Rows(inttt)("IDArtikla")
                                    DTMS.Rows.Add(qw)
                                    Brojac += 1
                                Else
                                    If IsDBNull(DTCjCount.Rows(0)("MPC")) = True Then
                                        Dim qw As DataRow = DTMS.NewRow
                                        qw("EAN") = DTArtNemaCj.Rows(inttt)("EAN")
                                        qw("Naziv") = DTArtNemaCj.Rows(inttt)("Naziv")
                                        qw("IDArtikla") = DTArtNemaCj.Rows(inttt)("IDArtikla")
                                        DTMS.Rows.Add(qw)
                                        Brojac += 1
                                    End If
                                End If
                            Next
                        End If
                        ' If any article lacks a price, the list is shown modally and the function
                        ' returns True, although PovratG has not been marked closed or reversed.
                        If Brojac > 0 Then
                            poruka_radim(True, "", "")

                            ' DoEvents lets the UI process pending messages after poruka_radim,
                            ' before the grid is bound and the dialog opens.
                            Application.DoEvents()

                            frmArtikliBezKalkulacije.dgvArtBezKalk.DataSource = DTMS

                            frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                            frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").Width = 120
                            frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").Width = 340
                            frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").Width = 100
                            ' Both mDopremnoBezKalk and mOtpremnoBezKalk receive the same MT, and
                            ' mBrDokBezKalk receives the BrojPovrata number held in IDPartnera.
                            frmArtikliBezKalkulacije.mVrstaDokMSBezKalk = "POVRAT"
                            frmArtikliBezKalkulacije.mBrDokBezKalk = IDPartnera
                            frmArtikliBezKalkulacije.mDopremnoBezKalk = mMT
                            frmArtikliBezKalkulacije.mOtpremnoBezKalk = mMT
                            frmArtikliBezKalkulacije.mDatumDokBezKalk = mVrDatZakljApp
                            frmArtikliBezKalkulacije.ShowDialog()
                            SqlCon.Close()
                            Return True
                        End If
                    End If

                End If

            End If


            ' SmartCommStatus stays 1 unless this database has remote connections, is the main
            ' one, and is also the database assigned to the MT; only then is it 2. For example,
            ' the main database with the MT on another database gives 1.
            Dim iSC As Integer = 1
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    iSC = 2
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    iSC = 1
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And Not OvaBaza.IsGlavna Then
                    iSC = 1
                End If
            End If
            If Not Storno Then
                If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                    ' DatumZaklj holds the computed business date, while RealDatumZaklj holds the
                    ' actual moment of closing. Only the user name goes in as a parameter.
                    StrSQL = "Update PovratG SET Zakljuceno=1,SmartCommStatus=" & iSC & ",DatumZaklj='" & Format(mVrDatZakljApp, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserName,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDPovrata
                Else
                    ' With the Lorraren setting on, the closing time is fixed at 23:59:58 on the
                    ' document's own Datum instead of the computed date.
                    StrSQL = "Update PovratG SET Zakljuceno=1,SmartCommStatus=" & iSC & ",DatumZaklj=Datum + ' 23:59:58', UserZaklj=@UserName,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDPovrata
                End If
            Else
                If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                    StrSQL = "Update PovratG SET Storno=1,SmartCommStatus=" & iSC & ",DatumStorno='" & Format(mVrDatZakljApp, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@UserName,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDPovrata
                Else
                    StrSQL = "Update PovratG SET Storno=1,SmartCommStatus=" & iSC & ",DatumStorno=Datum + ' 23:59:58', UserStorno=@UserName,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDPovrata
                End If
            End If
            SqlCom.CommandText = StrSQL
            ' The user comes from My.User.Name here, not from gUserName as for packaging
            ' documents, and Nothing becomes an empty string.
            SqlCom.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            SqlCom.ExecuteNonQuery()
            ' The UPDATE is committed on its own, so an exception in the SrediKP posting below
            ' leaves the document already marked.
            SqlCon.Close()

            If TrgDok Then
                If Storno = False Then
                    ' PovratG is read again after the update, so DatumZaklj is the value just
                    ' written, including the 23:59:58 form from the Lorraren branch.
                    DTK = SelectResult("Select MT,Godina,DatumZaklj,BrojPovrata from PovratG where ID=" & mIDPovrata, Nothing, True)
                    If DTK.Rows.Count > 0 Then
                        ' The value is the retail total sum(kolicina*mpc); for example, 3 units at
                        ' 2.50 and 1 at 4.00 give 11.50. A null sum, as with no item rows, sets 0
                        ' and skips SrediKP.
                        DTI = SelectResult("Select sum(kolicina*mpc) as Iznos from PovratS where IDGlave=" & mIDPovrata, Nothing, True)
                        If DTI.Rows.Count = 0 OrElse IsDBNull(DTI.Rows(0)("Iznos")) Then
                            IznosPovrata = 0
                        Else
                            IznosPovrata = DTI.Rows(0)("Iznos")
                            ' Closing posts the negated amount (-11.50 in the example) under code
                            ' 4, or 35 for consignment, dated with the stored DatumZaklj.
                            SrediKP(DTK.Rows(0)("MT"), DTK.Rows(0)("Godina"), DTK.Rows(0)("DatumZaklj"), DTK.Rows(0)("BrojPovrata"), IIf(Konsignacija = True, 35, 4), mIDPovrata, -IznosPovrata, 0)
                        End If
                    End If
                Else
                    DTK = SelectResult("Select MT,Godina,DatumZaklj,BrojPovrata from PovratG where ID=" & mIDPovrata, Nothing, True)
                    If DTK.Rows.Count > 0 Then
                        DTI = SelectResult("Select sum(kolicina*mpc) as Iznos from PovratS where IDGlave=" & mIDPovrata, Nothing, True)
                        If DTI.Rows.Count = 0 OrElse IsDBNull(DTI.Rows(0)("Iznos")) Then
                            IznosPovrata = 0
                        Else
                            IznosPovrata = DTI.Rows(0)("Iznos")
                            ' Storno posts the positive amount under code 14, or 36 for
                            ' consignment, and still passes DatumZaklj rather than DatumStorno.
                            SrediKP(DTK.Rows(0)("MT"), DTK.Rows(0)("Godina"), DTK.Rows(0)("DatumZaklj"), DTK.Rows(0)("BrojPovrata"), IIf(Konsignacija = True, 36, 14), mIDPovrata, IznosPovrata, 0)
                        End If
                    End If
                End If
            End If


            If Not Storno Then
                Poruka(ml_string(6207, "POVRAT USPJEŠNO ZAKLJUČEN !"))
                Application.DoEvents()
            Else
                Poruka(ml_string(6208, "POVRAT USPJEŠNO STORNIRAN !"))
                Application.DoEvents()
            End If
            DTP = Nothing
            DTK = Nothing
            DTI = Nothing
            ' ZadnjaPromjena runs only on the complete path, after the message, with the MT and
            ' the closing date computed above.
            ZadnjaPromjena(mMT, mVrDatZakljApp, Nothing, Nothing)
            Return True
        Catch ex As Exception
            SqlCon.Close()
            If Not Storno Then
                XtraMessageBox.Show(ex.Message, ml_string(6209, "ZAKLJUČENJE POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ex.Message, ml_string(6210, "STORNO POVRATA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes or reverses one AmbalazaG packaging document on the shared myConnection without
    ''' opening it, so that connection must already be open for ExecuteNonQuery. It applies no
    ''' DatumZakljDok adjustment, always writes SmartCommStatus=1, and records no real closing time.
    ''' </summary>
    Public Function ZakljuciAmbalazu(ByVal mID As Long, ByVal Storno As Boolean) As Boolean

        Dim StrSQL As String = ""
        Dim SqlCom As SqlCommand = New SqlCommand(StrSQL, myConnection)

        Dim mVal As Boolean
        Dim mPass As Integer = 0
        Dim mMT As Integer = 0
        Dim DAG As DataTable = Nothing

        Try
            ' A missing header leaves through Exit Function with the default False and shows no
            ' message.
            DAG = SelectResult("select MT,Datum from AmbalazaG where ID=" & mID, Nothing, True)

            If DAG.Rows.Count = 0 Then
                mVal = False
                Exit Function
            Else
                mMT = DAG.Rows(0)("MT")
            End If
            Dim mDatum As Date = ZBO_Datum(mMT)
            Dim FiskalniDan As Boolean = False

            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalniDan = True
            Else
                FiskalniDan = False
            End If
            Dim mVrDatZakljApp As Date = IIf(FiskalniDan, mDatum & " " & Format(Date.Now, "HH:mm:ss"), Format(DAG.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            If Not Storno Then
                StrSQL = "Update AmbalazaG SET Zakljuceno=1,SmartCommStatus=1,DatumZaklj='" & Format(mVrDatZakljApp, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserName WHERE ID=" & mID
            Else
                StrSQL = "Update AmbalazaG SET Storno=1,SmartCommStatus=1,DatumStorno='" & Format(mVrDatZakljApp, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@UserName WHERE ID=" & mID
            End If
            SqlCom.CommandText = StrSQL
            ' The user is taken from gUserName here, unlike the My.User name used for returns and
            ' shrinkage.
            SqlCom.Parameters.AddWithValue("@UserName", If(gUserName, ""))
            SqlCom.ExecuteNonQuery()

            If Not Storno Then
                Poruka(ml_string(6211, "DOKUMENT AMBALAŽE USPJEŠNO ZAKLJUČEN !"))
                Application.DoEvents()
            Else
                Poruka(ml_string(6212, "DOKUMENT AMBALAŽE USPJEŠNO STORNIRAN !"))
                Application.DoEvents()
            End If

            DAG = Nothing


            Return True
        Catch ex As Exception
            If Not Storno Then
                ' The error text joins a fixed heading and the exception message, under the
                ' packaging title.
                XtraMessageBox.Show(ml_string(5865, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA") + vbNewLine + vbNewLine + ex.Message, ml_string(3355, "AMBALAŽA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ml_string(5864, "GREŠKA PRI STORNIRANJU DOKUMENTA") + vbNewLine + vbNewLine + ex.Message, ml_string(3355, "AMBALAŽA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes or reverses one KaloG shrinkage document. Before the UPDATE it runs the AzurirajNC
    ''' procedure for this MT and document over the current calendar year. A failure in that
    ''' procedure is only reported, and closing continues.
    ''' </summary>
    Public Function ZakljuciKalo(ByVal mIDKala As Long, ByVal Storno As Boolean) As Boolean

        Dim StrSQL As String = ""
        Dim SqlCon As SqlConnection = New SqlConnection(myConnection.ConnectionString)
        Dim SqlCom As SqlCommand = New SqlCommand(StrSQL, SqlCon)

        Dim mVal As Boolean
        Dim mPass As Integer = 0
        Dim mMT As Integer = 0
        Dim BrojKala As Long = 0
        Dim dtK As DataTable = Nothing
        Dim mIznosDok As Decimal = 0
        Dim mNeFiltrirajBrojDokumentaDD As Decimal = 0
        Dim dK As DataTable
        Dim dA As DataTable

        Try
            ' Only MT and Datum feed the closing date, and a missing header exits with the default
            ' False.
            dtK = SelectResult("select MT,Datum,BrojKala from KaloG where ID=" & mIDKala, Nothing, True)

            If dtK.Rows.Count = 0 Then
                mVal = False
                Exit Function
            Else
                mMT = dtK.Rows(0)("MT")
                BrojKala = CLng(dtK.Rows(0)("BrojKala"))
            End If
            Dim mDatum As Date = ZBO_Datum(mMT)
            Dim FiskalniDan As Boolean = False

            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                FiskalniDan = True
            Else
                FiskalniDan = False
            End If
            Dim mVrDatZakljApp As Date = IIf(FiskalniDan, mDatum & " " & Format(Date.Now, "HH:mm:ss"), Format(dtK.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            ' Unlike the trade return path, the DatumZakljDok result always replaces the computed
            ' date here.
            mVrDatZakljApp = DatumZakljDok(5, mVrDatZakljApp, "U", mMT)

            SqlCon.Open()

            Dim iSC As Integer = 1
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    iSC = 2
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    iSC = 1
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And Not OvaBaza.IsGlavna Then
                    iSC = 1
                End If
            End If
            ' A timeout of 0 lets the UPDATE run by SqlCom wait without limit.
            SqlCom.CommandTimeout = 0
            Dim parms(8) As SqlParameter
            Try
                parms(0) = New SqlParameter("@MT", SqlDbType.Int)
                parms(0).Value = mMT
                parms(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
                ' The range spans the current calendar year by the clock, from its first day to
                ' its last day at midnight, regardless of the document's own Datum.
                parms(1).Value = Format(DateSerial(Year(Date.Now), 1, 1), "yyyy-MM-dd 00:00:00")
                parms(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
                parms(2).Value = Format(DateSerial(Year(Date.Now), 12, 31), "yyyy-MM-dd 00:00:00")
                parms(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
                parms(3).Value = 0
                parms(4) = New SqlParameter("@vrstaArtikla", SqlDbType.Int)
                parms(4).Value = 100
                parms(5) = New SqlParameter("@tip_nc", SqlDbType.Int)
                parms(5).Value = mVrstaNC
                parms(6) = New SqlParameter("@VPCInterna", SqlDbType.Int)
                parms(6).Value = 0
                parms(7) = New SqlParameter("@vrsta_dokumenta", SqlDbType.Int)
                parms(7).Value = 8
                parms(8) = New SqlParameter("@id_dokumenta", SqlDbType.BigInt)
                parms(8).Value = mIDKala

                Dim DT As DataTable = Nothing
                DT = SelectFromSP("AzurirajNC", parms, Nothing)
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, ml_string(3556, "AŽURIRANJE NC"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            If Not Storno Then
                StrSQL = "Update kaloG SET Zakljuceno=1,SmartCommStatus=" & iSC & ",DatumZaklj='" & Format(mVrDatZakljApp, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserName,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDKala
            Else
                StrSQL = "Update kaloG SET Storno=1,SmartCommStatus=" & iSC & ",DatumStorno='" & Format(mVrDatZakljApp, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@UserName,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDKala
            End If
            SqlCom.CommandText = StrSQL
            SqlCom.Parameters.AddWithValue("@UserName", If(My.User.Name, ""))
            SqlCom.ExecuteNonQuery()
            SqlCon.Close()




            If Not Storno Then
                Poruka("KALO USPJEŠNO ZAKLJUČEN")
                Application.DoEvents()
            Else
                Poruka("KALO USPJEŠNO STORNIRAN")
                Application.DoEvents()
            End If

            dtK = Nothing
            dK = Nothing
            dA = Nothing
            ZadnjaPromjena(mMT, mVrDatZakljApp, Nothing, Nothing)
            Return True
        Catch ex As Exception
            SqlCon.Close()
            If Not Storno Then
                XtraMessageBox.Show("GREŠKA - ZAKLJUČENJE KALA", "Uuups", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show("GREŠKA - STORNO KALA", "Uuups", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try

    End Function

End Module
