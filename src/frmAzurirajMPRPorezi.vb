' Rebuilds per-item tax rows for the MT, register (Kasa) and date range picked on the form. Each
' of three routines deletes the existing tax rows of the matching headers that have BezPoreza = 0,
' re-reads their items and looks up each article's tax and PP rates. It then inserts one tax row
' per item, plus a second row when the article has a PP. AzurirajPorez1 and
' btnAzurirajMPRPorezPDV2_Click work on MprGlava, MprStavke and MprPorezi, the latter reading the
' article's Porez2 column instead of Porez, while AzurirajPorez1_NEZAKLJUCENI does the same on
' RacuniG, RacuniS and RacuniPorezi. All three share the filters filled in Load, the progress bar,
' the mAzuriranjeUTijeku flag and one server transaction per run.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmAzurirajMPRPorezi

    ''' <summary>
    ''' Set while any of the three rebuild routines runs and checked at the start of each. Because
    ''' each loop calls Application.DoEvents, button clicks are still handled mid-run, and this flag
    ''' makes such a click return at once instead of starting a second rebuild inside the open
    ''' transaction.
    ''' </summary>
    Private mAzuriranjeUTijeku As Boolean

    ''' <summary>
    ''' Fills the filters every rebuild reads: the MT list with the saved default, the register list
    ''' with its all-registers entry, and the date range.
    ''' </summary>
    Private Sub frmAzurirajMPRPorezi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from the saved DefMT setting. A missing setting yields "0", and Val
        ' turns non-numeric text into 0 as well, so either case asks for MT 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The UNION adds -1 as the "all registers" choice, and every handler checks for that
        ' value. Because the extra row is selected from Brivovik, it only appears when Brivovik has at
        ' least one row, and UNION keeps a single copy of it. Ordering by BrBrivovik puts -1 before
        ' any positive register number.
        cboKasa.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik UNION SELECT -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", , True)
        cboKasa.DisplayMember = "NazivBrivovik"
        cboKasa.ValueMember = "BrBrivovik"


        ' The default range runs from 1 January of the current year to today. The rebuilds send
        ' the end as 23:59:59 of that day, so today's documents are included.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        dtpDatumDo.Value = Date.Now.Date
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the MprPorezi rebuild that takes each article's rate from its Porez column.
    ''' </summary>
    Private Sub btnAzuriraj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj2.Click
        AzurirajPorez1()
    End Sub
    ''' <summary>
    ''' Rebuilds MprPorezi for MprGlava documents matching the MT, register and date filters, using
    ''' each article's Porez tax ID, and overrides the rate for documents older than the cutoff in
    ''' the date condition further down. Order of steps: confirmation, delete of old rows, select of
    ''' items, then per item the rate lookups, the base and one or two inserts.
    ''' </summary>
    Private Sub AzurirajPorez1()
        Dim RS As DataTable, RSart As DataTable, RSPP As DataTable
        Dim ArtPorez As Long, PP As Long
        Dim StopaPorez As Decimal, StopaPP As Decimal
        Dim Osnovica2 As Decimal
        Dim upit As String
        Dim cmd As SqlCommand
        Dim i As Long
        ' Returns silently when another rebuild is running, before any confirmation is asked.
        If mAzuriranjeUTijeku Then Exit Sub
        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(3535, "Ažuriranje MPRPorezi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        mAzuriranjeUTijeku = True
        upit = ""
        ' One command object is reused for the delete and every insert; each use replaces
        ' CommandText and clears the parameters so no value from a previous row carries over. A
        ' CommandTimeout of 0 removes the time limit, so a delete over a wide date range is not
        ' cut off.
        cmd = New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            ' The delete and the inserts below run in one transaction, so a failure puts the old
            ' tax lines back.
            Call New SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
            ' -1 is the all-registers row added in Load. It drops the Kasa condition from both the
            ' delete and the select, while any other value limits both to that register, so the
            ' deleted and re-inserted sets cover the same headers.
            If cboKasa.SelectedValue = -1 Then
                ' Only headers with BezPoreza = 0 are cleared, the same filter the select uses, so
                ' tax rows of other documents stay as they are. A header in range that has no
                ' items loses its tax rows and gets none back.
                upit = "Delete from mprporezi where id in (Select ID from MprGlava where MT=@MT and datum between @DatumOd and @DatumDo and BezPoreza = 0)"
                cmd.CommandText = upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd"))
                ' The end is sent as that day at 23:59:59 so BETWEEN includes every document of
                ' the last day, while the start is midnight of the first day.
                cmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59"))
                cmd.ExecuteNonQuery()
                ' Ordering by document ID and BrStavke makes the inserts follow each document item
                ' by item. The MT, date and BezPoreza filters match the delete above.
                upit = "select MprStavke.ID, MprStavke.BrStavke, MprStavke.Kolicina, MprStavke.MPC, MprStavke.IDArtikla, MPRGlava.Datum, MPRStavke.Ambalaza, MPRStavke.Popust, MPRGlava.Popust as PopustG" & _
                       " from mprglava inner join mprstavke " & _
                            " on mprglava.id=mprstavke.id " & _
                        " where MT=" & cboMT.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                            " and MPRGlava.BezPoreza = 0" & _
                        " order by MprStavke.ID, BrStavke"
            Else
                upit = "Delete from mprporezi where id in (Select ID from MprGlava where MT=@MT and Kasa=@Kasa and datum between @DatumOd and @DatumDo and BezPoreza = 0)"
                cmd.CommandText = upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                cmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59"))
                cmd.ExecuteNonQuery()
                upit = "select MprStavke.ID, MprStavke.BrStavke, MprStavke.Kolicina, MprStavke.MPC, MprStavke.IDArtikla, MPRGlava.Datum, MPRStavke.Ambalaza, MPRStavke.Popust, MPRGlava.Popust as PopustG" & _
                       " from mprglava inner join mprstavke " & _
                            " on mprglava.id=mprstavke.id " & _
                        " where MT=" & cboMT.SelectedValue & " and MPRGlava.Kasa=" & cboKasa.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                            " and MPRGlava.BezPoreza = 0" & _
                        " order by MprStavke.ID, BrStavke"
            End If
            ' With no matching items the loop and progress bar are skipped, but the delete is
            ' still committed.
            RS = SelectResult(upit, , True)
            If RS.Rows.Count > 0 Then
                pbAzuriranje.Visible = True
                ' Maximum is the item count and Value is set to the zero-based index of the
                ' current item.
                pbAzuriranje.Maximum = RS.Rows.Count
                For i = 0 To RS.Rows.Count - 1
                    ' Each item fetches its article separately. When the article ID is not found,
                    ' the item gets no tax rows, an error is shown and the loop continues.
                    RSart = SelectResult("Select * from Artikli where ID=" & RS.Rows(i)("IDArtikla"), , True)
                    If RSart.Rows.Count > 0 Then
                        ' ArtPorez is the tax ID written to PorezID; the rate itself is read from
                        ' PoreziPDV by the same ID.
                        ArtPorez = RSart.Rows(0)("Porez")
                        RSPP = SelectResult("Select Stopa from PoreziPDV where ID=" & RSart.Rows(0)("Porez"), , True)
                        If RSPP.Rows.Count = 0 Then
                            ' When the tax ID has no PoreziPDV row, 23 is used as the rate after
                            ' the message, and the item is still inserted with it.
                            StopaPorez = 23
                            XtraMessageBox.Show(MLString.ml_string(3536, "Porez ID ") & RSart.Rows(0)("Porez") & MLString.ml_string(3537, " nije definiran u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Else
                            StopaPorez = RSPP.Rows(0)("Stopa")
                        End If
                        'popravak-------10/2009
                        If (ArtPorez = 3 Or StopaPorez = 23) And RS.Rows(i)("Datum") < DateSerial(2009, 8, 1) Then
                            StopaPorez = 22
                            ArtPorez = 1
                        End If
                        ' A zero pp column means the article has no PP. StopaPP is reset here so
                        ' the rate of an earlier item is not reused.
                        If RSart.Rows(0)("pp") <> 0 Then
                            PP = RSart.Rows(0)("PP")
                        Else
                            PP = 0
                            StopaPP = 0
                        End If
                        If PP <> 0 Then
                            ' The PP rate is looked up per MT in MTPP, so one article can carry a
                            ' different PP rate in each MT. With no row the rate is 0 and a
                            ' message is shown, and the PP row is still inserted with a zero
                            ' amount.
                            RSPP = SelectResult("Select Stopa from MTPP where MT=" & cboMT.SelectedValue & " and PPID=" & PP, , True)
                            If RSPP.Rows.Count = 0 Then
                                StopaPP = 0
                                XtraMessageBox.Show(MLString.ml_string(3538, "PP id ") & PP & MLString.ml_string(3539, " ne postoji u bazi !!! (MTPP)"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Else
                                StopaPP = RSPP.Rows(0)("Stopa")
                            End If
                        End If
                        '-------------------------------
                        '7.5.2006.
                        Osnovica2 = (RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) - RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) * RS.Rows(i)("Popust") / 100) / (1 + (StopaPP + StopaPorez) / 100) - (RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) - RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) * RS.Rows(i)("Popust") / 100) * (RS.Rows(i)("PopustG") / 100) / (1 + (StopaPP + StopaPorez) / 100)
                        '--------------------------------
                        upit = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (@ID,@BrStavke,0,@PorezID,@Osnovica,@Stopa,@IznosPoreza)"
                        ' Every item with an article gets a VrstaPoreza 0 row. IznosPoreza is base
                        ' × rate / 100, e.g. 100 × 25 / 100 = 25.
                        cmd.CommandText = upit
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID", RS.Rows(i)("ID"))
                        cmd.Parameters.AddWithValue("@BrStavke", RS.Rows(i)("BrStavke"))
                        cmd.Parameters.AddWithValue("@PorezID", ArtPorez)
                        cmd.Parameters.AddWithValue("@Osnovica", Osnovica2)
                        cmd.Parameters.AddWithValue("@Stopa", StopaPorez)
                        cmd.Parameters.AddWithValue("@IznosPoreza", Osnovica2 * StopaPorez / 100)
                        cmd.ExecuteNonQuery()
                        ' An article with a PP adds a VrstaPoreza 1 row with PorezID set to the PP
                        ' ID and the same base. The two amounts then add up to gross minus base,
                        ' e.g. 25 + 5 = 130 − 100.
                        If PP <> 0 Then
                            upit = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (@ID,@BrStavke,1,@PorezID,@Osnovica,@Stopa,@IznosPoreza)"
                            cmd.CommandText = upit
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@ID", RS.Rows(i)("ID"))
                            cmd.Parameters.AddWithValue("@BrStavke", RS.Rows(i)("BrStavke"))
                            cmd.Parameters.AddWithValue("@PorezID", PP)
                            cmd.Parameters.AddWithValue("@Osnovica", Osnovica2)
                            cmd.Parameters.AddWithValue("@Stopa", StopaPP)
                            cmd.Parameters.AddWithValue("@IznosPoreza", Osnovica2 * StopaPP / 100)
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        XtraMessageBox.Show(MLString.ml_string(3540, "Artikl ID ") & RS.Rows(i)("IDArtikla") & MLString.ml_string(3541, " ne postoji u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End If
                    ' DoEvents keeps the form painting and the bar moving during the long loop; it
                    ' is also what makes the re-entry flag necessary.
                    pbAzuriranje.Value = i
                    Application.DoEvents()
                Next
            End If
            ' Reached only when the loop finishes. Item-level problems such as missing articles or
            ' rates do not stop the run, so items are committed with fallback rates or without
            ' rows.
            Call New SqlCommand("COMMIT", myConnection).ExecuteNonQuery()
            pbAzuriranje.Visible = False
        Catch ex As Exception
            ' The catch rolls back the delete and the lines inserted before the exception, and
            ' reports the message.
            If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            pbAzuriranje.Visible = False
            XtraMessageBox.Show(ex.Message, MLString.ml_string(3542, "Greška pri ažuriranju MPRPorezi"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' Reset after the Try block, so both the commit path and the rollback path free the flag
        ' for the next run.
        mAzuriranjeUTijeku = False
    End Sub
    ''' <summary>
    ''' Same rebuild as AzurirajPorez1, but on RacuniG headers, RacuniS items and RacuniPorezi rows.
    ''' A tax ID missing from PoreziPDV falls back to rate 25, and there is no date-based override,
    ''' so each item keeps the rate looked up for its article. It shares the re-entry flag, so it
    ''' cannot start while an MprPorezi rebuild is running.
    ''' </summary>
    Private Sub AzurirajPorez1_NEZAKLJUCENI()
        Dim RS As DataTable, RSart As DataTable, RSPP As DataTable
        Dim ArtPorez As Long, PP As Long
        Dim StopaPorez As Decimal, StopaPP As Decimal
        Dim Osnovica2 As Decimal
        Dim upit As String
        Dim cmd As SqlCommand
        Dim i As Long
        If mAzuriranjeUTijeku Then Exit Sub
        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(3543, "Ažuriranje nezaključenih računa - RacuniPorezi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        mAzuriranjeUTijeku = True
        upit = ""
        cmd = New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            ' BEGIN TRAN goes out on the form's shared connection; the COMMIT or the guarded
            ' ROLLBACK below ends it.
            Call New SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
            ' -1 drops the RacuniG.Kasa filter from both the delete and the select, keeping both
            ' on the same set of headers.
            If cboKasa.SelectedValue = -1 Then
                ' Only RacuniG headers with BezPoreza = 0 are cleared, the same filter the select
                ' below applies.
                upit = "Delete from RacuniPorezi where id in (Select ID from RacuniG where MT=@MT and datum between @DatumOd and @DatumDo and BezPoreza = 0)"
                cmd.CommandText = upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd"))
                ' The end date is widened to 23:59:59 so every document of the last day is
                ' covered.
                cmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59"))
                cmd.ExecuteNonQuery()
                ' Items are read in document ID and BrStavke order, with the same filters as the
                ' delete.
                upit = "select RacuniS.ID, RacuniS.BrStavke, RacuniS.Kolicina, RacuniS.MPC, RacuniS.IDArtikla, RacuniG.Datum, RacuniS.Ambalaza, RacuniS.Popust, RacuniG.Popust as PopustG" & _
                       " from RacuniG inner join RacuniS " & _
                            " on RacuniG.id=RacuniS.id " & _
                        " where MT=" & cboMT.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                            " and RacuniG.BezPoreza = 0" & _
                        " order by RacuniS.ID, BrStavke"
            Else
                upit = "Delete from RacuniPorezi where id in (Select ID from RacuniG where MT=@MT and Kasa=@Kasa and datum between @DatumOd and @DatumDo and BezPoreza = 0)"
                cmd.CommandText = upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                cmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59"))
                cmd.ExecuteNonQuery()
                upit = "select RacuniS.ID, RacuniS.BrStavke, RacuniS.Kolicina, RacuniS.MPC, RacuniS.IDArtikla, RacuniG.Datum, RacuniS.Ambalaza, RacuniS.Popust, RacuniG.Popust as PopustG" & _
                       " from RacuniG inner join RacuniS " & _
                            " on RacuniG.id=RacuniS.id " & _
                        " where MT=" & cboMT.SelectedValue & " and RacuniG.Kasa=" & cboKasa.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                            " and RacuniG.BezPoreza = 0" & _
                        " order by RacuniS.ID, BrStavke"
            End If
            RS = SelectResult(upit, , True)
            If RS.Rows.Count > 0 Then
                pbAzuriranje.Visible = True
                ' Maximum is the item count and Value follows the zero-based index.
                pbAzuriranje.Maximum = RS.Rows.Count
                For i = 0 To RS.Rows.Count - 1
                    ' A missing article skips the item with a message; no RacuniPorezi row is
                    ' written for it.
                    RSart = SelectResult("Select * from Artikli where ID=" & RS.Rows(i)("IDArtikla"), , True)
                    If RSart.Rows.Count > 0 Then
                        ArtPorez = RSart.Rows(0)("Porez")
                        RSPP = SelectResult("Select Stopa from PoreziPDV where ID=" & RSart.Rows(0)("Porez"), , True)
                        If RSPP.Rows.Count = 0 Then
                            ' The fallback rate here is 25, and the item is still written with it
                            ' after the message.
                            StopaPorez = 25
                            XtraMessageBox.Show(MLString.ml_string(3536, "Porez ID ") & RSart.Rows(0)("Porez") & MLString.ml_string(3537, " nije definiran u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Else
                            StopaPorez = RSPP.Rows(0)("Stopa")
                        End If
                        ' A zero pp column means no PP, and StopaPP is reset so no earlier item's
                        ' rate is reused.
                        If RSart.Rows(0)("pp") <> 0 Then
                            PP = RSart.Rows(0)("PP")
                        Else
                            PP = 0
                            StopaPP = 0
                        End If
                        If PP <> 0 Then
                            ' The PP rate comes from MTPP for the selected MT. A missing row gives
                            ' rate 0 and a message, but the PP row is still inserted.
                            RSPP = SelectResult("Select Stopa from MTPP where MT=" & cboMT.SelectedValue & " and PPID=" & PP, , True)
                            If RSPP.Rows.Count = 0 Then
                                StopaPP = 0
                                XtraMessageBox.Show(MLString.ml_string(3538, "PP id ") & PP & MLString.ml_string(3539, " ne postoji u bazi !!! (MTPP)"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Else
                                StopaPP = RSPP.Rows(0)("Stopa")
                            End If
                        End If
                        '7.5.2006.
                        Osnovica2 = (RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) - RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) * RS.Rows(i)("Popust") / 100) / (1 + (StopaPP + StopaPorez) / 100) - (RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) - RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) * RS.Rows(i)("Popust") / 100) * (RS.Rows(i)("PopustG") / 100) / (1 + (StopaPP + StopaPorez) / 100)
                        '-----------------------
                        upit = "INSERT INTO RacuniPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (@ID,@BrStavke,0,@PorezID,@Osnovica,@Stopa,@IznosPoreza)"
                        ' VrstaPoreza 0 row with the article's tax ID; IznosPoreza is base ×
                        ' StopaPorez / 100.
                        cmd.CommandText = upit
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID", RS.Rows(i)("ID"))
                        cmd.Parameters.AddWithValue("@BrStavke", RS.Rows(i)("BrStavke"))
                        cmd.Parameters.AddWithValue("@PorezID", ArtPorez)
                        cmd.Parameters.AddWithValue("@Osnovica", Osnovica2)
                        cmd.Parameters.AddWithValue("@Stopa", StopaPorez)
                        cmd.Parameters.AddWithValue("@IznosPoreza", Osnovica2 * StopaPorez / 100)
                        cmd.ExecuteNonQuery()
                        ' A second row, with VrstaPoreza 1 and the PP ID, is added only when the
                        ' article has a PP, on the same base.
                        If PP <> 0 Then
                            upit = "INSERT INTO RacuniPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (@ID,@BrStavke,1,@PorezID,@Osnovica,@Stopa,@IznosPoreza)"
                            cmd.CommandText = upit
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@ID", RS.Rows(i)("ID"))
                            cmd.Parameters.AddWithValue("@BrStavke", RS.Rows(i)("BrStavke"))
                            cmd.Parameters.AddWithValue("@PorezID", PP)
                            cmd.Parameters.AddWithValue("@Osnovica", Osnovica2)
                            cmd.Parameters.AddWithValue("@Stopa", StopaPP)
                            cmd.Parameters.AddWithValue("@IznosPoreza", Osnovica2 * StopaPP / 100)
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        XtraMessageBox.Show(MLString.ml_string(3540, "Artikl ID ") & RS.Rows(i)("IDArtikla") & MLString.ml_string(3541, " ne postoji u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End If
                    pbAzuriranje.Value = i
                    ' DoEvents keeps the UI responsive; clicks that arrive now hit the re-entry
                    ' flag and return.
                    Application.DoEvents()
                Next
            End If
            ' Commits the delete and all inserts together; skipped articles and fallback rates are
            ' committed as they are.
            Call New SqlCommand("COMMIT", myConnection).ExecuteNonQuery()
            pbAzuriranje.Visible = False
        Catch ex As Exception
            ' The rollback is sent only on an open connection with an open transaction.
            If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            pbAzuriranje.Visible = False
            XtraMessageBox.Show(ex.Message, MLString.ml_string(3544, "Greška pri ažuriranju RacuniPorezi"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' Cleared after both commit and rollback so another rebuild can start.
        mAzuriranjeUTijeku = False
    End Sub
    ''' <summary>
    ''' Rebuilds MprPorezi like AzurirajPorez1, but takes the tax ID from the article's Porez2
    ''' column and falls back to 25 when that ID has no PoreziPDV row; it applies the same
    ''' date-based override. Its delete covers the same MprGlava headers, so running it replaces the
    ''' rows written by AzurirajPorez1 for that range, and the reverse.
    ''' </summary>
    Private Sub btnAzurirajMPRPorezPDV2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzurirajMPRPorezPDV2.Click
        Dim RS As DataTable, RSart As DataTable, RSPP As DataTable
        Dim ArtPorez As Long, PP As Long
        Dim StopaPorez As Decimal, StopaPP As Decimal
        Dim Osnovica2 As Decimal
        Dim upit As String
        Dim cmd As SqlCommand
        Dim i As Long
        If mAzuriranjeUTijeku Then Exit Sub
        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(3545, "Ažuriranje MPRPorezi PDV2"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        mAzuriranjeUTijeku = True
        upit = ""
        cmd = New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            Call New SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
            ' -1 means all registers and removes the mprglava.Kasa filter from both the delete and
            ' the select.
            If cboKasa.SelectedValue = -1 Then
                ' Same delete as AzurirajPorez1: BezPoreza = 0 headers of the MT in the date
                ' range.
                upit = "Delete from mprporezi where id in (Select ID from MprGlava where MT=@MT and datum between @DatumOd and @DatumDo and BezPoreza = 0)"
                cmd.CommandText = upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59"))
                cmd.ExecuteNonQuery()
                ' Items come back in document ID and BrStavke order, with the same filters as the
                ' delete.
                upit = "select MprStavke.ID, MprStavke.BrStavke, MprStavke.Kolicina, MprStavke.MPC, MprStavke.IDArtikla, MPRGlava.Datum, MPRStavke.Ambalaza, MPRStavke.Popust, MPRGlava.Popust as PopustG" & _
                       " from mprglava inner join mprstavke " & _
                            " on mprglava.id=mprstavke.id " & _
                        " where MT=" & cboMT.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                            " and MPRGlava.BezPoreza = 0" & _
                        " order by MprStavke.ID, BrStavke"
            Else
                upit = "Delete from mprporezi where id in (Select ID from MprGlava where MT=@MT and Kasa=@Kasa and datum between @DatumOd and @DatumDo and BezPoreza = 0)"
                cmd.CommandText = upit
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                cmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                cmd.Parameters.AddWithValue("@DatumOd", Format(dtpDatumOd.Value, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@DatumDo", Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59"))
                cmd.ExecuteNonQuery()
                upit = "select MprStavke.ID, MprStavke.BrStavke, MprStavke.Kolicina, MprStavke.MPC, MprStavke.IDArtikla, MPRGlava.Datum, MPRStavke.Ambalaza, MPRStavke.Popust, MPRGlava.Popust as PopustG" & _
                       " from mprglava inner join mprstavke " & _
                            " on mprglava.id=mprstavke.id " & _
                        " where MT=" & cboMT.SelectedValue & " and mprglava.Kasa=" & cboKasa.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                            " and MPRGlava.BezPoreza = 0" & _
                        " order by MprStavke.ID, BrStavke"
            End If
            RS = SelectResult(upit, , True)
            If RS.Rows.Count > 0 Then
                pbAzuriranje.Visible = True
                ' Maximum is the item count and Value follows the zero-based index.
                pbAzuriranje.Maximum = RS.Rows.Count
                For i = 0 To RS.Rows.Count - 1
                    ' A missing article skips the item with a message and writes no rows for it.
                    RSart = SelectResult("Select * from Artikli where ID=" & RS.Rows(i)("IDArtikla"), , True)
                    If RSart.Rows.Count > 0 Then
                        ' Porez2 is both the PorezID that is written and the key into PoreziPDV.
                        ArtPorez = RSart.Rows(0)("Porez2")
                        RSPP = SelectResult("Select Stopa from PoreziPDV where ID=" & RSart.Rows(0)("Porez2"), , True)
                        If RSPP.Rows.Count = 0 Then
                            ' The fallback rate is 25. The override below tests for rate 23, so
                            ' this fallback alone does not trigger it; only tax ID 3 would.
                            StopaPorez = 25
                            XtraMessageBox.Show(MLString.ml_string(3546, "Porez2 ID ") & RSart.Rows(0)("Porez2") & MLString.ml_string(3537, " nije definiran u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Else
                            StopaPorez = RSPP.Rows(0)("Stopa")
                        End If
                        'popravak-------10/2009
                        If (ArtPorez = 3 Or StopaPorez = 23) And RS.Rows(i)("Datum") < DateSerial(2009, 8, 1) Then
                            StopaPorez = 22
                            ArtPorez = 1
                        End If
                        ' A zero pp column means no PP; StopaPP is reset so no earlier rate is
                        ' reused.
                        If RSart.Rows(0)("pp") <> 0 Then
                            PP = RSart.Rows(0)("PP")
                        Else
                            PP = 0
                            StopaPP = 0
                        End If
                        If PP <> 0 Then
                            ' The PP rate comes from MTPP for the selected MT. A missing row gives
                            ' rate 0 with a message, and the PP row is still written.
                            RSPP = SelectResult("Select Stopa from MTPP where MT=" & cboMT.SelectedValue & " and PPID=" & PP, , True)
                            If RSPP.Rows.Count = 0 Then
                                StopaPP = 0
                                XtraMessageBox.Show(MLString.ml_string(3538, "PP id ") & PP & MLString.ml_string(3539, " ne postoji u bazi !!! (MTPP)"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Else
                                StopaPP = RSPP.Rows(0)("Stopa")
                            End If
                        End If
                        '-------------------------------
                        '7.5.2006.
                        Osnovica2 = (RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) - RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) * RS.Rows(i)("Popust") / 100) / (1 + (StopaPP + StopaPorez) / 100) - (RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) - RS.Rows(i)("Kolicina") * (RS.Rows(i)("MPC") - RS.Rows(i)("Ambalaza")) * RS.Rows(i)("Popust") / 100) * (RS.Rows(i)("PopustG") / 100) / (1 + (StopaPP + StopaPorez) / 100)
                        '--------------------------------
                        upit = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (@ID,@BrStavke,0,@PorezID,@Osnovica,@Stopa,@IznosPoreza)"
                        ' VrstaPoreza 0 row carrying the Porez2 tax ID and rate.
                        cmd.CommandText = upit
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID", RS.Rows(i)("ID"))
                        cmd.Parameters.AddWithValue("@BrStavke", RS.Rows(i)("BrStavke"))
                        cmd.Parameters.AddWithValue("@PorezID", ArtPorez)
                        cmd.Parameters.AddWithValue("@Osnovica", Osnovica2)
                        cmd.Parameters.AddWithValue("@Stopa", StopaPorez)
                        cmd.Parameters.AddWithValue("@IznosPoreza", Osnovica2 * StopaPorez / 100)
                        cmd.ExecuteNonQuery()
                        ' The VrstaPoreza 1 row for the PP uses the same base as the tax row.
                        If PP <> 0 Then
                            upit = "INSERT INTO MprPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (@ID,@BrStavke,1,@PorezID,@Osnovica,@Stopa,@IznosPoreza)"
                            cmd.CommandText = upit
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@ID", RS.Rows(i)("ID"))
                            cmd.Parameters.AddWithValue("@BrStavke", RS.Rows(i)("BrStavke"))
                            cmd.Parameters.AddWithValue("@PorezID", PP)
                            cmd.Parameters.AddWithValue("@Osnovica", Osnovica2)
                            cmd.Parameters.AddWithValue("@Stopa", StopaPP)
                            cmd.Parameters.AddWithValue("@IznosPoreza", Osnovica2 * StopaPP / 100)
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        XtraMessageBox.Show(MLString.ml_string(3540, "Artikl ID ") & RS.Rows(i)("IDArtikla") & MLString.ml_string(3541, " ne postoji u bazi !!!"), MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End If
                    pbAzuriranje.Value = i
                    ' DoEvents lets the bar repaint; the shared flag turns away clicks made
                    ' meanwhile.
                    Application.DoEvents()
                Next
            End If
            ' Commits the delete and every insert of this run as one unit.
            Call New SqlCommand("COMMIT", myConnection).ExecuteNonQuery()
            pbAzuriranje.Visible = False
        Catch ex As Exception
            ' The rollback is guarded by the connection state and @@TRANCOUNT so it runs only when
            ' there is something to undo.
            If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            pbAzuriranje.Visible = False
            XtraMessageBox.Show(ex.Message, MLString.ml_string(3542, "Greška pri ažuriranju MPRPorezi"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' Reset on both paths so the next rebuild can start.
        mAzuriranjeUTijeku = False
    End Sub

    ''' <summary>
    ''' Starts the RacuniPorezi rebuild.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AzurirajPorez1_NEZAKLJUCENI()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
