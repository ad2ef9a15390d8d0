' Supplies the cash-register inventory form with price lookups, a table-to-XML export and a
' report. ZadnjaKalkulacijaPodaci first finds the latest document that set an article's retail
' price for a cost centre and day. It then re-reads that document, or only checks that it exists,
' and returns one row of cost, margin, tax, discount and price values. ExportTable reads a whole
' table into memory and builds an XML document row by row while driving the form's progress bar
' and label. It then hands the document to SnimiXML, which moves any previous file to a numbered
' backup before saving. ZadnjaKalkulacija and ZadnjaKalkulacijaMedjuskl return matching closed
' calculation lines with the highest number first, and btnIspis_Click prints the temporary
' inventory rows flagged as lacking a calculation.
Imports System.Data.SqlClient
Imports System.Xml
Imports DevExpress.XtraEditors

Partial Public Class frmInventuraSKasa
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns a one-row table of price components for mIDArtikla in cost centre mMT, or Nothing
    ''' when no source document is found or any step throws, so callers cannot tell those two cases
    ''' apart. The first lookup through ZadnjaMpcTRG decides the document type, number and year.
    ''' Each branch below then fills the components from that document.
    ''' </summary>
    Private Function ZadnjaKalkulacijaPodaci(ByVal mMT As Integer, ByVal mDatum As Date, ByVal mIDArtikla As Long) As DataTable
        Dim mdt As DataTable
        Dim mDatumTRG As Date = ZBO_Datum(mMT) 'kraj poslovne godine 
        Dim mBroj As Long, mGodina As Long, ivrsta As Integer
        Dim mDatumKalk As Date
        Dim mNC As Decimal = 0, mMPC As Decimal = 0
        Dim mMarza_P As Decimal = 0, mMarzaIznos As Decimal = 0, mFakturna As Decimal
        Dim mPDVID As Integer = 0, mPDVStopa As Decimal = 0, mPDVIznos As Decimal = 0
        Dim mAmbalaza As Decimal = 0, mVrstaDok As String
        Dim mRabat_P As Decimal = 0, mRabatIznos As Decimal = 0
        Try
            'Uzimanje podatka o zadnjoj kalkulaciji KALKULACIJA
            '================================================================

            Dim mFiskalniDan As Boolean = False

            ' A missing FiskalniDan setting reads as "1", so fiscal-day mode is the default.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                mFiskalniDan = True
            Else
                mFiskalniDan = False
            End If

            ' In fiscal-day mode the passed mDatum is ignored and the date from ZBO_Datum is used
            ' instead. Both branches build text of a date plus the current clock time, which is
            ' converted implicitly to a Date, so the date part must parse in the current culture.
            mDatumKalk = IIf(mFiskalniDan, mDatumTRG & " " & Format(Now, "HH:mm:ss"), Format(mDatum, "yyyy-MM-dd") & " " & Format(Now, "HH:mm:ss"))

            ' Reformatting to 23:59:59 discards the clock time added above, so the cutoff covers
            ' the whole chosen day whatever time the lookup runs.
            mdt = ZadnjaMpcTRG(mMT, CDate(Format(mDatumKalk, "yyyy-MM-dd 23:59:59")), mIDArtikla) 'OVO JE ZA TRGOVINU DA MOGU KORISTITI

            If mdt.Rows.Count > 0 Then
                ' These first-row values act as defaults: the Zapi and PS branches keep them
                ' unchanged. A VrstaDok other than Kalk, Zapi or PS skips every branch, so the
                ' result carries these four values with invoice price, discount, margin, tax rate
                ' and tax amount left at zero. A DBNull in any of these columns throws and ends in
                ' the catch with Nothing.
                mVrstaDok = mdt.Rows(0)("VrstaDok")   'OM svakako mora biti tu
                mBroj = mdt.Rows(0)("Broj")
                mGodina = mdt.Rows(0)("Godina")
                mNC = mdt.Rows(0)("NC")
                mMPC = mdt.Rows(0)("MPC")
                mPDVID = mdt.Rows(0)("PDVID")
                mAmbalaza = mdt.Rows(0)("Ambalaza")
                ivrsta = mdt.Rows(0)("Vrsta")

                If mVrstaDok = "Kalk" Then ' za standardne kalkulacije
                    If ivrsta <> 93 Then 'ovo je za standardne kalkulacije tj standardna nabava
                        ' Re-reads the exact line of the closed, non-cancelled calculation
                        ' identified by Broj and Godina. The first lookup supplies only NC, MPC,
                        ' PDVID and Ambalaza, while this line also holds invoice price, discount
                        ' and the stored margin and tax figures, which overwrite the defaults.
                        Dim mSQL As String = "SELECT KalkulacijeG.Broj, KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, " +
                                             "KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, KalkulacijeG.Godina, " +
                                             "KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, KalkulacijeS.NC, " +
                                             "KalkulacijeS.FakturnaCijena, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.Ambalaza, " +
                                             "KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.VrijediOd " +
                                             "FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " +
                                             "WHERE KalkulacijeG.Zakljuceno=1 AND KalkulacijeG.Storno=0 and KalkulacijeG.MT = " & mMT & " AND KalkulacijeS.IDArtikla = " & mIDArtikla &
                                             "AND KalkulacijeG.Broj=" & mBroj & " and KalkulacijeG.Godina=" & mGodina

                        mdt = SelectResult(mSQL, Nothing, True)

                        ' The line can be missing here, for example if it is no longer closed or
                        ' has been cancelled, even though the first lookup found the document;
                        ' without a full set of values the function returns Nothing.
                        If mdt.Rows.Count > 0 Then
                            mFakturna = mdt.Rows(0)("FakturnaCijena")
                            mRabat_P = mdt.Rows(0)("UkupniRabat_P")
                            mRabatIznos = mdt.Rows(0)("UkupniRabat_KN")
                            mNC = mdt.Rows(0)("NC")
                            mMarza_P = mdt.Rows(0)("Marza_P")
                            mMarzaIznos = mdt.Rows(0)("Marza_KN")
                            mPDVID = mdt.Rows(0)("PDV_ID")
                            mPDVStopa = mdt.Rows(0)("PDV_P")
                            mPDVIznos = mdt.Rows(0)("PDV_KN")
                            mAmbalaza = mdt.Rows(0)("Ambalaza")
                            mMPC = mdt.Rows(0)("MPC")
                        Else
                            ZadnjaKalkulacijaPodaci = Nothing
                            Exit Function
                        End If
                    Else ' OVO je za standardne medjuskladišnice - on ima tu vrstu 93
                        'ako je medjuskladišnica 
                        Dim mSQL As String = "" +
                                    " SELECT KalkulacijeProizvG.Broj, KalkulacijeProizvS.ID, " +
                                    "KalkulacijeProizvS.BrStavke as RB, " +
                                    "KalkulacijeProizvS.IDArtikla, KalkulacijeProizvG.Godina, KalkulacijeProizvS.PDVID as PDV_ID, " +
                                    "KalkulacijeProizvS.PDVStopa as PDV_P,  case when KalkulacijeProizvS.VPCInterna=0 then KalkulacijeProizvS.NC else KalkulacijeProizvS.VPCInterna end as NC, KalkulacijeProizvS.Ambalaza, " +
                                    "KalkulacijeProizvS.MPC,  KalkulacijeProizvG.Datum " +
                                    "FROM KalkulacijeProizvG INNER JOIN " +
                                    " KalkulacijeProizvS ON KalkulacijeProizvG.ID = KalkulacijeProizvS.ID " +
                                    " WHERE KalkulacijeProizvG.Zakljuceno=1 AND KalkulacijeProizvG.Storno=0 and KalkulacijeProizvG.MT = " & mMT & " AND KalkulacijeProizvS.IDArtikla = " & mIDArtikla & " AND KalkulacijeProizvG.Broj=" & mBroj & " and KalkulacijeProizvG.Godina=" & mGodina & " and KalkulacijeProizvG.VrstaSkladista = 'T'"

                        ' The transfer query reads the production calculation tables, limited to
                        ' warehouse type 'T', and reports VPCInterna as NC unless it is zero, in
                        ' which case the line's own NC is used.
                        mdt = SelectResult(mSQL, Nothing, True)

                        If mdt.Rows.Count > 0 Then
                            Dim mpor(0 To 3) As Decimal
                            mNC = mdt.Rows(0)("NC")
                            mMPC = mdt.Rows(0)("MPC")
                            mPDVID = mdt.Rows(0)("PDV_ID")
                            mAmbalaza = mdt.Rows(0)("Ambalaza")
                            ' IzracunajMarzuPorez derives margin and tax from NC, MPC, tax ID and
                            ' packaging. As used here, index 0 is the tax rate, 1 the tax amount,
                            ' 2 the margin amount and 3 the margin percent. The array sized just
                            ' above is replaced by this return value.
                            mpor = IzracunajMarzuPorez(mNC, mMPC, mPDVID, mAmbalaza)
                            'Kod interne kalkulacije je uvijek NC bez poreza, MPC sa porezom i posebno iskazan porez. 
                            mFakturna = mNC
                            'NC ostaje na neto cijeni
                            mRabat_P = 0
                            mRabatIznos = 0
                            mMarza_P = mpor(3)
                            mMarzaIznos = mpor(2)
                            mPDVStopa = mpor(0)
                            mPDVIznos = mpor(1)
                        Else
                            ZadnjaKalkulacijaPodaci = Nothing
                            Exit Function
                        End If

                    End If

                ElseIf mVrstaDok = "Zapi" Then 'za zapisnike
                    ' For a record (Zapi) the query only confirms that the document exists and
                    ' none of its columns are read, so NC, MPC, tax ID and packaging from the
                    ' first lookup stay as they are.
                    Dim mSQL As String = " Select ZapisnikG.RealDatumZaklj as VrijediOd,ZapisnikG.Godina,ZapisnikG.BrojZapisnika as Broj " +
                                          "from ZapisnikG " +
                                          "where ZapisnikG.BrojZapisnika = " & mBroj & " and ZapisnikG.Godina = " & mGodina & " " +
                                          "group by ZapisnikG.RealDatumZaklj,ZapisnikG.Godina,ZapisnikG.BrojZapisnika"
                    mdt = SelectResult(mSQL, Nothing, True)
                    If mdt.Rows.Count > 0 Then
                        Dim mpor(0 To 3) As Decimal
                        ' Margin and tax are recomputed from those carried-over values because
                        ' this branch reads no margin or tax figures from the document; invoice
                        ' price and discount become zero.
                        mpor = IzracunajMarzuPorez(mNC, mMPC, mPDVID, mAmbalaza)
                        mFakturna = 0
                        mRabat_P = 0
                        mRabatIznos = 0
                        mNC = mNC
                        mMarza_P = mpor(3)
                        mMarzaIznos = mpor(2)
                        mPDVID = mPDVID
                        mPDVStopa = mpor(0)
                        mPDVIznos = mpor(1)
                        mAmbalaza = mAmbalaza
                        mMPC = mMPC
                    Else
                        ZadnjaKalkulacijaPodaci = Nothing
                        Exit Function
                    End If
                ElseIf mVrstaDok = "PS" Then
                    ' Handled the same way as the record branch but checked against the inventory
                    ' header: the row only has to exist, and the values from the first lookup are
                    ' kept.
                    Dim mSQL As String = " Select InventuraG.RealDatumZaklj as VrijediOd,InventuraG.Godina,InventuraG.BrInventure as Broj " +
                                          "from InventuraG " +
                                          "where InventuraG.BrInventure = " & mBroj & " and InventuraG.Godina = " & mGodina & " " +
                                          "group by InventuraG.RealDatumZaklj,InventuraG.Godina,InventuraG.BrInventure"
                    mdt = SelectResult(mSQL, Nothing, True)
                    If mdt.Rows.Count > 0 Then
                        Dim mpor(0 To 3) As Decimal
                        mpor = IzracunajMarzuPorez(mNC, mMPC, mPDVID, mAmbalaza)
                        mFakturna = 0
                        mRabat_P = 0
                        mRabatIznos = 0
                        mNC = mNC
                        mMarza_P = mpor(3)
                        mMarzaIznos = mpor(2)
                        mPDVID = mPDVID
                        mPDVStopa = mpor(0)
                        mPDVIznos = mpor(1)
                        mAmbalaza = mAmbalaza
                        mMPC = mMPC
                    Else
                        ZadnjaKalkulacijaPodaci = Nothing
                        Exit Function
                    End If
                End If
            Else
                ZadnjaKalkulacijaPodaci = Nothing
                Exit Function
            End If

            ' The result always holds exactly one row whose column names copy the local variable
            ' names, including the m prefix, so callers must read the values by those names.
            Dim mdtReturn As New DataTable
            mdtReturn.Columns.Add("mNC", GetType(Decimal))
            mdtReturn.Columns.Add("mMPC", GetType(Decimal))
            mdtReturn.Columns.Add("mMarzaIznos", GetType(Decimal))
            mdtReturn.Columns.Add("mMarza_P", GetType(Decimal))
            mdtReturn.Columns.Add("mPDVIznos", GetType(Decimal))
            mdtReturn.Columns.Add("mPDVID", GetType(Integer))
            mdtReturn.Columns.Add("mPDVStopa", GetType(Decimal))
            mdtReturn.Columns.Add("mAmbalaza", GetType(Decimal))
            mdtReturn.Columns.Add("mFakturna", GetType(Decimal))
            mdtReturn.Columns.Add("mRabat_P", GetType(Decimal))
            mdtReturn.Columns.Add("mRabatIznos", GetType(Decimal))

            Dim rowReturn As DataRow = mdtReturn.NewRow
            rowReturn("mNC") = mNC
            rowReturn("mMPC") = mMPC
            rowReturn("mMarzaIznos") = mMarzaIznos
            rowReturn("mMarza_P") = mMarza_P
            rowReturn("mPDVIznos") = mPDVIznos
            rowReturn("mPDVID") = mPDVID
            rowReturn("mPDVStopa") = mPDVStopa
            rowReturn("mAmbalaza") = mAmbalaza
            rowReturn("mFakturna") = mFakturna
            rowReturn("mRabat_P") = mRabat_P
            rowReturn("mRabatIznos") = mRabatIznos

            mdtReturn.Rows.Add(rowReturn)

            ZadnjaKalkulacijaPodaci = mdtReturn

        Catch ex As Exception
            ' Any exception, including a failed cast of a DBNull or of an unexpected column type,
            ' is swallowed and reaches the caller only as Nothing.
            ZadnjaKalkulacijaPodaci = Nothing
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Exports every row of the table named by NazivTable to an XML file and shows progress in the
    ''' form's bar and label. The name is inserted as text into the SELECT, so it must be a plain
    ''' table name.
    ''' </summary>
    Sub ExportTable(ByVal NazivTable As String)

        ' When the export directory does not exist, the export is skipped without a message, so
        ' the directory creation in SnimiXML is never reached from here.
        If Dir(mSmartOfficeTalvenor, FileAttribute.Directory) = "" Then
            Exit Sub
        End If

        Dim mquery As String = ""

        ' Connection to SQL
        Dim mConn As SqlConnection = New SqlConnection()
        ' A separate connection is built from the shared connection's string. The command, first
        ' created against the shared connection, is switched to this one before executing, so the
        ' shared connection is never opened or closed here.
        mConn.ConnectionString = myConnection.ConnectionString

        Dim mSqlCommand As SqlCommand

        mSqlCommand = New SqlCommand(mquery, myConnection)
        Dim mTable As DataTable = New DataTable("mTable")

        Dim mdr As SqlDataReader
        Dim i As Integer
        Dim j As Integer

        Dim mnodeD As XmlNode
        Dim mnodeN As XmlElement
        Dim mnodeST As XmlElement

        Try
            mConn.Open() ' otvara konekciju

            mquery = " SELECT * FROM " & NazivTable

            mSqlCommand.CommandText = mquery
            mSqlCommand.Connection = mConn
            mdr = mSqlCommand.ExecuteReader() ' uzima podatke

            ' Load pulls all rows into memory, so the connection can be closed right after and the
            ' rest of the export runs without the database.
            mTable.Load(mdr)

            mquery = ""
            mConn.Close()

            ' An empty table writes no file and leaves any existing file and its backups as they
            ' are.
            If mTable.Rows.Count = 0 Then Exit Sub
            lblNazivArtikla.Visible = True
            prog.Visible = True
            prog.Value = 0
            ' Maximum is the row count and Value follows the row index, so the bar advances one
            ' step per row.
            prog.Maximum = mTable.Rows.Count


            Dim newDoc As XmlDocument = New XmlDocument

            mnodeST = newDoc.CreateElement("TalvenorMasterData")

            For i = 0 To mTable.Rows.Count - 1 Step 1
                ' Each row becomes an element named after the table plus TALVENOR, and each column an
                ' element named after the column. Column names must therefore be valid XML names.
                mnodeN = newDoc.CreateElement(NazivTable & "TALVENOR")

                For j = 0 To mTable.Columns.Count - 1 Step 1

                    mnodeD = newDoc.CreateNode(XmlNodeType.Element, mTable.Columns(j).ColumnName, "")
                    ' Concatenating with an empty string turns DBNull into empty text instead of
                    ' throwing, so null columns become empty elements.
                    mnodeD.InnerText = "" & mTable.Rows(i)(mTable.Columns(j).ColumnName)
                    mnodeN.AppendChild(mnodeD)
                Next
                mnodeST.AppendChild(mnodeN)
                ' Appending the same root on each row moves it rather than duplicating it, so the
                ' document keeps a single root that gathers every row.
                newDoc.AppendChild(mnodeST)
                prog.Value = i

                ' The table must have a Naziv column. Without it the first row throws, and the
                ' catch hides the progress controls, shows the error and saves no file.
                lblNazivArtikla.Text = mTable.Rows.Item(i).Item("Naziv")
                ' DoEvents lets the label and bar repaint during a long loop, but it also lets
                ' other form events run while the export is in progress.
                Application.DoEvents()

            Next
            Dim rootItem As XmlElement = newDoc.DocumentElement


            ' Errors during the backup and the save are caught and shown inside SnimiXML itself,
            ' not in the catch below.
            SnimiXML(newDoc, NazivTable)
            prog.Visible = False
            lblNazivArtikla.Visible = False

        Catch ex As Exception
            prog.Visible = False
            lblNazivArtikla.Visible = False
            lblNazivArtikla.Text = ""
            mConn.Close()
            mTable = Nothing
            XtraMessageBox.Show(ml_string(4035, "Greška pri kreiranju inventure s kasa u XML datoteku") & vbCrLf & ex.Message, ml_string(4036, "Inventura s brivovik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the document as NazivTable.XML in the export directory. It creates the directory when
    ''' it is missing and first moves any existing file to a numbered backup.
    ''' </summary>
    Public Sub SnimiXML(ByVal mXMLDoc As XmlDocument, ByVal NazivTable As String)
        Dim mPutanjaXML As String
        Dim iSource As Integer

        If Dir(mSmartOfficeTalvenor, FileAttribute.Directory) = "" Then My.Computer.FileSystem.CreateDirectory(mSmartOfficeTalvenor)

        mPutanjaXML = mSmartOfficeTalvenor
        Try

            If Not mPutanjaXML = "" Then
                ' Backup names use a three-digit, zero-padded extension. Example: with .001 and
                ' .002 already present, the loop stops at 3 and the old file is copied to .003. If
                ' .001 to .100 all exist, the loop ends with iSource at 101 and the copy goes to
                ' .101.
                If Dir(mPutanjaXML & "\" & NazivTable & ".XML") <> "" Then
                    For iSource = 1 To 100
                        If Dir(mPutanjaXML + "\" & NazivTable & "." + iSource.ToString.PadLeft(3, "0"c)) = "" Then
                            Exit For
                        End If
                    Next iSource
                    FileCopy(mPutanjaXML + "\" & NazivTable & ".XML", mPutanjaXML + "\" & NazivTable & "." + iSource.ToString.PadLeft(3, "0"c))
                    ' The old file is deleted only after the copy succeeds. If the copy fails,
                    ' control lands in the catch with the previous file still in place and the new
                    ' document unsaved.
                    Kill(mPutanjaXML + "\" & NazivTable & ".XML")
                End If

                mXMLDoc.Save(mPutanjaXML + "\" & NazivTable & ".XML")
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4037, "Greška pri zapisu inventure s kasa u XML datoteku ") & vbCrLf & ex.Message, ml_string(4036, "Inventura s brivovik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    ''' <summary>
    ''' Returns all closed, non-cancelled calculation lines for the article from this supplier in
    ''' this cost centre that are valid from today or earlier. They are ordered by calculation
    ''' number descending, so row 0 has the highest number. An empty result gives Nothing instead of
    ''' an empty table.
    ''' </summary>
    Private Function ZadnjaKalkulacija(ByVal mMT As Long, ByVal mDobavljac As Long, ByVal mIDArtikla As Long) As DataTable

        Dim mSQL As String = "SELECT KalkulacijeG.Broj, KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, " +
                             "KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, KalkulacijeG.Godina, " +
                             "KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, KalkulacijeS.NC, " +
                             "KalkulacijeS.FakturnaCijena, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.Ambalaza, " +
                             "KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.VrijediOd " +
                             "FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " +
                             "WHERE KalkulacijeG.Zakljuceno=1 AND KalkulacijeG.Storno=0 AND KalkulacijeG.MT = " & mMT & " AND KalkulacijeG.Dobavljac = " & mDobavljac & " AND KalkulacijeS.IDArtikla = " & mIDArtikla & " AND KalkulacijeG.VrijediOd <= '" & Format(Now, "yyyy-MM-dd") & "' ORDER BY KalkulacijeG.Broj DESC"

        Dim mdt As DataTable = SelectResult(mSQL, Nothing, True)
        If mdt.Rows.Count > 0 Then
            Return (mdt)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Runs the same query as ZadnjaKalkulacija without the supplier filter, through
    ''' SelectResultThread instead of SelectResult; an empty result also gives Nothing.
    ''' </summary>
    Private Function ZadnjaKalkulacijaMedjuskl(ByVal mMT As Long, ByVal mIDArtikla As Long) As DataTable

        Dim mSQL As String = "SELECT KalkulacijeG.Broj, KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, " +
                             "KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, KalkulacijeG.Godina, " +
                             "KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, KalkulacijeS.NC, " +
                             "KalkulacijeS.FakturnaCijena, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.Ambalaza, " +
                             "KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.VrijediOd " +
                             "FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " +
                             "WHERE KalkulacijeG.Zakljuceno=1 AND KalkulacijeG.Storno=0 AND KalkulacijeG.MT = " & mMT & " AND KalkulacijeS.IDArtikla = " & mIDArtikla & " AND KalkulacijeG.VrijediOd <= '" & Format(Now, "yyyy-MM-dd") & "' ORDER BY KalkulacijeG.Broj DESC"

        Dim mdt As DataTable = SelectResultThread(mSQL)
        If mdt.Rows.Count > 0 Then Return (mdt) Else Return Nothing

    End Function


    ''' <summary>
    ''' Prints the temporary inventory rows for the current cost centre RTMT that were not loaded,
    ''' meaning those with KalkulacijaOK = 0.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try

            ' Errors from this call are swallowed so the report is still attempted.
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception

        End Try

        Try
            Dim rptInventuraSBrivovik As New rptInventuraSBrivovik
            Dim mtable As DataTable

            ' Grouping sums Kolicina per article, EAN, name, cash register and MPC, so the same
            ' article appears once for each register and price.
            mtable = SelectResult(" Select MT, Kasa, IDArtikla, Naziv,sum(Kolicina) as Kolicina, MPC, KalkulacijaOK, EAN " _
                                  & " from TMP_InventuraSBrivovik " _
                                  & " where KalkulacijaOK = 0 and MT = " & RTMT _
                                  & " group by IDArtikla, EAN, Naziv, MT, Kasa, MPC, KalkulacijaOK ", Nothing, True)

            rptInventuraSBrivovik.SetDataSource(mtable)
            frmCR.CrystalReportViewer1.ReportSource = rptInventuraSBrivovik

            ' Each caption goes through ml_string with a number and a fallback text, so the
            ' report's labels use the same translations as the rest of the program.
            rptInventuraSBrivovik.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptInventuraSBrivovik.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rptInventuraSBrivovik.SetParameterValue("mRB", ml_string(57, "RB"))
            rptInventuraSBrivovik.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            rptInventuraSBrivovik.SetParameterValue("mKolicina", ml_string(446, "Količina"))


            rptInventuraSBrivovik.SetParameterValue("NaslovDokumenta", ml_string(6392, "Ispis artikala koji nisu učitani jer nedostaje kalkulacija ili uopće ne postoje u matičnim podacima "))
            rptInventuraSBrivovik.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptInventuraSBrivovik.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptInventuraSBrivovik.SetParameterValue("Tel", mTelefon)
            rptInventuraSBrivovik.SetParameterValue("Fax", mFax)
            rptInventuraSBrivovik.SetParameterValue("Ziro", mZiro)
            rptInventuraSBrivovik.SetParameterValue("MB", mOIB)

            rptInventuraSBrivovik.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptInventuraSBrivovik.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptInventuraSBrivovik.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptInventuraSBrivovik.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The footer line combines the application version, machine name, current user and
            ' print time.
            rptInventuraSBrivovik.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
            rptInventuraSBrivovik.SetParameterValue("MT", lblMT.Text)


            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()


        Catch ex As Exception
            ' The failure path calls poruka_radim with True and does not display the exception
            ' itself.
            poruka_radim(True, "", "")
        End Try


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Grid(True)
    End Sub


End Class
