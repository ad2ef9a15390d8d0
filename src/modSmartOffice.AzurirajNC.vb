' Recalculates the purchase cost (NC) and stock of one item at one location up to DoDatuma, and
' writes that cost back onto the item's document lines. The function first picks a starting point:
' the newest lock snapshot before DoDatuma, replaced by any later closed full inventory. It then
' unions every stock movement since that point into one ordered card and walks the card twice. The
' first pass computes the running saldo. The second pass runs inside a transaction, recomputes the
' cost at each inflow and stamps the earlier cost onto lines dated before it. It relies on the
' module-level myConnection and mVrstaNC, and returns a one-row table of the final NC and Saldo,
' or Nothing.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Module modSmartOffice
    ''' <summary>
    ''' Returns a one-row DataTable with columns NC and Saldo, holding the cost and stock after the
    ''' last card row. It returns Nothing in two cases: GledajLock is True and a lock exists for mt
    ''' at or after DoDatuma, or an exception is thrown (after a rollback and a message box).
    ''' Callers therefore cannot tell these two cases apart from the result alone. OdDatuma is the
    ''' earliest date whose document lines may be rewritten, while the card itself can start
    ''' earlier. With GledajLock False the Lock tables are ignored and the start is 1 January of
    ''' OdDatuma's year unless an inventory is found.
    ''' </summary>
    Function AzurirajNC(ByVal mt As Long, ByVal idartikla As Long, ByVal OdDatuma As Date, ByVal DoDatuma As Date, Optional ByVal GledajLock As Boolean = True) As DataTable
        Dim tblNC As New DataTable
        Dim dtLock As DataTable

        ' In-memory stock card built from the union query below. Each row keeps its branch code in
        ' DokumentID so that the second pass can pick out the inflow rows.
        Dim tblKartica As New DataTable("SKLKartica")
        Dim dtUskladjenje As DataTable
        ' Lower date bound for every card query. It defaults to midnight on 1 January of
        ' OdDatuma's year with a zero seed, then is moved forward by a lock and then by a full
        ' inventory if either is found.
        Dim dtTekOd As Date = DateSerial(OdDatuma.Year, 1, 1)
        ' Keeps OdDatuma untouched while dtTekOd moves. It is both the first range start and the
        ' threshold below which ranges are not rewritten.
        Dim datTekOd As Date = OdDatuma
        Dim Sql As String = ""
        ' A single command is reused for every UPDATE by swapping its CommandText. It must be
        ' given the transaction before its first ExecuteNonQuery.
        Dim dtComm As New SqlCommand(Sql, myConnection)
        Dim transakcija As SqlTransaction = Nothing
        ' sumaUlaz and sumaNC are the total quantity and total quantity × cost used by mode 2.
        ' KolicinaTrenutna and NCTrenutni are the running stock and cost. All four stay zero
        ' unless a lock snapshot or an inventory seeds them.
        Dim sumaUlaz As Decimal = 0
        Dim sumaNC As Decimal = 0
        Dim KolicinaTrenutna As Decimal = 0
        Dim NCTrenutni As Decimal = 0
        Dim trebaUpdateNC As Boolean = False
        Dim Poredak As String = ""
        ' Set to the ID of the card row being priced, so the error message can name the document
        ' that was being processed.
        Dim IDDok As Long = 0
        ' Start of the current date range whose outgoing lines receive the current cost. It
        ' advances to each inflow's day in the second pass.
        Dim datPomOd As Date
        Dim tblNewRW As DataRow
        Dim DS_Pom As DataTable
        Dim dc1 As DataColumn
        Dim dc2 As DataColumn
        Dim dtInvent As DataTable

        Try
            ' If the item ID does not exist, Rows(0) throws and the outer Catch reports the
            ' failure before anything is written.
            dtUskladjenje = SelectResult("Select Uskladjenje from Artikli where ID=" & idartikla, Nothing, True)
            ' Datum1 is the document date cut to midnight (style 101), so this ordering groups
            ' each day together and lets Ident sort within it. Inflow branches carry Ident 0,
            ' outflows 1, full inventory 9 and its storno 10. Example: a sale at 08:00 and a
            ' receipt at 17:00 on the same day put the receipt first, so the card never sells
            ' stock that has not yet arrived that day.
            If dtUskladjenje.Rows(0)("Uskladjenje") = 0 Then
                Poredak = " Order by Datum1, Ident"
            Else
                ' Orders by the full timestamp instead, so the real time sequence holds and Ident
                ' only breaks exact ties.
                Poredak = " Order by Datum, Ident"
            End If

            If GledajLock = True Then
                ' Any lock for mt dated at or after DoDatuma means the period is closed. The
                ' function then returns Nothing before any transaction is opened, so nothing is
                ' touched.
                dtLock = SelectResult("Select * from Lock where MT=" & mt & " and LockDatum >= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)

                If dtLock.Rows.Count > 0 Then
                    Return Nothing
                End If

                ' Takes the newest lock before DoDatuma (an equal date already returned above) as
                ' the starting point. Its RB keys the per-item snapshot read next.
                dtLock = SelectResult("Select RB,LockDatum from Lock where MT=" & mt & " and LockDatum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' order by LockDatum DESC", Nothing, True)
                If dtLock.Rows.Count > 0 Then
                    trebaUpdateNC = True
                    dtTekOd = CDate(dtLock.Rows(0)("LockDatum"))

                    Dim RBLock As Integer = dtLock.Rows(0)("RB")

                    dtLock = SelectResult("Select * from LockPodaci where rb=" & RBLock & " and IDArtikla=" & idartikla, Nothing, True)
                    ' The snapshot's Zaliha seeds both the running stock and the total inflow, and
                    ' NC × Zaliha seeds the total cost, so mode 2 averages include the snapshot.
                    ' Example: Zaliha 10 at NC 5 gives sumaUlaz 10 and sumaNC 50. An item with no
                    ' snapshot row starts at zero, even though the start date has moved to the
                    ' lock.
                    If dtLock.Rows.Count > 0 Then
                        KolicinaTrenutna = dtLock.Rows(0)("Zaliha")
                        sumaUlaz = dtLock.Rows(0)("Zaliha")
                        sumaNC = dtLock.Rows(0)("NC") * dtLock.Rows(0)("Zaliha")
                        NCTrenutni = dtLock.Rows(0)("NC")
                    Else
                        KolicinaTrenutna = 0
                        sumaUlaz = 0
                        sumaNC = 0
                        NCTrenutni = 0
                    End If
                End If
            End If

            ' Finds the newest closed, non-cancelled full inventory (VrstaInventure=1) whose
            ' closing date lies between the current start and DoDatuma. It filters by DatumZaklj
            ' but sorts by, and later uses, the inventory's Datum.
            Sql = " Select InventuraG.ID, InventuraG.Datum, InventuraS.KolicinaPoslije, InventuraS.NC from InventuraG " & _
                                                 " inner join InventuraS on InventuraG.ID= InventuraS.ID " & _
                                                 " where InventuraG.mt = " & mt & " and InventuraG.zakljuceno=1 and InventuraG.storno=0 " & _
                                                 " and InventuraS.IDArtikla=" & idartikla & " and InventuraG.VrstaInventure=1 " & _
                                                 " and InventuraG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' " & _
                                                 " and InventuraG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
                                                 " order by Datum desc "

            dtInvent = SelectResult(Sql, Nothing, True)
            ' A found inventory overrides any lock seed. The start becomes its Datum, the stock
            ' becomes the counted KolicinaPoslije and the cost becomes the inventory's NC.
            If dtInvent.Rows.Count > 0 Then

                dtTekOd = dtInvent.Rows(0)("Datum")
                KolicinaTrenutna = dtInvent.Rows(0)("KolicinaPoslije")
                sumaUlaz = dtInvent.Rows(0)("KolicinaPoslije")
                sumaNC = dtInvent.Rows(0)("NC") * dtInvent.Rows(0)("KolicinaPoslije")
                NCTrenutni = dtInvent.Rows(0)("NC")
            End If

            ' Every UNION branch must return the same 13 columns in the same order: Ident, Godina,
            ' Dok, Dok1, BrDok, Datum, Datum1, Ulaz, Izlaz, NC, MPC, Saldo, ID. Dok1 is a distinct
            ' code from 0 to 25 per branch, which the second pass tests. Dok is the label the
            ' first pass tests. Storno branches select by DatumStorno and flip the quantity's
            ' sign, so a receipt of 20 and its storno give Ulaz 20 and -20 on the card. The
            ' Poredak clause is appended last, so it orders the whole union.
            Sql = "SELECT 9 as Ident, InventuraG.Godina, 'INVENTURA' as Dok,0 as Dok1, InventuraG.BrInventure as BrDok,InventuraG.DatumZaklj as Datum, " & _
               "cast(CONVERT(varchar,InventuraG.DatumZaklj,101)as DateTime) as Datum1, InventuraS.KolicinaPoslije as Ulaz, InventuraS.KolicinaPrije AS Izlaz, " & _
               "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
               "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID " & _
               "WHERE (InventuraG.MT = " & mt & ") and InventuraG.Zakljuceno = 1 AND VrstaInventure=1 And (InventuraS.IDArtikla = " & idartikla & ") " & _
               "and InventuraG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
               "UNION ALL SELECT 10 as Ident,InventuraG.Godina, 'INVENTURA - STORNO' as Dok,1 as Dok1, InventuraG.BrInventure as BrDok," & _
               "InventuraG.DatumStorno as Datum, cast(CONVERT(varchar,InventuraG.DatumStorno,101)as DateTime) as Datum1, -InventuraS.KolicinaPoslije as Ulaz, InventuraS.KolicinaPrije AS Izlaz, " & _
               "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
               "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID" & _
               " WHERE (InventuraG.Zakljuceno=1) and (InventuraG.Storno=1) AND VrstaInventure=1 and (InventuraG.MT = " & mt & ") And (InventuraS.IDArtikla = " & idartikla & ") " & _
               "and InventuraG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
               "UNION ALL SELECT 1 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI IZLAZ' as Dok,2 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumZaklj as Datum, cast(CONVERT(varchar,MedjusklG.DatumZaklj,101)as DateTime) as Datum1, 0 as Ulaz, MedjusklS.Kolicina as Izlaz, MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
               "FROM MedjusklS INNER JOIN  MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
               "WHERE (MedjuSklG.Zakljuceno=1 ) AND (Otpremno = " & mt & ") AND (MedjusklS.IDArtikla = " & idartikla & ") and (Ulaz=0) and MedjuSklG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjuSklG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
               "UNION ALL SELECT 1 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI IZLAZ - STORNO' as Dok,3 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumStorno as Datum, cast(CONVERT(varchar,MedjusklG.DatumStorno,101)as DateTime) as Datum1, 0 as Ulaz, -MedjusklS.Kolicina as Izlaz, MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
               "FROM MedjusklS INNER JOIN  MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
               "WHERE (MedjuSklG.Zakljuceno=1) and (MedjuSklG.Storno=1) AND (Otpremno = " & mt & ") AND (MedjusklS.IDArtikla = " & idartikla & ") and (Ulaz=0) and MedjuSklG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjuSklG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
               "UNION ALL SELECT 0 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI ULAZ' as Dok,4 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumZaklj as Datum, cast(CONVERT(varchar,MedjusklG.DatumZaklj,101)as DateTime) as Datum1," & _
               " MedjusklS.Kolicina as Ulaz, 0 as Izlaz , MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
               "FROM MedjusklS INNER JOIN MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID" & _
               " WHERE (MedjuSklG.Zakljuceno=1 ) AND (Dopremno = " & mt & ") AND (MedjusklS.IDArtikla = " & idartikla & ") and (Ulaz=1) and MedjuSklG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjuSklG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
               "UNION ALL SELECT 0 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI ULAZ - STORNO' as Dok,5 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumStorno as Datum, cast(CONVERT(varchar,MedjusklG.DatumStorno,101)as DateTime) as Datum1, -MedjusklS.Kolicina as Ulaz, 0 as Izlaz , MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
               "FROM MedjusklS INNER JOIN MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID" & _
               " WHERE (MedjuSklG.Zakljuceno=1) and (MedjuSklG.Storno=1) AND (Dopremno = " & mt & ") AND (MedjusklS.IDArtikla = " & idartikla & ") and (Ulaz=1) and MedjuSklG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjuSklG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,MPRGlava.Godina,  'RAČUN - KASA' as Dok,6 as Dok1, MPRGlava.BrRacuna as BrDok,MprGlava.Datum as Datum, cast(CONVERT(varchar,MprGlava.Datum,101)as DateTime) as Datum1, 0 as ulaz, MPRStavke.Kolicina as Izlaz, MPRStavke.NC, MPRStavke.MPC, 0 As Saldo, MPRGlava.ID " & _
      "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & _
      "WHERE (MPRGlava.MT = " & mt & ") AND (MPRStavke.IDArtikla = " & idartikla & ")and cast(CONVERT(varchar,MprGlava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,MprGlava.Datum,108)as DateTime) >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and cast(CONVERT(varchar,MprGlava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,MprGlava.Datum,108)as DateTime) <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,RacuniG.Godina,  'RAČUN - KASA' as Dok,7 as Dok1, RacuniG.BrRacuna as BrDok,RacuniG.Datum as Datum, cast(CONVERT(varchar,RacuniG.Datum,101)as DateTime) as Datum1, 0 as ulaz, RacuniS.Kolicina as Izlaz, RacuniS.NC, RacuniS.MPC, 0 As Saldo, RacuniG.ID " & _
     "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " & _
     "WHERE (RacuniG.MT = " & mt & ") AND (RacuniS.IDArtikla = " & idartikla & ")and cast(CONVERT(varchar,RacuniG.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,RacuniG.Datum,108)as DateTime) >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and cast(CONVERT(varchar,RacuniG.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,RacuniG.Datum,108)as DateTime) <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,OtpisG.Godina,  'OTPIS ROBE' as Dok,8 as Dok1, OtpisG.BrojOtpisa as BrDok,OtpisG.DatumZaklj as Datum, cast(CONVERT(varchar,OtpisG.DatumZaklj,101)as DateTime) as Datum1, 0 as ulaz, OtpisS.Kolicina as Izlaz, OtpisS.NC, OtpisS.MPC, 0 As Saldo, OtpisG.ID " & _
     "FROM OtpisG INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
     "WHERE (OtpisG.Zakljuceno=1 ) AND (OtpisG.MT = " & mt & ") AND (OtpisS.IDArtikla = " & idartikla & ")and OtpisG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,OtpisG.Godina,  'OTPIS ROBE - STORNO' as Dok,9 as Dok1, OtpisG.BrojOtpisa as BrDok,OtpisG.DatumStorno as Datum, cast(CONVERT(varchar,OtpisG.DatumStorno,101)as DateTime) as Datum1, 0 as ulaz, -OtpisS.Kolicina as Izlaz, OtpisS.NC, OtpisS.MPC, 0 As Saldo, OtpisG.ID " & _
     "FROM OtpisG INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
     "WHERE (OtpisG.Zakljuceno=1) AND (OtpisG.Storno=1) AND (OtpisG.MT = " & mt & ") AND (OtpisS.IDArtikla = " & idartikla & ")and OtpisG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,PovratG.Godina,  'POVRAT ROBE' as Dok,10 as Dok1, PovratG.BrojPovrata as BrDok,PovratG.DatumZaklj as Datum, cast(CONVERT(varchar,PovratG.DatumZaklj,101)as DateTime) as Datum1, -PovratS.Kolicina as ulaz, 0 as Izlaz, PovratS.NC, PovratS.MPC, 0 As Saldo, PovratG.ID " & _
     "FROM PovratG INNER JOIN PovratS ON PovratG.ID = PovratS.IDGlave " & _
     "WHERE (PovratG.Zakljuceno=1 ) AND (PovratG.MT = " & mt & ") AND (PovratS.IDArtikla = " & idartikla & ")and PovratG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and PovratG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,PovratG.Godina,  'POVRAT ROBE - STORNO' as Dok,11 as Dok1, PovratG.BrojPovrata as BrDok,PovratG.DatumStorno as Datum, cast(CONVERT(varchar,PovratG.DatumStorno,101)as DateTime) as Datum1, PovratS.Kolicina as ulaz, 0 as Izlaz, PovratS.NC, PovratS.MPC, 0 As Saldo, PovratG.ID " & _
     "FROM PovratG INNER JOIN PovratS ON PovratG.ID = PovratS.IDGlave " & _
     "WHERE (PovratG.Zakljuceno=1) AND (PovratG.Storno=1) AND (PovratG.MT = " & mt & ") AND (PovratS.IDArtikla = " & idartikla & ")and PovratG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and PovratG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 0 as Ident,PrimkeG.Godina,  'PRIMKA' as Dok,12 as Dok1, PrimkeG.BrojPrimke as BrDok,PrimkeG.DatumZaklj as Datum, cast(CONVERT(varchar,PrimkeG.DatumZaklj,101)as DateTime) as Datum1, PrimkeS.Kolicina as ulaz, 0 as Izlaz, PrimkeS.NC, PrimkeS.MPC, 0 As Saldo, PrimkeG.ID " & _
     "FROM PrimkeG INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
     "WHERE (PrimkeG.Zakljuceno=1 ) AND (PrimkeG.MT = " & mt & ") AND (PrimkeS.IDArtikla = " & idartikla & ")and PrimkeG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and PrimkeG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,PrimkeG.Godina,  'PRIMKA - STORNO' as Dok,13 as Dok1, PrimkeG.BrojPrimke as BrDok,PrimkeG.DatumStorno as Datum, cast(CONVERT(varchar,PrimkeG.DatumStorno,101)as DateTime) as Datum1, -PrimkeS.Kolicina as ulaz, 0 as Izlaz, PrimkeS.NC, PrimkeS.MPC, 0 As Saldo, PrimkeG.ID " & _
     "FROM PrimkeG INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
     "WHERE (PrimkeG.Zakljuceno=1) AND (PrimkeG.Storno=1) AND (PrimkeG.MT = " & mt & ") AND (PrimkeS.IDArtikla = " & idartikla & ")and PrimkeG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and PrimkeG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 0 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA' as Dok,14 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumZaklj as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumZaklj,101)as DateTime) as Datum1, ProizvodnjaS.Kolicina as ulaz, 0 as Izlaz, ProizvodnjaS.NC as NC, ProizvodnjaS.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
     "FROM ProizvodnjaG INNER JOIN ProizvodnjaS ON ProizvodnjaG.ID = ProizvodnjaS.IDGlave " & _
     "WHERE (ProizvodnjaG.Zakljuceno=1 ) AND (ProizvodnjaG.MT = " & mt & ") AND (ProizvodnjaS.IDArtikla = " & idartikla & ")and ProizvodnjaG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
     "UNION ALL SELECT 1 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA - STORNO' as Dok,15 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumStorno as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumStorno,101)as DateTime) as Datum1, -ProizvodnjaS.Kolicina as ulaz, 0 as Izlaz, ProizvodnjaS.NC as NC, ProizvodnjaS.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
     "FROM ProizvodnjaG INNER JOIN ProizvodnjaS ON ProizvodnjaG.ID = ProizvodnjaS.IDGlave " & _
     "WHERE (ProizvodnjaG.Zakljuceno=1) AND (ProizvodnjaG.Storno=1) and (ProizvodnjaG.MT = " & mt & ") AND (ProizvodnjaS.IDArtikla = " & idartikla & ")and ProizvodnjaG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA' as Dok,16 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumZaklj as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumZaklj,101)as DateTime) as Datum1, 0 as ulaz, (ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as Izlaz, ProizvodnjaN.NC, ProizvodnjaN.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
      "FROM ProizvodnjaG INNER JOIN ProizvodnjaN ON ProizvodnjaG.ID = ProizvodnjaN.ID " & _
      "WHERE (ProizvodnjaG.Zakljuceno=1 ) AND (ProizvodnjaG.MT = " & mt & ") AND (ProizvodnjaN.IDSastojka = " & idartikla & ")and ProizvodnjaG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA - STORNO' as Dok,17 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumStorno as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumStorno,101)as DateTime) as Datum1, 0 as ulaz, -(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as Izlaz, ProizvodnjaN.NC, ProizvodnjaN.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
      "FROM ProizvodnjaG INNER JOIN ProizvodnjaN ON ProizvodnjaG.ID = ProizvodnjaN.ID " & _
      "WHERE (ProizvodnjaG.Zakljuceno=1) AND (ProizvodnjaG.Storno=1) and (ProizvodnjaG.MT = " & mt & ") AND (ProizvodnjaN.IDSastojka = " & idartikla & ")and ProizvodnjaG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,MPRGlava.Godina,  'RAČUN - KASA' as Dok,18 as Dok1, MPRGlava.BrRacuna as BrDok,MprGlava.Datum as Datum, cast(CONVERT(varchar,MprGlava.Datum,101)as DateTime) as Datum1, 0 as ulaz, MPRNorm.Kolicina * MPRNorm.Normativ as Izlaz, MPRNorm.NC, 0 as MPC, 0 As Saldo, MPRGlava.ID " & _
      "FROM MPRGlava INNER JOIN MPRNorm ON MPRGlava.ID = MPRNorm.ID " & _
      "WHERE (MPRGlava.MT = " & mt & ") AND (MPRNorm.IDSastojka = " & idartikla & ")and MPRGlava.Datum >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,RacuniG.Godina,  'RAČUN - KASA' as Dok,19 as Dok1, RacuniG.BrRacuna as BrDok,RacuniG.Datum as Datum, cast(CONVERT(varchar,RacuniG.Datum,101)as DateTime) as Datum1, 0 as ulaz, RacuniN.Kolicina * RacuniN.Normativ as Izlaz, RacuniN.NC, 0 as MPC, 0 As Saldo, RacuniG.ID " & _
      "FROM RacuniG INNER JOIN RacuniN ON RacuniG.ID = RacuniN.ID " & _
      "WHERE (RacuniG.MT = " & mt & ") AND (RacuniN.IDSastojka = " & idartikla & ")and RacuniG.Datum >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,OtpremnicaG.Godina,  'VELEPRODAJNI RAČUN' as Dok,20 as Dok1, OtpremnicaG.Broj as BrDok,OtpremnicaG.DatumZaklj as Datum, cast(CONVERT(varchar,OtpremnicaG.DatumZaklj,101)as DateTime) as Datum1, 0 as ulaz, OtpremnicaS.Kolicina as Izlaz, OtpremnicaS.NC, OtpremnicaS.MPC as MPC, 0 As Saldo, OtpremnicaG.ID " & _
      "FROM OtpremnicaG INNER JOIN OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID " & _
      "WHERE (OtpremnicaG.Zakljuceno=1 ) AND (OtpremnicaG.MT = " & mt & ") AND (OtpremnicaS.IDArtikla = " & idartikla & ")and OtpremnicaG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,OtpremnicaG.Godina,  'VELEPRODAJNI RAČUN - STORNO' as Dok,21 as Dok1, OtpremnicaG.Broj as BrDok,OtpremnicaG.DatumStorno as Datum, cast(CONVERT(varchar,OtpremnicaG.DatumStorno,101)as DateTime) as datum1, 0 as ulaz, -OtpremnicaS.Kolicina as Izlaz, OtpremnicaS.NC, OtpremnicaS.MPC as MPC, 0 As Saldo, OtpremnicaG.ID " & _
      "FROM OtpremnicaG INNER JOIN OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID " & _
      "WHERE (OtpremnicaG.Zakljuceno=1) AND (OtpremnicaG.Storno=1) and (OtpremnicaG.MT = " & mt & ") AND (OtpremnicaS.IDArtikla = " & idartikla & ")and OtpremnicaG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 0 as Ident, InventuraG.Godina, 'INVENTURA USKLAĐENJE' as Dok,22 as Dok1, InventuraG.BrInventure as BrDok,InventuraG.DatumZaklj as Datum, " & _
         "cast(CONVERT(varchar,InventuraG.DatumZaklj,101)as DateTime) as Datum1, InventuraS.KolicinaPoslije as Ulaz, 0 AS Izlaz, " & _
         "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
         "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID " & _
         "WHERE (InventuraG.MT = " & mt & ") AND InventuraG.Zakljuceno=1 and VrstaInventure=0 And (InventuraS.IDArtikla = " & idartikla & ") " & _
         "and InventuraG.DatumZaklj >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumZaklj <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
         "UNION ALL SELECT 0 as Ident,InventuraG.Godina, 'INVENTURA USKLAĐENJE - STORNO' as Dok,23 as Dok1, InventuraG.BrInventure as BrDok," & _
         "InventuraG.DatumStorno as Datum, cast(CONVERT(varchar,InventuraG.DatumStorno,101)as DateTime) as Datum1, -InventuraS.KolicinaPoslije as Ulaz, 0 AS Izlaz, " & _
         "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
         "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID" & _
         " WHERE (InventuraG.Zakljuceno=1) and (InventuraG.Storno=1) AND VrstaInventure=0 and (InventuraG.MT = " & mt & ") And (InventuraS.IDArtikla = " & idartikla & ") " & _
         "and InventuraG.DatumStorno >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.DatumStorno <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,H_Glava.Godina,  'RAČUN - KASA HOTEL' as Dok,24 as Dok1, H_Glava.BrRacuna as BrDok,H_Glava.Datum as Datum, cast(CONVERT(varchar,H_Glava.Datum,101)as DateTime) as Datum1, 0 as ulaz, H_Stavke.Kolicina as Izlaz, H_Stavke.NC, H_Stavke.MPC, 0 As Saldo, H_Glava.ID " & _
      "FROM H_Glava INNER JOIN H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
      "WHERE (H_Glava.MT = " & mt & ") AND (H_Stavke.IDArtikla = " & idartikla & ")and cast(CONVERT(varchar,H_Glava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,H_Glava.Datum,108)as DateTime) >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and cast(CONVERT(varchar,H_Glava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,H_Glava.Datum,108)as DateTime) <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      "UNION ALL SELECT 1 as Ident,H_Glava.Godina,  'RAČUN - KASA HOTEL' as Dok,25 as Dok1, H_Glava.BrRacuna as BrDok,H_Glava.Datum as Datum, cast(CONVERT(varchar,H_Glava.Datum,101)as DateTime) as Datum1, 0 as ulaz, H_Norm.Kolicina * H_Norm.Normativ as Izlaz, H_Norm.NC, 0 as MPC, 0 As Saldo, H_Glava.ID " & _
      "FROM H_Glava INNER JOIN H_Norm ON H_Glava.ID = H_Norm.ID " & _
      "WHERE (H_Glava.MT = " & mt & ") AND (H_Norm.IDSastojka = " & idartikla & ")and H_Glava.Datum >= '" & Format(dtTekOd, "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' " & _
      Poredak

            ' Returns inflows, outflows and inventories in card order. Returns (POVRAT ROBE) enter
            ' as a negative Ulaz and their storno as a positive one. Ingredient branches (Dok1 16
            ' to 19 and 25) report Izlaz as quantity × normative. Cash-register item branches
            ' combine the day of DatumRacuna with the time of Datum for their range test. The
            ' Saldo column here is only a zero placeholder.
            DS_Pom = SelectResult(Sql, Nothing, True)

            ' Builds the card's columns on the freshly created table. DokumentID receives Dok1,
            ' and Datum receives Datum1 rather than the full timestamp.
            If tblKartica.Columns.Count = 0 Then

                dc1 = New DataColumn("Broj", GetType(System.Int64))
                Dim dc3 As New DataColumn("Dokument", GetType(System.String))
                Dim dc4 As New DataColumn("DokumentID", GetType(System.Int64))
                Dim dc5 As New DataColumn("Datum", GetType(System.DateTime))
                Dim dc6 As New DataColumn("Ulaz", GetType(System.Decimal))
                Dim dc7 As New DataColumn("Izlaz", GetType(System.Decimal))
                Dim dc8 As New DataColumn("MPC", GetType(System.Decimal))
                Dim dc9 As New DataColumn("Saldo", GetType(System.Decimal))
                Dim dc10 As New DataColumn("NC", GetType(System.Decimal))
                dc2 = New DataColumn("Ident", GetType(System.Int32))
                Dim dc11 As New DataColumn("ID", GetType(System.Int64))
                tblKartica.Columns.Add(dc1)
                tblKartica.Columns.Add(dc3)
                tblKartica.Columns.Add(dc4)
                tblKartica.Columns.Add(dc5)
                tblKartica.Columns.Add(dc6)
                tblKartica.Columns.Add(dc7)
                tblKartica.Columns.Add(dc8)
                tblKartica.Columns.Add(dc9)
                tblKartica.Columns.Add(dc10)
                tblKartica.Columns.Add(dc2)
                tblKartica.Columns.Add(dc11)

            Else
                tblKartica.Clear()
            End If

            Dim i As Integer
            ' First pass: fills the card and computes Saldo, the stock after each row, starting
            ' from the seeded stock.
            For i = 0 To DS_Pom.Rows.Count - 1
                ' A row that throws inside this Try is left off the card, and the loop goes on
                ' with the next row.
                Try
                    ' For INVENTURA and INVENTURA USKLAĐENJE rows, Ulaz holds the counted quantity
                    ' (KolicinaPoslije), so the saldo is reset to that count instead of being
                    ' accumulated. For ordinary rows, Ulaz minus
                    ' Izlaz is added to the running stock. The test compares the Dok text from the
                    ' query, so renaming a label there changes this branch.
                    If DS_Pom.Rows(i)("Dok") <> "INVENTURA" And DS_Pom.Rows(i)("Dok") <> "POČETNO STANJE" _
                    And DS_Pom.Rows(i)("Dok") <> "INVENTURA USKLAĐENJE" Then
                        ' Example: stock 10, then a receipt with Ulaz 20 gives 30, then a sale
                        ' with Izlaz 4 gives 26. An INVENTURA row with KolicinaPoslije 25 then
                        ' resets the stock to 25 through the Else branch.
                        KolicinaTrenutna = KolicinaTrenutna + DS_Pom.Rows(i)("Ulaz") - DS_Pom.Rows(i)("Izlaz")
                    Else
                        KolicinaTrenutna = DS_Pom.Rows(i)("Ulaz")
                    End If
                    tblNewRW = tblKartica.NewRow

                    ' The card keeps the document's day at midnight (Datum1), not its time. The
                    ' second pass uses these values as range boundaries, so every boundary falls
                    ' on a day start.
                    tblNewRW("Datum") = Format(DS_Pom.Rows(i)("Datum1"), "dd.MM.yyyy HH:mm:ss")
                    tblNewRW("Dokument") = DS_Pom.Rows(i)("Dok")
                    ' Carries the branch code from the query. The inflow test in the second pass
                    ' is keyed on these numbers, so it must change together with the query.
                    tblNewRW("DokumentID") = DS_Pom.Rows(i)("Dok1")
                    tblNewRW("Broj") = DS_Pom.Rows(i)("BrDok")
                    tblNewRW("Ulaz") = DS_Pom.Rows(i)("Ulaz")
                    tblNewRW("Izlaz") = DS_Pom.Rows(i)("Izlaz")
                    tblNewRW("MPC") = DS_Pom.Rows(i)("MPC")
                    ' Stores the stock after this row. The second pass reads it back to know the
                    ' stock before the next inflow.
                    tblNewRW("Saldo") = KolicinaTrenutna
                    tblNewRW("NC") = DS_Pom.Rows(i)("NC")
                    tblNewRW("Ident") = DS_Pom.Rows(i)("Ident")
                    tblNewRW("ID") = DS_Pom.Rows(i)("ID")

                    tblKartica.Rows.Add(tblNewRW)
                Catch ex As Exception

                End Try
            Next

            ' The first range begins at OdDatuma, so lines before OdDatuma are never rewritten by
            ' the first inflow.
            datPomOd = datTekOd
            ' Every UPDATE for this item runs in one transaction on the shared connection, so any
            ' failure rolls back all rewritten costs together.
            transakcija = myConnection.BeginTransaction

            ' SqlClient requires a command on a connection with a pending transaction to be
            ' enlisted in it, so this binding must come before the first ExecuteNonQuery.
            dtComm.Transaction = transakcija
            Dim ii As Integer
            ' The card loop above left the final stock here; the averages start from the seeded
            ' stock, which sumaUlaz still holds.
            KolicinaTrenutna = sumaUlaz
            ' Second pass: walks the card in the same order as the first, changing the cost only
            ' at inflow rows and tracking the stock via Saldo.
            For ii = 0 To tblKartica.Rows.Count - 1

                IDDok = tblKartica.Rows(ii)("ID")

                ' Codes 4 and 5 (inter-warehouse inflow and storno), 10 and 11 (returns and
                ' storno), 12 and 13 (PRIMKA and storno), and 14 and 15 (SASTAVNICA output and
                ' storno) are the only rows that affect cost. All other rows just advance the
                ' stock at the end of the loop.
                If tblKartica.Rows(ii)("DokumentID") = 4 Or tblKartica.Rows(ii)("DokumentID") = 5 _
                Or tblKartica.Rows(ii)("DokumentID") = 12 Or tblKartica.Rows(ii)("DokumentID") = 13 _
                Or tblKartica.Rows(ii)("DokumentID") = 14 Or tblKartica.Rows(ii)("DokumentID") = 15 Or tblKartica.Rows(ii)("DokumentID") = 10 Or tblKartica.Rows(ii)("DokumentID") = 11 Then

                    ' Mode 2 averages the whole period and writes only once after the loop. Every
                    ' other mode stamps per range here. Mode 1 also recomputes the average at each
                    ' inflow, while any other mode keeps stamping the seed cost.
                    If mVrstaNC <> 2 Then
                        ' A range is written only if it starts on or after OdDatuma. The first one
                        ' always qualifies, because datPomOd starts equal to OdDatuma; if the
                        ' first inflow's day is earlier, BETWEEN then matches nothing. After an
                        ' inflow dated before OdDatuma, the next range starts on that day and is
                        ' skipped, while the cost still rolls forward.
                        If datPomOd >= datTekOd Then

                            ' Stamps the cost in force before this inflow onto open (Zakljuceno=0)
                            ' inventory lines from datPomOd through the inflow's day. Replace
                            ' swaps a comma decimal separator for the dot SQL Server expects, so
                            ' 6,5 becomes 6.5. All these ranges select headers by their Datum, not
                            ' by the closing or storno date the card was built from.
                            Sql = " UPDATE InventuraS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                              " where InventuraS.id in ( select id from InventuraG where InventuraG.Datum between '" _
                              & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and Zakljuceno=0 and InventuraG.MT=" & mt & ") " & _
                              " and InventuraS.IDArtikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Outgoing inter-warehouse lines (Ulaz=0) sent from mt in the same
                            ' range.
                            Sql = " UPDATE MedjusklS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                            " where MedjusklS.idglave in ( select id from MedjusklG where Otpremno=" & mt & " and MedjusklG.Datum between '" _
                            & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.Ulaz=0 and MedjusklG.Otpremno=" & mt & ") " & _
                                 " and MedjusklS.IDArtikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Write-off lines of mt in the range.
                            Sql = " UPDATE OtpisS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                           " where OtpisS.idglave in ( select id from OtpisG where OtpisG.Datum between '" _
                           & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.MT=" & mt & ") " & _
                           "and OtpisS.IDArtikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Production ingredient lines, matched by IDSastojka, so the item's
                            ' cost reaches the recipes that consume it.
                            Sql = " UPDATE ProizvodnjaN SET NC=" & Replace(NCTrenutni, ",", ".") & _
                             " where ProizvodnjaN.id in ( select id from ProizvodnjaG where ProizvodnjaG.Datum between '" _
                             & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.MT=" & mt & ") " & _
                             "and ProizvodnjaN.IDSastojka=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Production output lines of this item in the range also receive the
                            ' current cost.
                            Sql = " UPDATE ProizvodnjaS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                                 " where ProizvodnjaS.IDGlave in ( select id from ProizvodnjaG where ProizvodnjaG.Datum between '" _
                                 & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.MT=" & mt & ") " & _
                                       "and ProizvodnjaS.IDArtikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Ingredient lines under RacuniG headers of mt, matched by IDSastojka.
                            Sql = " UPDATE RacuniN SET NC=" & Replace(NCTrenutni, ",", ".") & _
                                         " where RacuniN.id in ( select id from RacuniG where RacuniG.Datum between '" _
                                         & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.MT=" & mt & ") " & _
                                           "and RacuniN.IDSastojka=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Ingredient lines under MPRGlava headers, matched by IDSastojka.
                            Sql = " UPDATE MPRNorm SET NC=" & Replace(NCTrenutni, ",", ".") & _
                               " where MPRNorm.id in ( select id from MPRGlava where MPRGlava.Datum between '" _
                               & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.MT=" & mt & ") " & _
                                                  "and MPRNorm.IDSastojka=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Ingredient lines under H_Glava headers, matched by IDSastojka.
                            Sql = " UPDATE H_Norm SET NC=" & Replace(NCTrenutni, ",", ".") & _
                               " where H_Norm.id in ( select id from H_Glava where H_Glava.Datum between '" _
                               & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.MT=" & mt & ") " & _
                                                  "and H_Norm.IDSastojka=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Item lines under RacuniG headers, matched by IDArtikla.
                            Sql = " UPDATE RacuniS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                              " where RacuniS.id in ( select id from RacuniG where RacuniG.Datum between '" _
                              & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.MT=" & mt & ") " & _
                                 "and RacuniS.IDArtikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Item lines under MPRGlava headers, matched by IDartikla.
                            Sql = " UPDATE MPRStavke SET NC=" & Replace(NCTrenutni, ",", ".") & _
                           " where MPRStavke.id in ( select id from MPRGlava where MPRGlava.Datum between '" _
                           & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.MT=" & mt & ") " & _
                           "and MPRStavke.IDartikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' Item lines under H_Glava headers, matched by IDartikla.
                            Sql = " UPDATE H_Stavke SET NC=" & Replace(NCTrenutni, ",", ".") & _
                           " where H_Stavke.id in ( select id from H_Glava where H_Glava.Datum between '" _
                           & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.MT=" & mt & ") " & _
                           "and H_Stavke.IDartikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' VPRStavke lines under VPRGlava headers of mt, matched by IDartikla.
                            Sql = " UPDATE VPRStavke SET NC=" & Replace(NCTrenutni, ",", ".") & _
                         " where VPRStavke.id in ( select id from VPRGlava where VPRGlava.Datum between '" _
                         & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and VPRGlava.MT=" & mt & ") " & _
                         "and VPRStavke.IDartikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                            ' OtpremnicaS lines under OtpremnicaG headers of mt. This is the last
                            ' of the thirteen tables stamped per range.
                            Sql = " UPDATE OtpremnicaS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                                             " where OtpremnicaS.id in ( select id from OtpremnicaG where OtpremnicaG.Datum between '" _
                                             & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(tblKartica.Rows(ii)("Datum"), "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.MT=" & mt & ") " & _
                                               "and OtpremnicaS.IDartikla=" & idartikla
                            dtComm.CommandText = Sql
                            dtComm.ExecuteNonQuery()

                        End If

                        ' The next range starts at this inflow's day at midnight. Because BETWEEN
                        ' includes both ends, lines on that boundary are written twice, and the
                        ' later write with the post-inflow cost wins. Example: a receipt and a
                        ' sale on the same day leave the sale with the new cost.
                        datPomOd = tblKartica.Rows(ii)("Datum")
                        Try
                            If mVrstaNC = 1 Then
                                ' Weighted average of the stock before the inflow and the inflow
                                ' itself. KolicinaTrenutna holds the previous row's Saldo, so it
                                ' excludes this inflow. Example: 10 at 5.00 plus 30 at 7.00 gives
                                ' (50 + 210) / 40 = 6.50. A storno of that receipt (Ulaz -30 at
                                ' 7.00) on 40 at 6.50 gives (260 - 210) / 10 = 5.00 again.
                                NCTrenutni = ((KolicinaTrenutna * NCTrenutni + tblKartica.Rows(ii)("ulaz") * tblKartica.Rows(ii)("NC")) / (KolicinaTrenutna + tblKartica.Rows(ii)("ulaz")))
                                If NCTrenutni < 0 Then
                                    ii = ii
                                End If
                            End If
                        Catch ex As Exception
                            ' A zero denominator, such as stock -5 followed by an inflow of 5,
                            ' makes the Decimal division throw. The cost then drops to 0 and the
                            ' loop continues.
                            NCTrenutni = 0
                        End Try
                    Else
                        ' Mode 2 only accumulates here. No ranges are written, and datPomOd stays
                        ' at OdDatuma for the final update.
                        sumaUlaz = sumaUlaz + tblKartica.Rows(ii)("ulaz")
                        sumaNC = sumaNC + tblKartica.Rows(ii)("ulaz") * tblKartica.Rows(ii)("NC")
                    End If
                End If
                ' Runs for every row, inflow or not, so the next inflow's average always sees the
                ' stock just before it. After the loop this is the final stock, or the seed stock
                ' if the card is empty.
                KolicinaTrenutna = tblKartica.Rows(ii)("Saldo")
            Next

            ' Whole-period average over the seed and all inflows. Example: seed 10 at 5 plus
            ' inflows totalling 30 at 7 gives 260 / 40 = 6.50. With sumaUlaz 0 the seeded cost is
            ' kept.
            If mVrstaNC = 2 Then
                If sumaUlaz <> 0 Then
                    NCTrenutni = sumaNC / sumaUlaz
                End If
            End If

            ' Final stretch: lines dated strictly after the last range start (that boundary was
            ' already written by BETWEEN) up to DoDatuma receive the final cost. With no inflow,
            ' or in mode 2, this covers everything after OdDatuma.
            Sql = " UPDATE InventuraS SET NC=" & Replace(NCTrenutni, ",", ".") & _
             " where InventuraS.id in ( select id from InventuraG where InventuraG.Datum > '" _
             & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and Zakljuceno=0 and InventuraG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and InventuraG.MT=" & mt & ") " & _
             "and InventuraS.IDArtikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            ' Same outgoing inter-warehouse filter as in the loop, now over the final stretch.
            Sql = " UPDATE MedjusklS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                              " where MedjusklS.idglave in ( select id from MedjusklG where MedjusklG.Datum > '" _
                              & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and MedjusklG.Ulaz=0 and MedjusklG.Otpremno=" & mt & ") " & _
                         "and MedjusklS.IDArtikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE OtpisS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                   " where OtpisS.idglave in ( select id from OtpisG where OtpisG.Datum > '" _
                   & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpisG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and  OtpisG.MT=" & mt & ") " & _
                   "and OtpisS.IDArtikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            ' Ingredient and output lines of production in the final stretch, matched as in the
            ' loop.
            Sql = " UPDATE ProizvodnjaN SET NC=" & Replace(NCTrenutni, ",", ".") & _
                     " where ProizvodnjaN.id in ( select id from ProizvodnjaG where ProizvodnjaG.Datum > '" _
                     & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.MT=" & mt & ") " & _
                     "and ProizvodnjaN.IDSastojka=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE ProizvodnjaS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                     " where ProizvodnjaS.IDGlave in ( select id from ProizvodnjaG where ProizvodnjaG.Datum > '" _
                     & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and ProizvodnjaG.MT=" & mt & ") " & _
                           "and ProizvodnjaS.IDArtikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            ' Sales and hotel lines, both item and ingredient tables, follow in the final stretch,
            ' so they get the same final cost as the other documents.
            Sql = " UPDATE RacuniN SET NC=" & Replace(NCTrenutni, ",", ".") & _
                             " where RacuniN.id in ( select id from RacuniG where RacuniG.Datum > '" _
                             & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.MT=" & mt & ") " & _
                               "and RacuniN.IDSastojka=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE MPRNorm SET NC=" & Replace(NCTrenutni, ",", ".") & _
                       " where MPRNorm.id in ( select id from MPRGlava where MPRGlava.Datum > '" _
                       & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.MT=" & mt & ") " & _
                                          "and MPRNorm.IDSastojka=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE RacuniS SET NC=" & Replace(NCTrenutni, ",", ".") & _
             " where RacuniS.id in ( select id from RacuniG where RacuniG.Datum > '" _
             & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and RacuniG.MT=" & mt & ") " & _
                "and RacuniS.IDArtikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE MPRStavke SET NC=" & Replace(NCTrenutni, ",", ".") & _
           " where MPRStavke.id in ( select id from MPRGlava where MPRGlava.Datum > '" _
           & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and MPRGlava.MT=" & mt & ") " & _
           "and MPRStavke.IDartikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE H_Stavke SET NC=" & Replace(NCTrenutni, ",", ".") & _
           " where H_Stavke.id in ( select id from H_Glava where H_Glava.Datum > '" _
           & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.MT=" & mt & ") " & _
           "and H_Stavke.IDartikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE H_Norm SET NC=" & Replace(NCTrenutni, ",", ".") & _
              " where H_Norm.id in ( select id from H_Glava where H_Glava.Datum > '" _
              & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and H_Glava.MT=" & mt & ") " & _
                                 "and H_Norm.IDSastojka=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE VPRStavke SET NC=" & Replace(NCTrenutni, ",", ".") & _
         " where VPRStavke.id in ( select id from VPRGlava where VPRGlava.Datum > '" _
         & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and VPRGlava.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and VPRGlava.MT=" & mt & ") " & _
         "and VPRStavke.IDartikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            Sql = " UPDATE OtpremnicaS SET NC=" & Replace(NCTrenutni, ",", ".") & _
                                 " where OtpremnicaS.id in ( select id from OtpremnicaG where OtpremnicaG.Datum > '" _
                                 & Format(datPomOd, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.Datum <= '" & Format(DoDatuma, "yyyy-MM-dd HH:mm:ss") & "' and OtpremnicaG.MT=" & mt & ") " & _
                                   "and OtpremnicaS.IDartikla=" & idartikla
            dtComm.CommandText = Sql
            dtComm.ExecuteNonQuery()

            ' Commits only after every final UPDATE succeeds. Any earlier exception jumps to the
            ' Catch and rolls all of them back.
            transakcija.Commit()

            ' The result table is built only after the commit, so a non-Nothing return means the
            ' rewritten costs were committed.
            Dim DcNc As DataColumn = New DataColumn("NC", GetType(Decimal))
            Dim DcSaldo As DataColumn = New DataColumn("Saldo", GetType(Decimal))
            tblNC.Columns.Add(DcNc)
            tblNC.Columns.Add(DcSaldo)

            Dim DcRow As DataRow = tblNC.NewRow
            DcRow("NC") = NCTrenutni
            ' Stock after the last card row, or the seeded stock when the card has no rows.
            DcRow("Saldo") = KolicinaTrenutna
            tblNC.Rows.Add(DcRow)

            Return tblNC

        Catch ex As Exception
            ' transakcija is still Nothing when the failure came from the read queries or the
            ' first pass, so there is nothing to roll back.
            If transakcija IsNot Nothing Then
                transakcija.Rollback()
            End If
            ' The message shows mt, idartikla, DoDatuma and IDDok, which is still 0 when the
            ' failure came before the second pass, then the exception text.
            XtraMessageBox.Show(MLString.ml_string(6264, "Greška AžurirajNC - ") & vbCrLf & MLString.ml_string(3667, "MT: ") & mt & vbCrLf & MLString.ml_string(3561, "IDArtikla: ") & idartikla & vbCrLf & MLString.ml_string(6265, "DoDatuma: ") & DoDatuma & vbCrLf & MLString.ml_string(6266, "IDDok: ") & IDDok & vbCrLf & vbCrLf & ex.Message, "AžurirajNC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' This is the same result as the locked-period return, so callers only see that no
            ' cost was produced.
            Return Nothing
        End Try

    End Function

End Module
