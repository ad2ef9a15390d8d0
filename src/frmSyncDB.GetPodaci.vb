' Builds one row of a source-versus-destination check. For one document type and cost centre, it
' runs the same aggregate SQL on two open connections over one date range, compares the single
' rows returned and passes the formatted totals and a status to DodajUTablicu. GET_Podaci has
' nineteen blocks chosen by VrstaDok, and each follows the same steps: build SQLizraz, load it
' into dtS from the source and dtP from the destination, set UsporedbaOK, build QIzvor and
' QOdrediste, then call DodajUTablicu. Warehouse documents are netted, so closed documents count
' positively and reversed ones negatively. Errors end the call with a message box.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class frmSyncDB
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compares one document type's totals for cost centre MT between the source (SQLConnIzvor) and
    ''' the destination (SQLConnOdrediste), then adds one row for it through DodajUTablicu. VrstaDok
    ''' picks the block: 1 to 18 are warehouse documents and 19 is till receipts for till BrBrivovik.
    ''' Any other value matches no block, so no query runs and no row is added. Both connections
    ''' must already be open, because this method never opens or closes them.
    ''' </summary>
    Private Sub GET_Podaci(ByVal VrstaDok As Integer, ByVal MT As Long, ByVal BrBrivovik As Long, ByVal SQLConnIzvor As SqlClient.SqlConnection, ByVal SQLConnOdrediste As SqlClient.SqlConnection, ByVal DatumOd As DateTime, ByVal DatumDo As DateTime)

        ' SQLComm1 always runs on the source and fills dtS. SQLComm2 always runs on the
        ' destination and fills dtP. Every block keeps this pairing, so dtS values are source
        ' totals and dtP values are destination totals.
        Dim SQLComm1 As SqlCommand = New SqlCommand("", SQLConnIzvor)
        ' Both commands live for the whole call and are shared by whichever block runs. Inside a
        ' block, only CommandText is set.
        Dim SQLComm2 As SqlCommand = New SqlCommand("", SQLConnOdrediste)

        ' A timeout of 0 lets a query run with no time limit. A slow aggregate over a long date
        ' range then keeps the form waiting instead of failing with a timeout exception.
        SQLComm2.CommandTimeout = 0
        SQLComm1.CommandTimeout = 0

        ' Both commands get the same four parameters with the same values, and each block runs the
        ' identical SQL text on both sides. That is what makes the two result rows comparable
        ' column by column. Only the till-receipt query uses @BrBrivovik; the other queries carry it
        ' unused.
        SQLComm1.Parameters.AddWithValue("@MT", MT)
        ' AddWithValue takes the SQL type from the .NET value, so MT and BrBrivovik go as bigint
        ' and the two dates as datetime.
        SQLComm1.Parameters.AddWithValue("@BrBrivovik", BrBrivovik)
        SQLComm1.Parameters.AddWithValue("@DatumOd", DatumOd.Date)
        ' The end date is moved to 23:59:59 of its own day so that BETWEEN takes in documents from
        ' the whole last day. Only the calendar days count, never the times picked. Example: a
        ' DatumOd of 09:10 becomes 00:00:00 of that day, and a DatumDo of 14:30 becomes 23:59:59
        ' of that day.
        SQLComm1.Parameters.AddWithValue("@DatumDo", DatumDo.Date.Add(New TimeSpan(23, 59, 59)))

        ' The destination gets exactly the same bounds as the source. Changing one pair without
        ' the other would compare two different periods.
        SQLComm2.Parameters.AddWithValue("@MT", MT)
        SQLComm2.Parameters.AddWithValue("@BrBrivovik", BrBrivovik)
        SQLComm2.Parameters.AddWithValue("@DatumOd", DatumOd.Date)
        SQLComm2.Parameters.AddWithValue("@DatumDo", DatumDo.Date.Add(New TimeSpan(23, 59, 59)))

        Dim dbReader As SqlDataReader

        ' Each block writes its SQL here once and hands the same string to both commands, so an
        ' edit to a block's SQL affects source and destination alike.
        Dim SQLizraz As String = ""
        ' All blocks share dtS and dtP. Each If tests a different VrstaDok, so at most one block
        ' runs per call and each table is loaded once. The Rows(0) reads rely on that, because a
        ' second Load into the same table would add rows to those already there.
        Dim dtS As DataTable = New DataTable
        Dim dtP As DataTable = New DataTable

        ' Any exception lands in the Catch at the end. That covers the settings lookup, either
        ' query and the value comparisons. DodajUTablicu is then not reached, so this document
        ' type gets no row and the error only appears in a message box.
        Try

            '**************************************************
            '*******USPOREDBA MJESTA TROŠKA********************

            If VrstaDok = 19 Then

                ' The settings are looked up in DictPostavkeRadaMT by cost centre. Here they only
                ' decide whether NV takes part in the comparison below.
                Dim Postavke As clsPostavkeRadaMT = DictPostavkeRadaMT.Item(MT)

                ' This stays False unless the second branch below matches. All three branches
                ' require IDDB_OVEBAZE = IDDB_GLAVNEDB, so when that does not hold none of them
                ' runs and NV is left out of the comparison.
                Dim PodaciPrenijeti As Boolean = False

                ' This database is both the main database and the cost centre's database, so NV is
                ' not compared.
                If Postavke.IDDB_OVEBAZE = Postavke.IDDB_GLAVNEDB And Postavke.IDDB_OVEBAZE = Postavke.IDDB_MTDB Then
                    ' Example: with IDDB_OVEBAZE, IDDB_GLAVNEDB and IDDB_MTDB all equal to 4, this
                    ' branch matches, and only UkRacuna and UkIznos are compared.
                    PodaciPrenijeti = False
                ElseIf Postavke.IDDB_OVEBAZE = Postavke.IDDB_GLAVNEDB And Postavke.IDDB_OVEBAZE <> Postavke.IDDB_MTDB And Postavke.MT_ULDOK = True Then
                    ' Example: IDDB_OVEBAZE and IDDB_GLAVNEDB are both 1, IDDB_MTDB is 2 and
                    ' MT_ULDOK is True. This is the only combination that sets PodaciPrenijeti and
                    ' brings NV into the comparison.
                    PodaciPrenijeti = True
                ElseIf Postavke.IDDB_OVEBAZE = Postavke.IDDB_GLAVNEDB And Postavke.IDDB_OVEBAZE <> Postavke.IDDB_MTDB And Postavke.MT_ULDOK = False Then
                    ' The database IDs match the branch above, but MT_ULDOK is False. NV is still
                    ' shown in both texts but is not compared.
                    PodaciPrenijeti = False
                End If

                ' Till receipts are picked by Datum rather than by a closing date, and by till
                ' number. There is no reversal part, so each receipt in the range counts once.
                ' COUNT(distinct BrRacuna) counts receipt numbers, not lines, so a receipt with
                ' five lines adds 1. The inner join drops a receipt that has no lines in
                ' MPRStavke. Example: receipt A has 2 pieces at MPC 3.00 and NC 2.00, and receipt
                ' B has 1 piece at MPC 10.00 and NC 7.00. That gives UkRacuna 2, NV 11.00 and
                ' UkIznos 16.00.
                SQLizraz = " Select COUNT(distinct mprg.BrRacuna) as UkRacuna, " & _
                        "isnull(SUM(mprs.Kolicina*mprs.NC),0) as NV, " & _
                        "isnull(SUM(mprs.Kolicina*mprs.MPC),0) as UkIznos " & _
                        "from MPRStavke mprs " & _
                        " inner join MPRGlava mprg on mprg.ID = mprs.ID " & _
                        " where mprg.MT=@MT and mprg.Kasa=@BrBrivovik and mprg.Datum between @DatumOd and @DatumDo"

                ' The source always runs first. If it fails, the destination query never runs and
                ' the Catch reports the error.
                SQLComm1.CommandText = SQLizraz
                ' Each reader is closed before the next command runs. Without MARS, an open reader
                ' blocks any further command on the same SqlConnection.
                dbReader = SQLComm1.ExecuteReader
                ' Load gives dtS the column names of the SELECT, so the reads below find UkRacuna,
                ' NV and UkIznos by name. Renaming an alias in SQLizraz means renaming it in every
                ' Rows(0) read of this block as well.
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                ' If the destination query fails after the source succeeded, dtS is filled but no
                ' row is added, because the exception skips everything below.
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                ' -1 means at least one side returned no row, 1 means some compared total differs,
                ' and 0 means all compared totals are equal. DodajUTablicu gets the value
                ' unchanged.
                Dim UsporedbaOK As Integer = -1

                ' -1 is kept whenever either table has no row, whatever the other side holds.
                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then

                    ' With PodaciPrenijeti True, NV is compared together with UkRacuna and
                    ' UkIznos; with it False, only UkRacuna and UkIznos are compared. Example:
                    ' both sides have 12 receipts and UkIznos 540.00, but NV is 300.00 against
                    ' 295.00. The result is 1 when PodaciPrenijeti is True and 0 when it is False.
                    ' The comparison is exact, so 540.00 against 540.01 counts as a difference.
                    If (dtP.Rows(0)("UkRacuna") <> dtS.Rows(0)("UkRacuna") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkIznos") <> dtS.Rows(0)("UkIznos")) And PodaciPrenijeti Then
                        ' Or does not short-circuit, so every cell pair is read and compared. The
                        ' cells are Objects, so <> compares them through late binding by their
                        ' runtime values.
                        UsporedbaOK = 1
                    ElseIf (dtP.Rows(0)("UkRacuna") <> dtS.Rows(0)("UkRacuna") Or dtP.Rows(0)("UkIznos") <> dtS.Rows(0)("UkIznos")) And PodaciPrenijeti = False Then
                        ' Example: PodaciPrenijeti is False, the source has 12 receipts and the
                        ' destination 11, and UkIznos is equal. This branch gives 1.
                        UsporedbaOK = 1
                    Else
                        ' This is reached when nothing compared differs. That includes the case
                        ' where only NV differs and PodaciPrenijeti is False.
                        UsporedbaOK = 0
                    End If

                End If

                ' The source and destination texts are built separately. A side without a row
                ' shows dashes while the other side still shows its numbers.
                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                ' Numbers become text through concatenation, which follows the current culture, so
                ' the decimal separator depends on the machine's regional settings. These strings
                ' are for display only, and the comparison above used the raw cell values.
                If dtS.Rows.Count > 0 Then

                    ' The labels are padded with spaces to one width, so each value starts in the
                    ' same column. Keep the padding when adding a line.
                    QIzvor = "Uk.računa         : " & dtS.Rows(0)("UkRacuna") & vbNewLine & _
                               "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                               "Uk.Iznos          : " & dtS.Rows(0)("UkIznos")

                Else
                    ' These are the same labels with "-" in place of numbers, used when the source
                    ' returned no row.
                    QIzvor = "Uk.računa         : -" & vbNewLine & _
                                      "NV                : -" & vbNewLine & _
                                       "Uk.Iznos          : -"
                End If

                If dtP.Rows.Count > 0 Then

                    ' The labels and their order match QIzvor, so line n of each text holds the
                    ' same total.
                    QOdrediste = "Uk.računa         : " & dtP.Rows(0)("UkRacuna") & vbNewLine & _
                               "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                               "Uk.Iznos          : " & dtP.Rows(0)("UkIznos")

                Else
                    QOdrediste = "Uk.računa         : -" & vbNewLine & _
                                      "NV                : -" & vbNewLine & _
                                       "Uk.Iznos          : -"
                End If

                ' The till block passes the till number both in the caption and as the last
                ' argument. Every warehouse block passes 0 there.
                DodajUTablicu(19, "Zaključeni računi Kasa: " & BrBrivovik, QIzvor, QOdrediste, UsporedbaOK, BrBrivovik)

            End If

            '**************************************************
            '*******USPOREDBA PRIMKE UGO***********************

            If VrstaDok = 1 Then

                ' Every warehouse query has this shape. The first part takes documents closed in
                ' the range (DatumZaklj) that are not reversed. The second part takes reversed
                ' documents whose DatumStorno falls in the range, with the amounts and quantities
                ' negated. The outer select adds the two rows. UkBroj adds both counts, so a
                ' reversal adds 1 to the number of documents rather than taking 1 off. UkArtikala
                ' is 0 in the second part, so it counts distinct articles on non-reversed
                ' documents only. Example: 3 receipts closed in range with NV 500.00 and 40
                ' pieces, plus 1 reversed in range with NV 120.00 and 10 pieces, give UkBroj 4, NV
                ' 380.00 and UkKolicina 30.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina from" & _
                         " (Select COUNT(distinct prg.BrojPrimke) as UkBroj,isnull(SUM(prs.Kolicina*prs.nc),0) as NV,COUNT(distinct prs.IDArtikla) as UkArtikala," & _
                         " isnull(SUM(prs.Kolicina),0) as UkKolicina from PrimkeG prg" & _
                         " inner join PrimkeS prs on prg.ID=prs.IDGlave" & _
                         " where prg.MT = @MT and prg.DatumZaklj between @DatumOd and @DatumDo" & _
                         " and prg.VrstaSkladista='U' and prg.Zakljuceno=1 and prg.Storno=0" & _
                         " UNION ALL" & _
                         " Select COUNT(distinct prg.BrojPrimke) as UkBroj,-isnull(SUM(prs.Kolicina*prs.nc),0) as NV,0 as UkArtikala," & _
                         "-isnull(SUM(prs.Kolicina),0) as UkKolicina from PrimkeG prg" & _
                         " inner join PrimkeS prs on prg.ID=prs.IDGlave" & _
                         " where prg.MT = @MT and prg.DatumStorno between @DatumOd and @DatumDo" & _
                         " and prg.VrstaSkladista='U' and prg.Zakljuceno=1 and prg.Storno=1)x"

                ' Example: a receipt that is both closed and reversed inside the range has Storno
                ' 1, so it is left out of the first part and counted only in the second. For that
                ' receipt alone, this gives UkBroj 1 with NV and UkKolicina negative, for instance
                ' NV -120.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                ' UsporedbaOK, QIzvor and QOdrediste are declared inside the If, so each block has
                ' its own and nothing carries over from one block to another.
                Dim UsporedbaOK As Integer = -1

                ' The outer SELECT aggregates with no GROUP BY, so it returns one row even when no
                ' document matches. In that case all four totals are 0, and two empty periods
                ' compare as equal, giving 0.
                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Every column on both sides is a COUNT, a constant 0 or a value wrapped in
                    ' isnull, and the outer SUM adds two such rows. So none of them comes back as
                    ' DBNull, and the <> tests compare values exactly.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Then
                        ' One differing total is enough. Example: UkBroj 4 and NV 380.00 on both
                        ' sides, but UkArtikala 12 against 11, gives 1.
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                ' Adding a total to a block means adding it in four places: the SQL, the
                ' comparison and both display texts.
                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -"

                End If

                ' The status and both texts go out together with number 1 and the caption. Nothing
                ' is returned to the caller.
                DodajUTablicu(1, "Primka UGO", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If


            '**************************************************
            '*******USPOREDBA PRIMKE TRG***********************
            If VrstaDok = 2 Then

                ' This block adds MPV (Kolicina × MPC) to the netting used for 'U' receipts, for
                ' the 'T' warehouse type. In both parts it leaves out receipts whose PrimkeG.ID is
                ' found among the Kalkulacijeg IDs with Deviznakalk=1. VrstaDok 10 picks the same
                ' receipts with IN instead of NOT IN. Example: a line of 4 pieces at NC 2.50 and
                ' MPC 3.75 adds 10.00 to NV and 15.00 to MPV.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV from" & _
                             " (Select COUNT(distinct prg.BrojPrimke) as UkBroj,isnull(SUM(prs.Kolicina*prs.nc),0) as NV,COUNT(distinct prs.IDArtikla) as UkArtikala," & _
                             " isnull(SUM(prs.Kolicina),0) as UkKolicina,isnull(SUM(prs.Kolicina*prs.MPC),0) as MPV from PrimkeG prg" & _
                             " inner join PrimkeS prs on prg.ID=prs.IDGlave" & _
                             " where prg.MT = @MT and prg.DatumZaklj between @DatumOd and @DatumDo" & _
                             " and prg.VrstaSkladista='T' and prg.Zakljuceno=1 and prg.Storno=0 and prg.ID not in (Select ID from Kalkulacijeg where Deviznakalk=1)" & _
                             " UNION ALL" & _
                             " Select COUNT(distinct prg.BrojPrimke) as UkBroj,-isnull(SUM(prs.Kolicina*prs.nc),0) as NV,0 as UkArtikala," & _
                             "-isnull(SUM(prs.Kolicina),0) as UkKolicina, -isnull(SUM(prs.Kolicina*prs.MPC),0) as MPV from PrimkeG prg" & _
                             " inner join PrimkeS prs on prg.ID=prs.IDGlave" & _
                             " where prg.MT = @MT and prg.DatumStorno between @DatumOd and @DatumDo" & _
                             " and prg.VrstaSkladista='T' and prg.Zakljuceno=1 and prg.ID not in (Select ID from Kalkulacijeg where Deviznakalk=1) and prg.Storno=1)x"

                ' Together with VrstaDok 10, this splits closed 'T' receipts by whether their ID
                ' appears among the Kalkulacijeg IDs with Deviznakalk=1, so a given receipt falls
                ' in at most one of the two rows.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Five totals are compared here, MPV included. Example: both sides agree on
                    ' UkBroj, NV, UkArtikala and UkKolicina, but MPV is 150.00 against 149.50, so
                    ' the result is 1.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"
                End If

                ' A destination with no row shows five dashes against the source's five numbers,
                ' and the status stays -1.
                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtP.Rows(0)("MPV")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"

                End If

                DodajUTablicu(2, "Primka TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA MEĐUSKLADIŠNI ULAZ UGO***********************

            If VrstaDok = 3 Then

                ' One table holds transfers in both directions. Here Ulaz=1 with Dopremno = @MT
                ' picks the receiving side, while VrstaDok 11 and 12 use Ulaz=0 with Otpremno =
                ' @MT. Documents are counted by distinct RbMedjuskl. Reversed transfers are taken
                ' by DatumStorno with NV and quantity negated.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina from " & _
                        " (Select COUNT(distinct dokg.RbMedjuskl) as UkBroj, isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala, " & _
                        " isnull(SUM(doks.Kolicina),0) as UkKolicina from MedjusklG dokg " & _
                        " inner join MedjusklS doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Dopremno = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.Ulaz=1" & _
                        " UNION ALL " & _
                        " Select COUNT(distinct dokg.RbMedjuskl) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV, 0 as UkArtikala," & _
                        "-isnull(SUM(doks.Kolicina),0) as UkKolicina from MedjusklG dokg " & _
                        " inner join Medjuskls doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Dopremno = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.Ulaz=1)x"


                ' Example: 2 inbound transfers of 10 pieces each at NC 3.00, closed in the range
                ' and not reversed, give UkBroj 2, NV 60.00 and UkKolicina 20. UkArtikala is the
                ' number of different articles on them.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Four totals are compared, as for VrstaDok 1. There is no MPV because this
                    ' 'U' query does not select it.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                   "NV                : -" & vbNewLine & _
                                   "Uk.artikala       : -" & vbNewLine & _
                                   "Uk. količina      : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                 "NV                : -" & vbNewLine & _
                                 "Uk.artikala       : -" & vbNewLine & _
                                 "Uk. količina      : -"

                End If

                ' This caption is for the receiving side. VrstaDok 11 reports the sending side of
                ' the same table under its own caption.
                DodajUTablicu(3, "Međuskladišni ulaz UGO", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA MEĐUSKLADIŠNI ULAZ TRG***********************

            If VrstaDok = 4 Then

                ' This is the 'T' version of the inbound transfer query, with MPV negated in the
                ' reversal part like NV. Example: 2 closed transfers with NV 200.00 and MPV 260.00
                ' in total, plus 1 reversal with NV 50.00 and MPV 65.00, give UkBroj 3, NV 150.00
                ' and MPV 195.00.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV from " & _
                        " (Select COUNT(distinct dokg.RbMedjuskl) as UkBroj, isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala, " & _
                        " isnull(SUM(doks.Kolicina),0) as UkKolicina,isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from MedjusklG dokg " & _
                        " inner join MedjusklS doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Dopremno = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.Ulaz=1" & _
                        " UNION ALL " & _
                        " Select COUNT(distinct dokg.RbMedjuskl) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV, 0 as UkArtikala," & _
                        "-isnull(SUM(doks.Kolicina),0) as UkKolicina,-isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from MedjusklG dokg " & _
                        " inner join Medjuskls doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Dopremno = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.Ulaz=1)x"


                ' Example: both databases hold the 2 closed transfers from the comment above, but
                ' only the source holds the reversal. The source then shows UkBroj 3, NV 150.00
                ' and MPV 195.00, the destination shows UkBroj 2, NV 200.00 and MPV 260.00, and
                ' the result is 1.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' All five totals are compared, MPV included, so a difference in MPC values
                    ' alone gives 1.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtS.Rows(0)("MPV")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                      "NV                : -" & vbNewLine & _
                                      "Uk.artikala       : -" & vbNewLine & _
                                      "Uk. količina      : -" & vbNewLine & _
                                      "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtP.Rows(0)("MPV")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"
                End If

                DodajUTablicu(4, "Međuskladišni ulaz TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If


            '**************************************************
            '*******USPOREDBA POVRAT UGO***********************

            If VrstaDok = 5 Then

                ' Returns are counted by distinct BrojPovrata for the cost centre. Quantity and NV
                ' are summed as stored; signs are flipped only for reversed returns, not because
                ' the document is a return. Example: 2 returns of 5 pieces each at NC 4.00, none
                ' reversed, give UkBroj 2, UkKolicina 10 and NV 40.00.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina from" & _
                        " (Select COUNT(distinct dokg.BrojPovrata) as UkBroj,isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala," & _
                        " isnull(SUM(doks.Kolicina),0) as UkKolicina from PovratG dokg" & _
                        " inner join PovratS doks on dokg.ID=doks.IDGlave" & _
                        " where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=0" & _
                        " UNION ALL" & _
                        " Select COUNT(distinct dokg.BrojPovrata) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV,0 as UkArtikala," & _
                        "-isnull(SUM(doks.Kolicina),0) as UkKolicina from PovratG dokg" & _
                        " inner join PovratS doks on dokg.ID=doks.IDGlave" & _
                        " where dokg.MT = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=1)x"

                ' Example with a reversal: the 2 returns from the example above, plus an earlier
                ' return of 5 pieces at NC 4.00 reversed in the range, give UkBroj 3, UkKolicina 5
                ' and NV 20.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Four totals are compared. A destination missing that reversal would show
                    ' UkBroj 2, UkKolicina 10 and NV 40.00, and the result would be 1.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                        "NV                : -" & vbNewLine & _
                                        "Uk.artikala       : -" & vbNewLine & _
                                        "Uk. količina      : -"
                End If


                DodajUTablicu(5, "Povrat UGO", QIzvor, QOdrediste, UsporedbaOK, 0)


            End If

            '**************************************************
            '*******USPOREDBA POVRAT TRG***********************

            If VrstaDok = 6 Then

                ' This is the 'T' version of the returns query, with MPV negated in the reversal
                ' part.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV from" & _
                         " (Select COUNT(distinct dokg.BrojPovrata) as UkBroj,isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala," & _
                         " isnull(SUM(doks.Kolicina),0) as UkKolicina,isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from PovratG dokg" & _
                         " inner join PovratS doks on dokg.ID=doks.IDGlave" & _
                         " where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                         " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=0" & _
                         " UNION ALL" & _
                         " Select COUNT(distinct dokg.BrojPovrata) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV,0 as UkArtikala," & _
                         "-isnull(SUM(doks.Kolicina),0) as UkKolicina, -isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from PovratG dokg" & _
                         " inner join PovratS doks on dokg.ID=doks.IDGlave" & _
                         " where dokg.MT = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                         " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=1)x"

                ' Example: one 'T' return of 2 pieces at NC 5.00 and MPC 8.00 gives NV 10.00 and
                ' MPV 16.00. If it is also reversed in the range, only the second part counts it,
                ' giving UkBroj 1, UkArtikala 0, UkKolicina -2, NV -10.00 and MPV -16.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Five totals are compared, MPV included.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                     "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                     "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                     "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                     "MPV               : " & dtS.Rows(0)("MPV")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                      "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                     "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                     "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                     "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                     "MPV               : " & dtP.Rows(0)("MPV")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"
                End If

                DodajUTablicu(6, "Povrat TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA SASTAVNICA UGO***********************
            If VrstaDok = 7 Then

                ' Assemblies come from ProizvodnjaG and ProizvodnjaS and are counted by distinct
                ' BrojProizvodnje. NV2 values the lines at VPCInterna instead of NC and is negated
                ' in the reversal part with the other amounts. Example: 3 pieces at NC 6.00 and
                ' VPCInterna 8.00 give NV 18.00 and NV2 24.00.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.NV2) as NV2 from" & _
                              " (Select COUNT(distinct dokg.BrojProizvodnje) as UkBroj,isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala," & _
                              " isnull(SUM(doks.Kolicina),0) as UkKolicina,isnull(SUM(doks.Kolicina*doks.VPCInterna),0) as NV2 from ProizvodnjaG dokg" & _
                              " inner join ProizvodnjaS doks on dokg.ID=doks.IDGlave" & _
                              " where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                              " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=0" & _
                              " UNION ALL" & _
                              " Select COUNT(distinct dokg.BrojProizvodnje) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV,0 as UkArtikala," & _
                              "-isnull(SUM(doks.Kolicina),0) as UkKolicina, -isnull(SUM(doks.Kolicina*doks.VPCInterna),0) as NV2 from ProizvodnjaG dokg" & _
                              " inner join ProizvodnjaS doks on dokg.ID=doks.IDGlave" & _
                              " where dokg.MT = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                              " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=1)x"

                ' Example of netting for assemblies: the 3 pieces from the example above (NV
                ' 18.00, NV2 24.00), plus an earlier assembly of 1 piece at NC 6.00 and VPCInterna
                ' 8.00 reversed in the range, give UkBroj 2, UkKolicina 2, NV 12.00 and NV2 16.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' NV2 is compared as the fifth total, so a difference only in VPCInterna
                    ' values gives 1.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("NV2") <> dtS.Rows(0)("NV2") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                    "NV (VPC interna)  : " & dtS.Rows(0)("NV2")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                          "NV                : -" & vbNewLine & _
                                          "Uk.artikala       : -" & vbNewLine & _
                                          "Uk. količina      : -" & vbNewLine & _
                                          "NV (VPC interna)  : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                               "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                               "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                               "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                               "NV (VPC interna)  : " & dtP.Rows(0)("NV2")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                          "NV                : -" & vbNewLine & _
                                          "Uk.artikala       : -" & vbNewLine & _
                                          "Uk. količina      : -" & vbNewLine & _
                                          "NV (VPC interna)  : -"
                End If

                DodajUTablicu(7, "Sastavnica UGO", QIzvor, QOdrediste, UsporedbaOK, 0)
            End If

            '**************************************************
            '*******USPOREDBA SASTAVNICA TRG***********************
            If VrstaDok = 8 Then

                ' This is the 'T' version of the assembly query and carries both MPV and NV2. Both
                ' are negated in the reversal part.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV,SUM(x.NV2) as NV2 from" & _
                              " (Select COUNT(distinct dokg.BrojProizvodnje) as UkBroj,isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala," & _
                              " isnull(SUM(doks.Kolicina),0) as UkKolicina,isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV,isnull(SUM(doks.Kolicina*doks.VPCInterna),0) as NV2 from ProizvodnjaG dokg" & _
                              " inner join ProizvodnjaS doks on dokg.ID=doks.IDGlave" & _
                              " where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                              " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=0" & _
                              " UNION ALL" & _
                              " Select COUNT(distinct dokg.BrojProizvodnje) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV,0 as UkArtikala," & _
                              "-isnull(SUM(doks.Kolicina),0) as UkKolicina, -isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV,-isnull(SUM(doks.Kolicina*doks.VPCInterna),0) as NV2 from ProizvodnjaG dokg" & _
                              " inner join ProizvodnjaS doks on dokg.ID=doks.IDGlave" & _
                              " where dokg.MT = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                              " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=1)x"

                ' NV, MPV and NV2 price the same quantities at NC, MPC and VPCInterna. Example: 2
                ' pieces at NC 5.00, MPC 9.00 and VPCInterna 7.00 give 10.00, 18.00 and 14.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' All six totals are compared, and any one that differs gives 1.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Or dtP.Rows(0)("NV2") <> dtS.Rows(0)("NV2") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtS.Rows(0)("MPV") & vbNewLine & _
                    "NV (VPC interna)  : " & dtS.Rows(0)("NV2")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                         "NV                : -" & vbNewLine & _
                                         "Uk.artikala       : -" & vbNewLine & _
                                         "Uk. količina      : -" & vbNewLine & _
                                         "MPV               : -" & vbNewLine & _
                                         "NV (VPC interna)  : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtP.Rows(0)("MPV") & vbNewLine & _
                    "NV (VPC interna)  : " & dtP.Rows(0)("NV2")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                         "NV                : -" & vbNewLine & _
                                         "Uk.artikala       : -" & vbNewLine & _
                                         "Uk. količina      : -" & vbNewLine & _
                                         "MPV               : -" & vbNewLine & _
                                         "NV (VPC interna)  : -"
                End If

                DodajUTablicu(8, "Sastavnica TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA DEVIZNA KALKULACIJA*************************

            If VrstaDok = 9 Then

                ' Foreign-currency calculations are KalkulacijeG rows with DeviznaKalk=1, joined
                ' to KalkulacijeS on doks.ID rather than an IDGlave column. The amounts are plain
                ' sums of the stored line values with no Kolicina factor, and the row has no
                ' quantity column. The margin comes from Marza_Kn and is returned as MarzaIznos.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.FakturnaCijena) as FakturnaCijena, SUM(x.NV) as NV,SUM(x.MarzaIznos) as MarzaIznos, sum(x.UkArtikala) as UkArtikala,SUM(x.MPV) as MPV from " & _
                               " (Select COUNT(distinct dokg.Broj) as UkBroj, isnull(SUM(doks.FakturnaCijena),0) as FakturnaCijena, isnull(SUM(doks.nc),0) as NV,isnull(SUM(doks.Marza_Kn),0) as MarzaIznos,COUNT(distinct doks.IDArtikla) as UkArtikala, isnull(SUM(doks.MPC),0) as MPV from KalkulacijeG dokg " & _
                                " inner join KalkulacijeS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                                " and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.DeviznaKalk=1" & _
                                " UNION ALL" & _
                                " Select COUNT(distinct dokg.Broj) as UkBroj, -isnull(SUM(doks.FakturnaCijena),0) as FakturnaCijena, -isnull(SUM(doks.nc),0) as NV,-isnull(SUM(doks.Marza_Kn),0) as MarzaIznos,0 as UkArtikala, -isnull(SUM(doks.MPC),0) as MPV from KalkulacijeG dokg " & _
                                        " inner join KalkulacijeS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                                        " and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.DeviznaKalk=1)x"

                ' Unlike most blocks, the reversal part here filters on DatumZaklj rather than
                ' DatumStorno, so a reversed calculation is netted in the period in which it was
                ' closed. No VrstaSkladista filter is applied, so both warehouse types count.
                ' Example: two lines with NC 10.00 and 4.50 add 14.50 to NV whatever their
                ' quantities.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Six totals are compared, FakturnaCijena and MarzaIznos among them, and each
                    ' is compared exactly like the counts.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("FakturnaCijena") <> dtS.Rows(0)("FakturnaCijena") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("MarzaIznos") <> dtS.Rows(0)("MarzaIznos") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                                            "Fakturni iznos    : " & dtS.Rows(0)("FakturnaCijena") & vbNewLine & _
                                            "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                                             "Iznos marže       : " & dtS.Rows(0)("MarzaIznos") & vbNewLine & _
                                             "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                                             "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                           "Fakturni iznos    : -" & vbNewLine & _
                                           "NV                : -" & vbNewLine & _
                                           "Iznos marže       : -" & vbNewLine & _
                                           "Uk.artikala       : -" & vbNewLine & _
                                           "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                          "Fakturni iznos    : " & dtP.Rows(0)("FakturnaCijena") & vbNewLine & _
                          "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                           "Iznos marže       : " & dtP.Rows(0)("MarzaIznos") & vbNewLine & _
                           "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                           "MPV               : " & dtP.Rows(0)("MPV")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                           "Fakturni iznos    : -" & vbNewLine & _
                                           "NV                : -" & vbNewLine & _
                                           "Iznos marže       : -" & vbNewLine & _
                                           "Uk.artikala       : -" & vbNewLine & _
                                           "MPV               : -"
                End If

                DodajUTablicu(9, "Devizna kalkulacija", QIzvor, QOdrediste, UsporedbaOK, 0)
            End If

            '**************************************************
            '*******USPOREDBA DEVIZNA PRIMKA*************************
            If VrstaDok = 10 Then

                ' UNION ALL pairs columns by position, not by name. Both inner parts therefore
                ' list UkBroj, NV, UkArtikala, UkKolicina, MPV, FakturnaCijena and MarzaIznos in
                ' the same order, even though the outer select names them in a different order.
                ' Keep the two parts in step when editing either one. Only receipts whose
                ' PrimkeG.ID is found among the Kalkulacijeg IDs with Deviznakalk=1 are counted
                ' here. Here FakturnaCijena and MarzaIznos are multiplied by Kolicina: 2 pieces at
                ' FakturnaCijena 5.00 and MarzaIznos 1.50 give 10.00 and 3.00.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.FakturnaCijena) as FakturnaCijena,SUM(x.NV) as NV,SUM(x.MarzaIznos) as MarzaIznos, sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV  from " & _
                               " (Select COUNT(distinct prg.BrojPrimke) as UkBroj,isnull(SUM(prs.Kolicina*prs.nc),0) as NV,COUNT(distinct prs.IDArtikla) as UkArtikala, " & _
                               " isnull(SUM(prs.Kolicina),0) as UkKolicina,isnull(SUM(prs.Kolicina*prs.MPC),0) as MPV, isnull(SUM(prs.Kolicina*prs.FakturnaCijena),0) as FakturnaCijena,isnull(SUM(prs.Kolicina*prs.MarzaIznos),0) as MarzaIznos from PrimkeG prg " & _
                               " inner join PrimkeS prs on prg.ID=prs.IDGlave " & _
                               " where prg.MT = @MT and prg.DatumZaklj between @DatumOd and @DatumDo" & _
                               " and prg.VrstaSkladista='T' and prg.Zakljuceno=1 and prg.Storno=0  and prg.ID in (Select ID from Kalkulacijeg where Deviznakalk=1) " & _
                               " UNION ALL " & _
                               " Select COUNT(distinct prg.BrojPrimke) as UkBroj,-isnull(SUM(prs.Kolicina*prs.nc),0) as NV,0 as UkArtikala,-isnull(SUM(prs.Kolicina),0) as UkKolicina, " & _
                               " -isnull(SUM(prs.Kolicina*prs.MPC),0) as MPV, -isnull(SUM(prs.Kolicina*prs.FakturnaCijena),0) as FakturnaCijena, -isnull(SUM(prs.Kolicina*prs.MarzaIznos),0) as MarzaIznos from PrimkeG prg " & _
                               " inner join PrimkeS prs on prg.ID=prs.IDGlave" & _
                               " where prg.MT = @MT and prg.DatumStorno between @DatumOd and @DatumDo" & _
                               " and prg.VrstaSkladista='T' and prg.Zakljuceno=1  and prg.ID in (Select ID from Kalkulacijeg where Deviznakalk=1) " & _
                               " and prg.Storno=1)x"

                ' Example of netting: one foreign-currency receipt of 2 pieces at FakturnaCijena
                ' 5.00 and MarzaIznos 1.50 closed in the range, plus another with the same lines
                ' reversed in the range, give UkBroj 2, while FakturnaCijena, MarzaIznos and
                ' UkKolicina are all 0.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Seven totals are compared here, the most of any block together with VrstaDok
                    ' 18.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("FakturnaCijena") <> dtS.Rows(0)("FakturnaCijena") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("MarzaIznos") <> dtS.Rows(0)("MarzaIznos") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                                            "Fakturni iznos    : " & dtS.Rows(0)("FakturnaCijena") & vbNewLine & _
                                            "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                                             "Iznos marže       : " & dtS.Rows(0)("MarzaIznos") & vbNewLine & _
                                             "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                                             "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                                             "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                           "Fakturni iznos    : -" & vbNewLine & _
                                           "NV                : -" & vbNewLine & _
                                           "Iznos marže       : -" & vbNewLine & _
                                           "Uk. količina      : -" & vbNewLine & _
                                           "Uk.artikala       : -" & vbNewLine & _
                                           "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                           "Fakturni iznos    : " & dtP.Rows(0)("FakturnaCijena") & vbNewLine & _
                           "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                            "Iznos marže       : " & dtP.Rows(0)("MarzaIznos") & vbNewLine & _
                            "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                            "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                            "MPV               : " & dtP.Rows(0)("MPV")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                          "Fakturni iznos    : -" & vbNewLine & _
                                          "NV                : -" & vbNewLine & _
                                          "Iznos marže       : -" & vbNewLine & _
                                          "Uk. količina      : -" & vbNewLine & _
                                          "Uk.artikala       : -" & vbNewLine & _
                                          "MPV               : -"
                End If

                DodajUTablicu(10, "Devizna primka", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA MEĐUSKLADIŠNI IZLAZ UGO***********************

            If VrstaDok = 11 Then

                ' This reads the same transfer table as VrstaDok 3, seen from the sending cost
                ' centre (Otpremno = @MT, Ulaz=0). A transfer between two cost centres shows up as
                ' outbound for one and inbound for the other when each is checked in turn.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina from " & _
                        " (Select COUNT(distinct dokg.RbMedjuskl) as UkBroj, isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala, " & _
                        " isnull(SUM(doks.Kolicina),0) as UkKolicina from MedjusklG dokg " & _
                        " inner join MedjusklS doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Otpremno = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.Ulaz=0" & _
                        " UNION ALL " & _
                        " Select COUNT(distinct dokg.RbMedjuskl) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV, 0 as UkArtikala," & _
                        "-isnull(SUM(doks.Kolicina),0) as UkKolicina from MedjusklG dokg " & _
                        " inner join Medjuskls doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Otpremno = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.Ulaz=0)x"


                ' Example: a transfer of 30 pieces at NC 2.00 stored with Otpremno 5 and Ulaz=0
                ' appears here, when MT is 5, as UkBroj 1, NV 60.00 and UkKolicina 30.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Four totals are compared, as in VrstaDok 3.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                            "NV                : -" & vbNewLine & _
                            "Uk.artikala       : -" & vbNewLine & _
                            "Uk. količina      : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                                     "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                                     "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                                     "Uk. količina      : " & dtP.Rows(0)("UkKolicina")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                            "NV                : -" & vbNewLine & _
                            "Uk.artikala       : -" & vbNewLine & _
                            "Uk. količina      : -"
                End If

                DodajUTablicu(11, "Međuskladišni izlaz UGO", QIzvor, QOdrediste, UsporedbaOK, 0)
            End If

            '**************************************************
            '*******USPOREDBA MEĐUSKLADIŠNI IZLAZ TRG***********************

            If VrstaDok = 12 Then

                ' This is the 'T' version of the outbound transfer query. MPV is negated in the
                ' reversal part together with NV and quantity.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV from " & _
                        " (Select COUNT(distinct dokg.RbMedjuskl) as UkBroj, isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala, " & _
                        " isnull(SUM(doks.Kolicina),0) as UkKolicina,isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from MedjusklG dokg " & _
                        " inner join MedjusklS doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Otpremno = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.Ulaz=0" & _
                        " UNION ALL " & _
                        " Select COUNT(distinct dokg.RbMedjuskl) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV, 0 as UkArtikala," & _
                        "-isnull(SUM(doks.Kolicina),0) as UkKolicina,-isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from MedjusklG dokg " & _
                        " inner join Medjuskls doks on dokg.ID=doks.IDGlave " & _
                        " where dokg.Otpremno = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.Ulaz=0)x"


                ' Example: a closed outbound transfer of 4 pieces at NC 2.50 and MPC 4.00 that is
                ' reversed in the range counts only in the second part, giving UkBroj 1,
                ' UkArtikala 0, UkKolicina -4, NV -10.00 and MPV -16.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Five totals are compared, MPV included.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                           "NV                : -" & vbNewLine & _
                           "Uk.artikala       : -" & vbNewLine & _
                           "Uk. količina      : -" & vbNewLine & _
                           "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                                     "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                                     "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                                     "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                                     "MPV               : " & dtP.Rows(0)("MPV")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                     "NV                : -" & vbNewLine & _
                                     "Uk.artikala       : -" & vbNewLine & _
                                     "Uk. količina      : -" & vbNewLine & _
                                     "MPV               : -"
                End If

                DodajUTablicu(12, "Međuskladišni izlaz TRG", QIzvor, QOdrediste, UsporedbaOK, 0)
            End If

            '**************************************************
            '*******USPOREDBA OTPIS UGO***********************
            If VrstaDok = 13 Then

                ' Write-offs are counted by distinct BrojOtpisa. Quantity and NV are summed as
                ' stored, and reversed write-offs are netted by DatumStorno.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina from" & _
                        " (Select COUNT(distinct dokg.BrojOtpisa) as UkBroj,isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala," & _
                        " isnull(SUM(doks.Kolicina),0) as UkKolicina from OtpisG dokg" & _
                        " inner join OtpisS doks on dokg.ID=doks.IDGlave" & _
                        " where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=0" & _
                        " UNION ALL" & _
                        " Select COUNT(distinct dokg.BrojOtpisa) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV,0 as UkArtikala," & _
                        "-isnull(SUM(doks.Kolicina),0) as UkKolicina from OtpisG dokg" & _
                        " inner join OtpisS doks on dokg.ID=doks.IDGlave" & _
                        " where dokg.MT = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                        " and dokg.VrstaSkladista='U' and dokg.Zakljuceno=1 and dokg.Storno=1)x"

                ' Example: three write-offs of 2, 3 and 2 pieces at NC 2.00 are closed in the
                ' range, and the last is also reversed in the range. The first part gives UkBroj
                ' 2, UkKolicina 5 and NV 10.00, and the second gives 1, -2 and -4.00, so the row
                ' shows 3, 3 and 6.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Four totals are compared.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                     "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                    "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                     "Uk. količina      : " & dtS.Rows(0)("UkKolicina")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                         "NV                : -" & vbNewLine & _
                         "Uk.artikala       : -" & vbNewLine & _
                         "Uk. količina      : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                          "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                          "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                          "Uk. količina      : " & dtP.Rows(0)("UkKolicina")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                    "NV                : -" & vbNewLine & _
                                    "Uk.artikala       : -" & vbNewLine & _
                                    "Uk. količina      : -"
                End If


                DodajUTablicu(13, "Otpis UGO", QIzvor, QOdrediste, UsporedbaOK, 0)


            End If

            '**************************************************
            '*******USPOREDBA OTPIS TRG***********************
            If VrstaDok = 14 Then

                ' This is the 'T' version of the write-off query, with MPV negated in the reversal
                ' part.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.NV) as NV,sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV from" & _
                         " (Select COUNT(distinct dokg.BrojOtpisa) as UkBroj,isnull(SUM(doks.Kolicina*doks.nc),0) as NV,COUNT(distinct doks.IDArtikla) as UkArtikala," & _
                         " isnull(SUM(doks.Kolicina),0) as UkKolicina,isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from OtpisG dokg" & _
                         " inner join OtpisS doks on dokg.ID=doks.IDGlave" & _
                         " where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                         " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=0" & _
                         " UNION ALL" & _
                         " Select COUNT(distinct dokg.BrojOtpisa) as UkBroj,-isnull(SUM(doks.Kolicina*doks.nc),0) as NV,0 as UkArtikala," & _
                         "-isnull(SUM(doks.Kolicina),0) as UkKolicina, -isnull(SUM(doks.Kolicina*doks.MPC),0) as MPV from OtpisG dokg" & _
                         " inner join OtpisS doks on dokg.ID=doks.IDGlave" & _
                         " where dokg.MT = @MT and dokg.DatumStorno between @DatumOd and @DatumDo" & _
                         " and dokg.VrstaSkladista='T' and dokg.Zakljuceno=1 and dokg.Storno=1)x"

                ' Example: a 'T' write-off of 6 pieces at NC 1.50 and MPC 2.50 gives NV 9.00 and
                ' MPV 15.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Five totals are compared, MPV included.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                     "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                     "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                     "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                     "MPV               : " & dtS.Rows(0)("MPV")

                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                                      "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                     "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                     "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                     "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                     "MPV               : " & dtP.Rows(0)("MPV")
                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                                       "NV                : -" & vbNewLine & _
                                       "Uk.artikala       : -" & vbNewLine & _
                                       "Uk. količina      : -" & vbNewLine & _
                                       "MPV               : -"
                End If

                DodajUTablicu(14, "Otpis TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA KALKULACIJA TRG***************************

            If VrstaDok = 15 Then

                ' This reads the same tables as VrstaDok 9, and the only difference is
                ' DeviznaKalk=0 instead of 1. The two blocks split calculations by that flag.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.FakturnaCijena) as FakturnaCijena, SUM(x.NV) as NV,SUM(x.MarzaIznos) as MarzaIznos, sum(x.UkArtikala) as UkArtikala,SUM(x.MPV) as MPV from " & _
                              " (Select COUNT(distinct dokg.Broj) as UkBroj, isnull(SUM(doks.FakturnaCijena),0) as FakturnaCijena, isnull(SUM(doks.nc),0) as NV,isnull(SUM(doks.Marza_Kn),0) as MarzaIznos,COUNT(distinct doks.IDArtikla) as UkArtikala, isnull(SUM(doks.MPC),0) as MPV from KalkulacijeG dokg " & _
                              " inner join KalkulacijeS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                              " and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.DeviznaKalk=0" & _
                              " UNION ALL" & _
                              " Select COUNT(distinct dokg.Broj) as UkBroj, -isnull(SUM(doks.FakturnaCijena),0) as FakturnaCijena, -isnull(SUM(doks.nc),0) as NV,-isnull(SUM(doks.Marza_Kn),0) as MarzaIznos,0 as UkArtikala, -isnull(SUM(doks.MPC),0) as MPV from KalkulacijeG dokg " & _
                                    " inner join KalkulacijeS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                                    " and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.DeviznaKalk=0)x"

                ' As in VrstaDok 9, the reversal part filters on DatumZaklj and the amounts are
                ' plain line sums with no Kolicina factor. No VrstaSkladista filter is applied, so
                ' every calculation with DeviznaKalk=0 closed in the range counts. Example: lines
                ' at FakturnaCijena 8.00 and 12.00 with Marza_Kn 2.00 and 3.00 give FakturnaCijena
                ' 20.00 and MarzaIznos 5.00.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Six totals are compared.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("FakturnaCijena") <> dtS.Rows(0)("FakturnaCijena") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("MarzaIznos") <> dtS.Rows(0)("MarzaIznos") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                                           "Fakturni iznos    : " & dtS.Rows(0)("FakturnaCijena") & vbNewLine & _
                                           "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                                            "Iznos marže       : " & dtS.Rows(0)("MarzaIznos") & vbNewLine & _
                                            "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                                            "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                        "Fakturni iznos    : -" & vbNewLine & _
                        "NV                : -" & vbNewLine & _
                        "Iznos marže       : -" & vbNewLine & _
                        "Uk.artikala       : -" & vbNewLine & _
                        "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                          "Fakturni iznos    : " & dtP.Rows(0)("FakturnaCijena") & vbNewLine & _
                          "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                          "Iznos marže       : " & dtP.Rows(0)("MarzaIznos") & vbNewLine & _
                          "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                          "MPV               : " & dtP.Rows(0)("MPV")
                Else

                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                    "Fakturni iznos    : -" & vbNewLine & _
                    "NV                : -" & vbNewLine & _
                    "Iznos marže       : -" & vbNewLine & _
                    "Uk.artikala       : -" & vbNewLine & _
                    "MPV               : -"
                End If

                DodajUTablicu(15, "Kalkulacija TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA KALKULACIJA PROIZVODNA UGO*********************

            If VrstaDok = 16 Then

                ' Production calculations come from KalkulacijeProizvG and KalkulacijeProizvS for
                ' the 'U' warehouse type. Here the margin column is MarzaKn, while KalkulacijeS
                ' uses Marza_Kn. The MarzaIznos alias gives both the same name for the comparison
                ' and the display.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj, SUM(x.NV) as NV,SUM(x.MarzaIznos) as MarzaIznos, sum(x.UkArtikala) as UkArtikala,SUM(x.MPV) as MPV from " & _
                    " (Select COUNT(distinct dokg.Broj) as UkBroj, isnull(SUM(doks.nc),0) as NV,isnull(SUM(doks.MarzaKn),0) as MarzaIznos,COUNT(distinct doks.IDArtikla) as UkArtikala, isnull(SUM(doks.MPC),0) as MPV from KalkulacijeProizvG dokg " & _
                    " inner join KalkulacijeProizvS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                    " and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.VrstaSkladista='U'" & _
                    " UNION ALL" & _
                    " Select COUNT(distinct dokg.Broj) as UkBroj, -isnull(SUM(doks.nc),0) as NV,-isnull(SUM(doks.MarzaKn),0) as MarzaIznos,0 as UkArtikala, -isnull(SUM(doks.MPC),0) as MPV from KalkulacijeProizvG dokg " & _
                    " inner join KalkulacijeProizvS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                    " and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.VrstaSkladista='U')x"

                ' As in VrstaDok 9 and 15, reversals are netted by DatumZaklj and the amounts are
                ' plain line sums. This row has no FakturnaCijena and no quantity. Example: lines
                ' with NC 3.00 and 4.00, MarzaKn 1.00 and 1.50 and MPC 5.00 and 6.50 give NV 7.00,
                ' MarzaIznos 2.50 and MPV 11.50.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Five totals are compared.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("MarzaIznos") <> dtS.Rows(0)("MarzaIznos") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                                           "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                                            "Iznos marže       : " & dtS.Rows(0)("MarzaIznos") & vbNewLine & _
                                            "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                                            "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                        "NV                : -" & vbNewLine & _
                        "Iznos marže       : -" & vbNewLine & _
                        "Uk.artikala       : -" & vbNewLine & _
                        "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Iznos marže       : " & dtP.Rows(0)("MarzaIznos") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "MPV               : " & dtP.Rows(0)("MPV")
                Else

                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                    "NV                : -" & vbNewLine & _
                    "Iznos marže       : -" & vbNewLine & _
                    "Uk.artikala       : -" & vbNewLine & _
                    "MPV               : -"
                End If

                DodajUTablicu(16, "Kalkulacija proizvodna UGO", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA KALKULACIJA PROIZVODNA TRG*********************
            If VrstaDok = 17 Then

                ' This is the 'T' version of the production calculation query; only the
                ' VrstaSkladista filter differs.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj, SUM(x.NV) as NV,SUM(x.MarzaIznos) as MarzaIznos, sum(x.UkArtikala) as UkArtikala,SUM(x.MPV) as MPV from " & _
                    " (Select COUNT(distinct dokg.Broj) as UkBroj, isnull(SUM(doks.nc),0) as NV,isnull(SUM(doks.MarzaKn),0) as MarzaIznos,COUNT(distinct doks.IDArtikla) as UkArtikala, isnull(SUM(doks.MPC),0) as MPV from KalkulacijeProizvG dokg " & _
                    " inner join KalkulacijeProizvS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                    " and dokg.Zakljuceno=1 and dokg.Storno=0 and dokg.VrstaSkladista='T'" & _
                    " UNION ALL" & _
                    " Select COUNT(distinct dokg.Broj) as UkBroj, -isnull(SUM(doks.nc),0) as NV,-isnull(SUM(doks.MarzaKn),0) as MarzaIznos,0 as UkArtikala, -isnull(SUM(doks.MPC),0) as MPV from KalkulacijeProizvG dokg " & _
                    " inner join KalkulacijeProizvS doks on dokg.ID=doks.ID where dokg.MT = @MT and dokg.DatumZaklj between @DatumOd and @DatumDo" & _
                    " and dokg.Zakljuceno=1 and dokg.Storno=1 and dokg.VrstaSkladista='T')x"

                ' A calculation is counted here or in VrstaDok 16 by its VrstaSkladista, never in
                ' both. The same lines as in the VrstaDok 16 example, on a 'T' calculation, would
                ' give NV 7.00, MarzaIznos 2.50 and MPV 11.50 here.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Five totals are compared.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("MarzaIznos") <> dtS.Rows(0)("MarzaIznos") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                                           "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                                            "Iznos marže       : " & dtS.Rows(0)("MarzaIznos") & vbNewLine & _
                                            "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                                            "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                        "NV                : -" & vbNewLine & _
                        "Iznos marže       : -" & vbNewLine & _
                        "Uk.artikala       : -" & vbNewLine & _
                        "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Iznos marže       : " & dtP.Rows(0)("MarzaIznos") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "MPV               : " & dtP.Rows(0)("MPV")
                Else

                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                    "NV                : -" & vbNewLine & _
                    "Iznos marže       : -" & vbNewLine & _
                    "Uk.artikala       : -" & vbNewLine & _
                    "MPV               : -"
                End If

                DodajUTablicu(17, "Kalkulacija proizvodna TRG", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If

            '**************************************************
            '*******USPOREDBA VELEPRODAJNI RAČUNI***********************

            If VrstaDok = 18 Then

                ' Wholesale invoices come from VPRGlava and VPRStavke joined on ID, for the 'T'
                ' warehouse type only, and are counted by distinct Broj. Every amount is Kolicina
                ' × price and is negated for invoices reversed in the range. Example: one invoice
                ' with 3 pieces at FakturnaCijena 12.00, NC 9.00 and MPC 15.00 gives
                ' FakturnaCijena 36.00, NV 27.00 and MPV 45.00.
                SQLizraz = " Select sum(x.UkBroj) as UkBroj,SUM(x.FakturnaCijena) as FakturnaCijena,SUM(x.NV) as NV,SUM(x.MarzaIznos) as MarzaIznos, sum(x.UkArtikala) as UkArtikala,SUM(x.UkKolicina) as UkKolicina,SUM(x.MPV) as MPV  from " & _
                                " (Select COUNT(distinct prg.Broj) as UkBroj,isnull(SUM(prs.Kolicina*prs.nc),0) as NV,COUNT(distinct prs.IDArtikla) as UkArtikala," & _
                                " isnull(SUM(prs.Kolicina),0) as UkKolicina,isnull(SUM(prs.Kolicina*prs.MPC),0) as MPV, isnull(SUM(prs.Kolicina*prs.FakturnaCijena),0) as FakturnaCijena,isnull(SUM(prs.Kolicina*prs.MarzaIznos),0) as MarzaIznos from VPRGlava prg " & _
                                " inner join VPRStavke prs on prg.ID=prs.ID" & _
                                " where prg.MT = @MT and prg.DatumZaklj between @DatumOd and @DatumDo" & _
                                " and prg.VrstaSkladista='T' and prg.Zakljuceno=1 and prg.Storno=0 " & _
                                " UNION ALL" & _
                                " Select COUNT(distinct prg.Broj) as UkBroj,-isnull(SUM(prs.Kolicina*prs.nc),0) as NV,0 as UkArtikala," & _
                                "-isnull(SUM(prs.Kolicina),0) as UkKolicina, -isnull(SUM(prs.Kolicina*prs.MPC),0) as MPV, -isnull(SUM(prs.Kolicina*prs.FakturnaCijena),0) as FakturnaCijena, -isnull(SUM(prs.Kolicina*prs.MarzaIznos),0) as MarzaIznos from VPRGlava prg " & _
                                " inner join VPRStavke prs on prg.ID=prs.ID" & _
                                " where prg.MT =@MT and prg.DatumStorno between @DatumOd and @DatumDo" & _
                                " and prg.VrstaSkladista='T' and prg.Zakljuceno=1 and prg.Storno=1)x"

                ' As with the calculations, the lines join on prs.ID = prg.ID rather than an
                ' IDGlave column. Example with a reversal: the invoice from the example above,
                ' plus an earlier one with the same lines reversed in the range, gives UkBroj 2,
                ' while FakturnaCijena, NV, MPV and UkKolicina are all 0.
                SQLComm1.CommandText = SQLizraz
                dbReader = SQLComm1.ExecuteReader
                dtS.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                SQLComm2.CommandText = SQLizraz
                dbReader = SQLComm2.ExecuteReader
                dtP.Load(dbReader)
                dbReader.Close()
                dbReader = Nothing

                Dim UsporedbaOK As Integer = -1

                If dtS.Rows.Count > 0 And dtP.Rows.Count > 0 Then
                    ' Seven totals are compared. Any of them differing, such as MarzaIznos 3.00
                    ' against 3.50, gives 1.
                    If dtP.Rows(0)("UkBroj") <> dtS.Rows(0)("UkBroj") Or dtP.Rows(0)("FakturnaCijena") <> dtS.Rows(0)("FakturnaCijena") Or dtP.Rows(0)("NV") <> dtS.Rows(0)("NV") Or dtP.Rows(0)("MarzaIznos") <> dtS.Rows(0)("MarzaIznos") Or dtP.Rows(0)("UkArtikala") <> dtS.Rows(0)("UkArtikala") Or dtP.Rows(0)("UkKolicina") <> dtS.Rows(0)("UkKolicina") Or dtP.Rows(0)("MPV") <> dtS.Rows(0)("MPV") Then
                        UsporedbaOK = 1
                    Else
                        UsporedbaOK = 0
                    End If
                End If

                Dim QIzvor As String = ""
                Dim QOdrediste As String = ""

                If dtS.Rows.Count > 0 Then
                    QIzvor = "Uk.broj dokumenata: " & dtS.Rows(0)("UkBroj") & vbNewLine & _
                                           "Fakturni iznos    : " & dtS.Rows(0)("FakturnaCijena") & vbNewLine & _
                                           "NV                : " & dtS.Rows(0)("NV") & vbNewLine & _
                                            "Iznos marže       : " & dtS.Rows(0)("MarzaIznos") & vbNewLine & _
                                            "Uk.artikala       : " & dtS.Rows(0)("UkArtikala") & vbNewLine & _
                                            "Uk. količina      : " & dtS.Rows(0)("UkKolicina") & vbNewLine & _
                                            "MPV               : " & dtS.Rows(0)("MPV")
                Else
                    QIzvor = "Uk.broj dokumenata: -" & vbNewLine & _
                    "Fakturni iznos    : -" & vbNewLine & _
                    "NV                : -" & vbNewLine & _
                    "Iznos marže       : -" & vbNewLine & _
                    "Uk. količina      : -" & vbNewLine & _
                    "Uk.artikala       : -" & vbNewLine & _
                    "MPV               : -"
                End If

                If dtP.Rows.Count > 0 Then
                    QOdrediste = "Uk.broj dokumenata: " & dtP.Rows(0)("UkBroj") & vbNewLine & _
                    "Fakturni iznos    : " & dtP.Rows(0)("FakturnaCijena") & vbNewLine & _
                    "NV                : " & dtP.Rows(0)("NV") & vbNewLine & _
                    "Iznos marže       : " & dtP.Rows(0)("MarzaIznos") & vbNewLine & _
                    "Uk.artikala       : " & dtP.Rows(0)("UkArtikala") & vbNewLine & _
                    "Uk. količina      : " & dtP.Rows(0)("UkKolicina") & vbNewLine & _
                    "MPV               : " & dtP.Rows(0)("MPV")

                Else
                    QOdrediste = "Uk.broj dokumenata: -" & vbNewLine & _
                    "Fakturni iznos    : -" & vbNewLine & _
                    "NV                : -" & vbNewLine & _
                    "Iznos marže       : -" & vbNewLine & _
                    "Uk. količina      : -" & vbNewLine & _
                    "Uk.artikala       : -" & vbNewLine & _
                    "MPV               : -"
                End If

                DodajUTablicu(18, "Veleprodajni računi", QIzvor, QOdrediste, UsporedbaOK, 0)

            End If


        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The error is shown and then swallowed. The caller gets no exception and cannot tell
            ' from this Sub that this document type failed.
            XtraMessageBox.Show(ml_string(5729, "GREŠKA PRI USPOREDBI PODATAKA") & vbNewLine & vbNewLine & ex.Message, ml_string(5730, "GET_Podaci"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
