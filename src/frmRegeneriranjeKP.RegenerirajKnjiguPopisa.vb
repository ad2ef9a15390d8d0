' Rebuilds the KnjigaPopisa book for the year in nudGodina, either for the location chosen in
' cboMT or, when the combo holds -1, for every entry the Load handler put in the combo. For each
' location the steps run in a fixed order: clear the year, post every closed document of each
' stage through SrediKP, read the book back sorted by date, compute RB and Saldo in memory, then
' clear the year again and insert the computed rows. The selected combo value is the location key
' in every query. One SqlCommand on myConnection does all deletes and inserts, and the pKreirano
' flag decides whether the read-back stage runs at all.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Partial Public Class frmRegeneriranjeKP
    Inherits XtraForm

    ''' <summary>
    ''' This rebuilds KnjigaPopisa for one location or for all of them. For each location it deletes
    ''' the year's rows, reposts every closed document through SrediKP, reads the rows back in date
    ''' order, recomputes RB and Saldo, then deletes them again and inserts the recomputed rows.
    ''' </summary>
    Private Sub RegenerirajKnjiguPopisa()
        ' When the answer is No, nothing has been changed or disabled yet.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5619, "REGENERIRANJE KP - PUNJENJE KNJIGE POPISA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The label is emptied first so that text from an earlier run does not show while the
        ' first deletes execute.
        lblStatus.Text = ""
        ' Both buttons stay disabled for the whole run, because the DoEvents calls below process
        ' user input and could otherwise start a second run or act on the form midway.
        btnOdustani.Enabled = False
        btnKnjigaPopisa.Enabled = False
        ' pSQL only holds the insert text. The command is created with this empty text, and every
        ' later use assigns CommandText before executing, so this initial text is never run.
        Dim pSQL As String = ""
        ' One DataTable variable takes each stage's document totals in turn and finally the
        ' read-back of the book. Each SelectResult call replaces the table the variable held
        ' before.
        Dim pPodaci As DataTable
        ' This flag is declared outside the location loop and is never reset. Once any location
        ' posts a document, it stays True, and every later location goes through the read-back and
        ' rewrite stage even if nothing was posted for it.
        Dim pKreirano As Boolean = False
        ' One command on myConnection serves every delete and insert, and its text is replaced
        ' each time. The connection must already be open, because nothing here opens it.
        Dim pCmdI As New SqlCommand(pSQL, myConnection)

        ' An exception from any query, any SrediKP call or any value conversion jumps straight to
        ' the Catch at the end. That Catch is the only place that re-enables the buttons after a
        ' failure.
        Try
            ' A selected value of -1 means every location in the list. Any other value rebuilds
            ' just that one location in the branch further down.
            If cboMT.SelectedValue = -1 Then
                ' The index runs over every combo entry, and the -1 entry built by the Load query
                ' is one of them. That entry therefore gets its own pass, in which every delete
                ' and query uses -1 as the location value.
                For pMT As Integer = 0 To cboMT.Items.Count - 1
                    ' Every query and delete in this iteration reads cboMT.SelectedValue, so
                    ' changing the index is what switches the location being rebuilt.
                    cboMT.SelectedIndex = pMT
                    ' Pumping messages here lets the combo repaint with the location now being
                    ' rebuilt before the deletes block the UI thread.
                    Application.DoEvents()
                    ' Each location starts with a visible, empty progress bar, because a location
                    ' that posted nothing hides the bar at the end of its pass.
                    lblStatus.Visible = True
                    pbKnjigaPopisa.Visible = True
                    pbKnjigaPopisa.Value = 0
                    ' The balance starts at zero for every location and no balance from the
                    ' previous year is read. Only a type 1 or type 11 row brings in an absolute
                    ' value; before the first such row, Saldo is just the sum of this year's
                    ' movements.
                    Dim pUkSaldo As Decimal = 0
                    ' KnjigaPopisa holds no article, so a rebuild for one article keeps the year's rows:
                    ' SrediKP below replaces the rows of the documents it posts again.
                    pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Godina =" & nudGodina.Value
                    If nudIDArtikla.Value = 0 Then pCmdI.ExecuteNonQuery()
                    ' Two deletes are needed. The first removes rows filed under the year whatever
                    ' their Datum. This one removes rows dated inside the year whatever their
                    ' Godina. The read-back after posting filters on Datum only, so leftovers from
                    ' either side would be mixed into the new balance. Format treats ':' as the
                    ' current culture's time separator, so the upper bound reads 23:59:59 only
                    ' where that separator is ':'.
                    pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Datum between '" & _
                                        Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "'"
                    If nudIDArtikla.Value = 0 Then pCmdI.ExecuteNonQuery()
                    ' An empty filter string leaves the stage queries as they are. With an article
                    ' chosen it adds an IDArtikla condition to the WHERE clause of each stage that
                    ' appends it.
                    Dim pS_Artikal As String = ""
                    ' The article filter is appended only to the queries inside this all-locations
                    ' loop, and not to the two production queries. The single-location branch
                    ' below builds its queries without it. Since the read-back takes every book
                    ' row of the year, a filtered rebuild keeps the other documents' rows, and the
                    ' documents it posts again carry only that article's amounts.
                    If nudIDArtikla.Value <> 0 Then pS_Artikal = " and IDArtikla=" & nudIDArtikla.Value
                    'PRIMKE ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "PRIMKE"
                    ' The label is repainted before the query runs, because SelectResult blocks
                    ' the UI thread until the result arrives. The same label-then-DoEvents pattern
                    ' comes before every stage below.
                    Application.DoEvents()
                    ' Each query returns one row per closed document header. The inner join drops
                    ' headers that have no items, and Uk sums Kolicina × MPC over the items. Only
                    ' documents with Zakljuceno = 1 and a closing date from January 1 to December
                    ' 31 at 23:59:59 of the chosen year are reposted.
                    pPodaci = SelectResult("Select PrimkeG.ID, DatumZaklj, Godina,BrojPrimke, Storno, sum(Kolicina*MPC) as Uk from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY PrimkeG.ID,Godina,DatumZaklj,BrojPrimke,Storno ORDER BY PrimkeG.ID,Godina,BrojPrimke", Nothing, True)
                    ' With zero rows the body never runs. The progress bar then keeps the Maximum
                    ' and Value the previous stage left, pKreirano keeps its old value, and no
                    ' SrediKP call happens for this stage.
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        ' Maximum is set before Value, so Value (0 to Count − 1) always stays
                        ' within range, even when this stage has fewer rows than the previous one.
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        ' The flag is set inside the loop body, so it turns True only when at
                        ' least one document row was returned.
                        pKreirano = True
                        ' Value takes the zero-based row index, so the bar never quite fills. With
                        ' 5 documents, Maximum is 5 and Value steps through 0, 1, 2, 3 and 4.
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' Arguments by position are: location, year, closing date, document
                        ' number, VrstaDok, document ID, and then two amounts. The year comes from
                        ' DatumZaklj, not from the document's Godina column, so a document closed
                        ' in a different year from its Godina is booked under the closing year.
                        ' Inflows put the positive total in the seventh argument. Outflows put the
                        ' negated total there. The eighth argument stays 0, except for cash
                        ' registers and stocktakes.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 2, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                        ' A cancelled (Storno) document is posted twice: first as issued with
                        ' VrstaDok 2, then with VrstaDok 12 and the negated total. The pair nets
                        ' to zero while both entries stay in the book. The same scheme runs
                        ' through every stage below. The reversal code is either the original plus
                        ' 10 (1/11, 3/13, 4/14, 5/15, 6/16, 9/19, 10/20) or the next number
                        ' (21/22, 23/24, 25/26, 27/28, 29/30, 31/32, 33/34, 35/36). Outflow stages
                        ' negate the original and leave the reversal positive.
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 12, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'PRIMKE KONSIGNACIJA ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "PRIMKE KONSIGNACIJA"
                    Application.DoEvents()
                    ' This is the same query as the stage above, with VrstaSkladista 'K' instead
                    ' of 'T'. In "MT=" & 0 + cboMT.SelectedValue the + binds tighter than &, so
                    ' the selected value is first added to 0 as a number and only then turned into
                    ' text.
                    pPodaci = SelectResult("Select PrimkeG.ID, DatumZaklj, Godina,BrojPrimke, Storno, sum(Kolicina*MPC) as Uk from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY PrimkeG.ID,Godina,DatumZaklj,BrojPrimke,Storno ORDER BY PrimkeG.ID,Godina,BrojPrimke", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' 'K' receipts are inflows like the 'T' ones. The positive total is booked
                        ' under VrstaDok 29, and a cancelled receipt adds a 30 row with the
                        ' negated total.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 29, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 30, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'MEĐUSKLADIŠNI ULAZI ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "MEĐUSKLADIŠNI ULAZI"
                    Application.DoEvents()
                    ' Incoming transfers are matched on Dopremno, the receiving location, with
                    ' Ulaz = 1. Outgoing transfers below are matched on Otpremno with Ulaz = 0.
                    ' When all locations are rebuilt, one transfer is therefore posted as an
                    ' inflow at one location and as an outflow at the other.
                    pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Ulaz=1 and Zakljuceno=1 and Dopremno=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' An incoming transfer adds its positive total under VrstaDok 5. The
                        ' number passed in the fourth argument is the transfer's RBMedjuskl, the
                        ' only numbering column this query returns.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 5, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 15, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'MEĐUSKLADIŠNI ULAZI KONSIGNACIJA
                    lblStatus.Text = "MEĐUSKLADIŠNI ULAZI KONSIGNACIJA"
                    Application.DoEvents()
                    ' These are incoming transfers into the 'K' store, matched on Dopremno as in
                    ' the 'T' stage. They are booked under 31, with 32 for a reversal.
                    pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Ulaz=1 and Zakljuceno=1 and Dopremno=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 31, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 32, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'MEĐUSKLADIŠNI IZLAZI KONSIGNACIJA
                    lblStatus.Text = "MEĐUSKLADIŠNI IZLAZI KONSIGNACIJA"
                    Application.DoEvents()
                    ' These are outgoing 'K' transfers, found through Otpremno with Ulaz = 0. This
                    ' is the sending side of MedjusklG rows that the receiving location reads as
                    ' inflows.
                    pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Ulaz=0 and Zakljuceno=1 and Otpremno=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' Outgoing transfers are posted negated, and their reversal is posted
                        ' positive.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 33, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 34, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'MEĐUSKLADIŠNI IZLAZI
                    lblStatus.Text = "MEĐUSKLADIŠNI IZLAZI"
                    Application.DoEvents()
                    ' This is the 'T' counterpart of the stage above. Totals go out negated under
                    ' VrstaDok 6, and a cancelled transfer adds a positive 16 row.
                    pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Ulaz=0 and Zakljuceno=1 and Otpremno=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 6, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 16, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'OTPISI ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "OTPISI"
                    Application.DoEvents()
                    ' Write-offs from OtpisG reduce the store. Each total is booked negated under
                    ' VrstaDok 3, and a reversal puts the positive total back under 13.
                    pPodaci = SelectResult("Select OtpisG.ID, DatumZaklj, Godina,BrojOtpisa,Storno, sum(Kolicina*MPC) as Uk from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY OtpisG.ID,Godina,DatumZaklj,BrojOtpisa,Storno ORDER BY OtpisG.ID,Godina,BrojOtpisa", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojOtpisa"), 3, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojOtpisa"), 13, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'POVRATI ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "POVRATI"
                    Application.DoEvents()
                    ' Returns from PovratG on store 'T' are outflows. They are booked negated
                    ' under VrstaDok 4, and a reversal adds a positive 14 row.
                    pPodaci = SelectResult("Select PovratG.ID, DatumZaklj, Godina,BrojPovrata,Storno, sum(Kolicina*MPC) as Uk from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY PovratG.ID,Godina,DatumZaklj,BrojPovrata,Storno ORDER BY PovratG.ID,Godina,BrojPovrata", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 4, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 14, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'ODJAVA KONSIGNACIJA ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "ODJAVA KONSIGNACIJA"
                    Application.DoEvents()
                    ' This stage reads the same PovratG tables as the returns above. The two are
                    ' told apart only by VrstaSkladista 'K', and this one is posted under 35/36.
                    pPodaci = SelectResult("Select PovratG.ID, DatumZaklj, Godina,BrojPovrata,Storno, sum(Kolicina*MPC) as Uk from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY PovratG.ID,Godina,DatumZaklj,BrojPovrata,Storno ORDER BY PovratG.ID,Godina,BrojPovrata", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 35, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 36, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'SASTAVNICA ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "SASTAVNICA"
                    Application.DoEvents()
                    ' Only produced items whose article has vrsta 9 or 96 count, and their value
                    ' goes in as an inflow. This query takes no article filter even when
                    ' nudIDArtikla is set.
                    pPodaci = SelectResult("Select ProizvodnjaG.ID, ProizvodnjaG.DatumZaklj, ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno, sum(ProizvodnjaS.kolicina*ProizvodnjaS.mpc) as Uk " & _
                                           "from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave where ProizvodnjaS.IDArtikla in (Select ID from Artikli where (vrsta=9 or Vrsta=96)) and ProizvodnjaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                           Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                           " and ProizvodnjaG.VrstaSkladista='T' and ProizvodnjaG.Zakljuceno=1" & _
                                           " and ProizvodnjaG.MT=" & 0 + cboMT.SelectedValue & _
                                           " Group BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.DatumZaklj,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno" & _
                                           " ORDER BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje", Nothing, True)
                    ' Grouping by the header columns gives one row per production document. Its Uk
                    ' is the summed value of only those items whose article passes the vrsta
                    ' subquery, so a document whose items all fail that test yields no row.
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' Produced output is booked as a positive inflow under VrstaDok 21, and a
                        ' cancelled production adds a 22 row with the negated value.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 21, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 22, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'NORMATIV ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "SASTAVNICA"
                    ' The label text set just above is the same as the previous stage's, so the
                    ' user sees no change on screen while ingredient use is processed.
                    Application.DoEvents()
                    ' This stage covers ingredient use. ProizvodnjaN joins on its ID column rather
                    ' than on IDGlave. Uk multiplies quantity by NormativNetto by MPC. Example: 10
                    ' units × 0.25 norm × 8.00 = 20.00, posted as an outflow of −20.00. Only
                    ' ingredients whose article has vrsta 9 or 96 count.
                    pPodaci = SelectResult("Select ProizvodnjaG.ID, ProizvodnjaG.DatumZaklj, ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno, sum(ProizvodnjaN.kolicina * ProizvodnjaN.NormativNetto * ProizvodnjaN.mpc) as Uk " & _
                                           "from ProizvodnjaG inner join ProizvodnjaN on ProizvodnjaG.ID=ProizvodnjaN.ID where ProizvodnjaN.IDSastojka in (Select ID from Artikli where (vrsta=9 or Vrsta=96)) and ProizvodnjaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                           Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                           " and ProizvodnjaG.VrstaSkladista='T' and ProizvodnjaG.Zakljuceno=1" & _
                                           " and ProizvodnjaG.MT=" & 0 + cboMT.SelectedValue & _
                                           " Group BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.DatumZaklj,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno" & _
                                           " ORDER BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' Ingredient use leaves the store, so the total is booked negated under
                        ' VrstaDok 25, and a reversal adds a 26 row with the positive total.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 25, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 26, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'NIVELACIJE ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "NIVELACIJE"
                    Application.DoEvents()
                    ' This is the value of a price change: stock times the price difference.
                    ' Example: Zaliha 10, StaraMPC 5.00 and NovaMPC 6.00 give +10.00. A price cut
                    ' gives a negative Uk, which still goes in the seventh argument unchanged.
                    pPodaci = SelectResult("Select ZapisnikG.ID, DatumZaklj, Godina,BrojZapisnika,Storno, sum(Zaliha*(NovaMPC-StaraMPC)) as Uk from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                                            "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY ZapisnikG.ID,Godina,DatumZaklj,BrojZapisnika,Storno ORDER BY ZapisnikG.ID,Godina,BrojZapisnika", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojZapisnika"), 9, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojZapisnika"), 19, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'BLAGAJNA ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "PROMETI BLAGAJNI"
                    Application.DoEvents()
                    ' mDrzava chooses the item filter for the cash stage. Both queries return the
                    ' same columns, so one posting loop below serves either result.
                    If mDrzava = 1 Then
                        ' Popust is the line discount in percent of Kolicina × MPC. PopustG
                        ' applies the header percent to what remains after the line discount.
                        ' Example: Kolicina × MPC = 100, line discount 10 %, header discount 5 %.
                        ' Then Popust = 10, PopustG = (100 − 10) × 5 / 100 = 4.5, and net = 85.5.
                        ' The date is cut to a dd.mm.yyyy string (style 104), so all receipts of
                        ' one day fold into one row per Godina, ZBO, Kasa and Z. With mDrzava = 1,
                        ' every item kind except Vrsta 1 and 11 counts; otherwise only Vrsta 9 and
                        ' 96 count.
                        pPodaci = SelectResult("Select ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) as Datum,Godina,sum(Kolicina*MPC) as Uk, sum(kolicina*MPC*MPRStavke.Popust/100)as Popust, sum(((Kolicina*MPC)-(Kolicina*MPC*MPRStavke.Popust/100)) * MPRGlava.Popust) / 100 as PopustG from MprGlava INNER JOIN MprStavke " & _
                                                "ON MprGlava.ID=MPrStavke.ID where Datum between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and MprStavke.Vrsta not in (1,11) and mt=" & 0 + cboMT.SelectedValue & _
                                                pS_Artikal & _
                                                " group by Godina,ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) order by Godina,ZBO,Z", Nothing, True)
                    Else
                        ' Here item kinds are filtered on the Vrsta column of the receipt lines
                        ' themselves. The production and dispatch stages instead check the article
                        ' through the Artikli subquery.
                        pPodaci = SelectResult("Select ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) as Datum,Godina,sum(Kolicina*MPC) as Uk, sum(kolicina*MPC*MPRStavke.Popust/100)as Popust, sum(((Kolicina*MPC)-(Kolicina*MPC*MPRStavke.Popust/100)) * MPRGlava.Popust) / 100 as PopustG from MprGlava INNER JOIN MprStavke " & _
                                               "ON MprGlava.ID=MPrStavke.ID where Datum between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and (MprStavke.Vrsta=9 or MprStavke.Vrsta=96) and mt=" & 0 + cboMT.SelectedValue & _
                                               pS_Artikal & _
                                               " group by Godina,ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) order by Godina,ZBO,Z", Nothing, True)
                    End If
                    ' CDate parses the style 104 text with the current culture, so that culture
                    ' must read dd.mm.yyyy as day, month and year. Otherwise days above 12 fail to
                    ' convert and end the run, and other days land in the wrong month.
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' A cash register day is posted as VrstaDok 7, with 0 in the seventh
                        ' argument and the net takings in the eighth. Net = Uk − Popust − PopustG.
                        ' IDDok packs Z and Kasa as Z × 1000000 + Kasa; for example, Z 42 and Kasa
                        ' 3 give 42000003. Two registers stay distinct in IDDok only while Kasa is
                        ' below 1000000. BrojDokumenta receives the Kasa number, not a document
                        ' number.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("Datum"))), CDate(pPodaci.Rows(pRedak).Item("Datum")), pPodaci.Rows(pRedak).Item("Kasa"), 7, pPodaci.Rows(pRedak).Item("Z") * 1000000 + pPodaci.Rows(pRedak).Item("Kasa"), 0, pPodaci.Rows(pRedak).Item("Uk") - pPodaci.Rows(pRedak).Item("Popust") - pPodaci.Rows(pRedak).Item("PopustG"))
                        If pPodaci.Rows(pRedak).Item("Popust") <> 0 Or pPodaci.Rows(pRedak).Item("PopustG") <> 0 Then
                            ' Discounts get their own VrstaDok 8 row, with their negated sum in
                            ' the seventh argument. With the example above, the two rows carry
                            ' 85.5 in the eighth argument and −14.5 in the seventh, which together
                            ' account for the gross Uk of 100. The row is skipped only when both
                            ' discount sums are exactly 0.
                            SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("Datum"))), CDate(pPodaci.Rows(pRedak).Item("Datum")), pPodaci.Rows(pRedak).Item("Kasa"), 8, pPodaci.Rows(pRedak).Item("Z") * 1000000 + pPodaci.Rows(pRedak).Item("Kasa"), -(pPodaci.Rows(pRedak).Item("Popust") + pPodaci.Rows(pRedak).Item("PopustG")), 0)
                        End If
                    Next
                    'PRIJENOS VELEPRODAJA ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "PRIJENOS VELEPRODAJA"
                    Application.DoEvents()
                    ' Dispatches count only articles with vrsta 9 or 96 and are posted as
                    ' outflows. OtpremnicaS joins on its ID column, not on IDGlave.
                    pPodaci = SelectResult("Select OtpremnicaG.ID, OtpremnicaG.DatumZaklj, OtpremnicaG.Godina,OtpremnicaG.Broj,OtpremnicaG.Storno, sum(OtpremnicaS.kolicina*OtpremnicaS.mpc) as Uk " & _
                                           "from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID where OtpremnicaS.IDArtikla in (Select ID from Artikli where (vrsta=9 or Vrsta=96)) and OtpremnicaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                           Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                           " and OtpremnicaG.VrstaSkladista='T' and OtpremnicaG.Zakljuceno=1" & _
                                           " and OtpremnicaG.MT=" & 0 + cboMT.SelectedValue & _
                                           pS_Artikal & _
                                           " Group BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.DatumZaklj,OtpremnicaG.Broj,OtpremnicaG.Storno" & _
                                           " ORDER BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.Broj", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' A dispatch's value leaves the store as a negative amount under VrstaDok
                        ' 23, and a cancelled dispatch adds a positive 24 row.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 23, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 24, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'PRIJENOS VELEPRODAJA KOMISIJA--------------------------------------------------------------------------------------------------------------------------------------------- 
                    lblStatus.Text = "PRIJENOS VELEPRODAJA KONSIGNACIJA"
                    Application.DoEvents()
                    ' This is the same dispatch query for the 'K' store. It is booked negated
                    ' under 27, with a positive 28 row for a reversal.
                    pPodaci = SelectResult("Select OtpremnicaG.ID, OtpremnicaG.DatumZaklj, OtpremnicaG.Godina,OtpremnicaG.Broj,OtpremnicaG.Storno, sum(OtpremnicaS.kolicina*OtpremnicaS.mpc) as Uk " & _
                                           "from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID where OtpremnicaS.IDArtikla in (Select ID from Artikli where (vrsta=9 or Vrsta=96)) and OtpremnicaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                           Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                           " and OtpremnicaG.VrstaSkladista='K' and OtpremnicaG.Zakljuceno=1" & _
                                           " and OtpremnicaG.MT=" & 0 + cboMT.SelectedValue & _
                                           pS_Artikal & _
                                           " Group BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.DatumZaklj,OtpremnicaG.Broj,OtpremnicaG.Storno" & _
                                           " ORDER BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.Broj", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 27, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 28, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    Next
                    'INVENTURE ---------------------------------------------------------------------------------------------------------------------------------------------
                    lblStatus.Text = "INVENTURE"
                    Application.DoEvents()
                    ' VrstaInventure = 1 rows are posted as VrstaDok 1, which the balance loop
                    ' treats as an absolute reset, not as a movement. Prije sums KolicinaPrije ×
                    ' MPC and Poslije sums KolicinaPoslije × MPC over the items. Poslije goes in
                    ' the seventh argument and Prije in the eighth.
                    pPodaci = SelectResult("Select InventuraG.ID, DatumZaklj, Godina,BrInventure,Storno, sum(KolicinaPrije*MPC) as Prije" & _
                                           ", Sum(KolicinaPoslije*MPC) as Poslije from InventuraG inner join InventuraS on inventuraG.ID=InventuraS.ID where DatumZaklj between'" & _
                                            Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and  VrstaSkladista='T' and VrstaInventure =1 and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY InventuraG.ID,Godina,DatumZaklj,BrInventure,Storno ORDER BY InventuraG.ID,Godina,BrInventure", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        ' Sleep blocks the UI thread for 20 ms per stocktake without pumping
                        ' messages, so the label and progress bar do not repaint during this
                        ' stage. For example, 200 stocktakes add 4 seconds.
                        System.Threading.Thread.Sleep(20)
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 1, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("Poslije"), pPodaci.Rows(pRedak).Item("Prije"))
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then
                            ' The reversal negates both amounts and uses VrstaDok 11, which the
                            ' balance loop also treats as an absolute reset, using minus its
                            ' Razduzenje.
                            SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 11, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("Poslije"), -pPodaci.Rows(pRedak).Item("Prije"))
                        End If
                    Next
                    ' The adjusting stocktakes get their own label and query, which differ from
                    ' the stage above only in VrstaInventure = 0.
                    lblStatus.Text = "INVENTURE USKLAĐENJE"
                    Application.DoEvents()
                    ' VrstaInventure = 0 documents use VrstaDok 10 and 20, which the balance loop
                    ' does not special-case. They move the balance by the difference of their two
                    ' amounts instead of resetting it. Example: Prije 300 and Poslije 280 shift
                    ' the balance by 20 in the direction set by which amount lands in Zaduzenje.
                    pPodaci = SelectResult("Select InventuraG.ID, DatumZaklj, Godina,BrInventure,Storno, sum(KolicinaPrije*MPC) as Prije" & _
                                           ", Sum(KolicinaPoslije*MPC) as Poslije from InventuraG inner join InventuraS on inventuraG.ID=InventuraS.ID where DatumZaklj between'" & _
                                            Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and VrstaInventure =0 and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                            pS_Artikal & _
                                            " Group BY InventuraG.ID,Godina,DatumZaklj,BrInventure,Storno ORDER BY InventuraG.ID,Godina,BrInventure", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        ' The arguments are laid out as for the resetting stocktakes, Poslije then
                        ' Prije, but under VrstaDok 10. A reversal passes both amounts negated
                        ' under 20.
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 10, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("Poslije"), pPodaci.Rows(pRedak).Item("Prije"))
                        If pPodaci.Rows(pRedak).Item("Storno") = True Then
                            SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 20, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("Poslije"), -pPodaci.Rows(pRedak).Item("Prije"))
                        End If
                    Next
                    'GP ZADUZENJE BIH---------------------------------------------------------------------------------------------------------------------------------------------
                    If mDrzava = 1 Then
                        ' This stage runs only when mDrzava = 1. For any other value its label,
                        ' query and postings are all skipped.
                        lblStatus.Text = "ZADUŽENJE GOTOVIH PROIZVODA - BIH"
                        Application.DoEvents()
                        ' Only cash lines with Vrsta 0 are taken. They are grouped per day,
                        ' register and Z exactly as in the cash stage, so each such group becomes
                        ' one posting. The CDate of the style 104 text gives midnight, so the date
                        ' passed carries no time of day.
                        pPodaci = SelectResult("Select ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) as Datum,Godina,sum(Kolicina*MPC) as Uk, sum(kolicina*MPC*MPRStavke.Popust/100)as Popust, sum(((Kolicina*MPC)-(Kolicina*MPC*MPRStavke.Popust/100)) * MPRGlava.Popust) / 100 as PopustG from MprGlava INNER JOIN MprStavke " & _
                                                "ON MprGlava.ID=MPrStavke.ID where Datum between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and MprStavke.Vrsta IN (0) and mt=" & 0 + cboMT.SelectedValue & _
                                                pS_Artikal & _
                                                " group by Godina,ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) order by Godina,ZBO,Z", Nothing, True)
                        For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                            pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                            pKreirano = True
                            pbKnjigaPopisa.Value = pRedak
                            Application.DoEvents()
                            ' This runs only when mDrzava = 1. It takes Vrsta 0 items from the
                            ' same cash tables, posts the net value after both discounts as an
                            ' inflow under VrstaDok 37, and adds no discount or reversal row.
                            SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("Datum"))), CDate(pPodaci.Rows(pRedak).Item("Datum")), pPodaci.Rows(pRedak).Item("Kasa"), 37, pPodaci.Rows(pRedak).Item("Z") * 1000000 + pPodaci.Rows(pRedak).Item("Kasa"), pPodaci.Rows(pRedak).Item("Uk") - pPodaci.Rows(pRedak).Item("Popust") - pPodaci.Rows(pRedak).Item("PopustG"), 0)
                        Next
                    End If
                    ' This branch is taken only when no location so far has posted a document. The
                    ' deletes have already run (without an article), so this location's book for
                    ' the year stays empty and the loop moves on.
                    If pKreirano = False Then
                        ' The status reports the run as finished even though later locations may
                        ' still follow. The next pass overwrites the text when it starts its first
                        ' stage.
                        lblStatus.Text = "REGENERIRANJE KNJIGE POPISA ZAVRŠENO !"
                        Application.DoEvents()
                        pbKnjigaPopisa.Visible = False
                        ' Value is set back to 0 so that the bar of the next location starts
                        ' empty.
                        pbKnjigaPopisa.Value = 0
                    Else
                        ' From here the pass turns from posting to recomputing. The book rows now
                        ' stored for this location and year are read back, numbered and given a
                        ' running balance.
                        lblStatus.Text = "SORTIRANJE PO DATUMU"
                        Application.DoEvents()
                        ' This table mirrors the eleven columns of the insert below. RB,
                        ' BrojDokumenta and IDDok are Int64, so packed cash IDs fit.
                        Dim pPomocna As New DataTable("DTKnjigaPopisa")
                        Dim pKolMT, pKolRB, pKolVrstaDok, pKolIDDok As DataColumn
                        Dim pKolGodina, pKolBrojDokumenta As DataColumn
                        Dim pKolNazivDok As DataColumn
                        Dim pKolDatum As DataColumn
                        Dim pKolZaduzenje, pKolRazduzenje, pKolSaldo As DataColumn
                        ' Assigning a read-back value to these typed columns converts it. A value
                        ' that cannot be converted to the column type throws, and the Catch ends
                        ' the run.
                        pKolMT = New DataColumn("MT", GetType(Int32))
                        pKolGodina = New DataColumn("Godina", GetType(Int32))
                        pKolRB = New DataColumn("RB", GetType(Int64))
                        pKolDatum = New DataColumn("Datum", GetType(DateTime))
                        pKolNazivDok = New DataColumn("NazivDokumenta", GetType(String))
                        pKolBrojDokumenta = New DataColumn("BrojDokumenta", GetType(Int64))
                        pKolZaduzenje = New DataColumn("Zaduzenje", GetType(Decimal))
                        pKolRazduzenje = New DataColumn("Razduzenje", GetType(Decimal))
                        ' Saldo is the only column not copied from the book. It receives the
                        ' running balance computed in the loop below.
                        pKolSaldo = New DataColumn("Saldo", GetType(Decimal))
                        pKolVrstaDok = New DataColumn("VrstaDok", GetType(Int32))
                        pKolIDDok = New DataColumn("IDDok", GetType(Int64))
                        ' Rows are sorted by Datum. Among rows with the same Datum, type 1 and 11
                        ' rows come last, and VrstaDok and IDDok fix the rest of the order, so RB
                        ' and Saldo are the same on every run and a reset row discards the
                        ' same-day movements read before it.
                        pPodaci = SelectResult("Select * from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Datum between'" & _
                                            Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' Order by Datum, case when VrstaDok in (1,11) then 1 else 0 end, VrstaDok, IDDok", Nothing, True)
                        ' The columns are attached after the read-back query. Nothing touches
                        ' pPomocna before the loop below, so this order has no effect on the
                        ' result.
                        pPomocna.Columns.Add(pKolMT)
                        pPomocna.Columns.Add(pKolGodina)
                        pPomocna.Columns.Add(pKolRB)
                        pPomocna.Columns.Add(pKolDatum)
                        pPomocna.Columns.Add(pKolNazivDok)
                        pPomocna.Columns.Add(pKolBrojDokumenta)
                        pPomocna.Columns.Add(pKolZaduzenje)
                        pPomocna.Columns.Add(pKolRazduzenje)
                        pPomocna.Columns.Add(pKolSaldo)
                        pPomocna.Columns.Add(pKolVrstaDok)
                        pPomocna.Columns.Add(pKolIDDok)
                        'PROVIJERI DOKUMENTE-------------------------------------------------------------------------------------------------------------------------------------------
                        lblStatus.Text = "KREIRANJE PODATAKA"
                        Application.DoEvents()
                        ' Rows are visited in the order the read-back returned them. That order
                        ' alone decides RB and every Saldo, so changing the ORDER BY changes both.
                        For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                            ' Maximum is the row count of the read-back, so in this stage the bar
                            ' tracks the recompute rather than a document stage.
                            pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                            pbKnjigaPopisa.Value = pRedak
                            Application.DoEvents()
                            ' Running balance rules. A type 1 row replaces the balance with its
                            ' Zaduzenje. A type 11 row replaces it with minus its Razduzenje.
                            ' Every other row adds Zaduzenje minus Razduzenje. Example: balance
                            ' 500, then a type 2 row with Zaduzenje 200 gives 700, a type 3 row
                            ' with Razduzenje 50 gives 650, and a type 1 row with Zaduzenje 640
                            ' gives 640 whatever came before. Because a reset row discards
                            ' everything before it, each Saldo depends on the row order read
                            ' above.
                            If pPodaci.Rows(pRedak).Item("VrstaDok") = 1 Then
                                pUkSaldo = pPodaci.Rows(pRedak).Item("Zaduzenje")
                            ElseIf pPodaci.Rows(pRedak).Item("VrstaDok") = 11 Then
                                pUkSaldo = -pPodaci.Rows(pRedak).Item("Razduzenje")
                            Else
                                pUkSaldo = pUkSaldo + pPodaci.Rows(pRedak).Item("Zaduzenje") - pPodaci.Rows(pRedak).Item("Razduzenje")
                            End If
                            ' Each pass creates a fresh row with the eleven typed columns. Every
                            ' field except RB and Saldo is copied from the book row.
                            Dim pNoviRed As DataRow = pPomocna.NewRow
                            ' MT is copied from the book row rather than from the combo. The
                            ' read-back filter makes the two equal.
                            pNoviRed.Item("MT") = pPodaci.Rows(pRedak).Item("MT")
                            ' Godina is copied as stored. A row whose Datum lies in the chosen
                            ' year keeps whatever year it was filed under, not the value of
                            ' nudGodina.
                            pNoviRed.Item("Godina") = pPodaci.Rows(pRedak).Item("Godina")
                            ' RB is the 1-based position in date order, and it restarts at 1 for
                            ' each location.
                            pNoviRed.Item("RB") = pRedak + 1
                            pNoviRed.Item("Datum") = pPodaci.Rows(pRedak).Item("Datum")
                            ' NazivDokumenta may be DBNull. The String column accepts DBNull, and
                            ' the insert below turns it into an empty string.
                            pNoviRed.Item("NazivDokumenta") = pPodaci.Rows(pRedak).Item("NazivDokumenta")
                            pNoviRed.Item("BrojDokumenta") = pPodaci.Rows(pRedak).Item("BrojDokumenta")
                            pNoviRed.Item("Zaduzenje") = pPodaci.Rows(pRedak).Item("Zaduzenje")
                            pNoviRed.Item("Razduzenje") = pPodaci.Rows(pRedak).Item("Razduzenje")
                            ' This is the balance after the current row. Example: a row with
                            ' Zaduzenje 200, then one with Razduzenje 50, then a type 1 row with
                            ' Zaduzenje 640 get Saldo 200, 150 and 640. The last row's Saldo is
                            ' the location's closing value for the year.
                            pNoviRed.Item("Saldo") = pUkSaldo
                            pNoviRed.Item("VrstaDok") = pPodaci.Rows(pRedak).Item("VrstaDok")
                            pNoviRed.Item("IDDok") = pPodaci.Rows(pRedak).Item("IDDok")
                            ' Rows.Add keeps the read order, so pPomocna lists the rows in RB
                            ' order.
                            pPomocna.Rows.Add(pNoviRed)
                        Next
                        ' The rows read above are deleted with the same two conditions used at the
                        ' start, and then written back with their new RB and Saldo. These deletes
                        ' and the inserts run without a transaction. An error during the inserts
                        ' leaves only the rows written so far. Running the rebuild again recreates
                        ' them from the documents.
                        pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Godina =" & nudGodina.Value
                        ' These deletes run even when an article was chosen, unlike the opening
                        ' deletes, so every row that was read back is removed before the rewrite.
                        ' A row filed under the chosen Godina but dated in another year is also
                        ' deleted here. It is not written back, because the read-back, which
                        ' filters on Datum, did not include it.
                        pCmdI.ExecuteNonQuery()
                        pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Datum between '" & _
                                            Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                            Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "'"
                        pCmdI.ExecuteNonQuery()
                        lblStatus.Text = "PUNJENJE KNJIGE POPISA"
                        Application.DoEvents()
                        ' Each computed row becomes its own INSERT, executed one round trip at a
                        ' time on the shared connection.
                        For pRedak As Integer = 0 To pPomocna.Rows.Count - 1
                            pbKnjigaPopisa.Maximum = pPomocna.Rows.Count
                            pbKnjigaPopisa.Value = pRedak
                            Application.DoEvents()
                            ' The text is identical on every pass, and only the parameter values
                            ' change from row to row.
                            pSQL = "INSERT INTO KnjigaPopisa (MT,Godina,RB,Datum,NazivDokumenta,BrojDokumenta,Zaduzenje,Razduzenje,Saldo,VrstaDok,IDDok) VALUES (" & _
                                   "@MT,@Godina,@RB,@Datum,@NazivDokumenta,@BrojDokumenta,@Zaduzenje,@Razduzenje,@Saldo,@VrstaDok,@IDDok)"
                            ' The deletes just above left their own text on the shared command, so
                            ' the insert text must be in place before the first execution. Later
                            ' passes assign the same text again.
                            pCmdI.CommandText = pSQL
                            ' The command is shared with the deletes, so the previous row's
                            ' parameters must be cleared before the eleven new ones are added.
                            pCmdI.Parameters.Clear()
                            ' AddWithValue infers each SQL type from the .NET value it receives,
                            ' so the typed columns of pPomocna decide the parameter types: Int32,
                            ' Int64, DateTime, String and Decimal.
                            pCmdI.Parameters.AddWithValue("@MT", pPomocna.Rows(pRedak).Item("MT"))
                            pCmdI.Parameters.AddWithValue("@Godina", pPomocna.Rows(pRedak).Item("Godina"))
                            pCmdI.Parameters.AddWithValue("@RB", pPomocna.Rows(pRedak).Item("RB"))
                            pCmdI.Parameters.AddWithValue("@Datum", pPomocna.Rows(pRedak).Item("Datum"))
                            ' Appending "" turns a DBNull name into an empty string, so the column
                            ' receives '' rather than NULL.
                            pCmdI.Parameters.AddWithValue("@NazivDokumenta", pPomocna.Rows(pRedak).Item("NazivDokumenta") & "")
                            pCmdI.Parameters.AddWithValue("@BrojDokumenta", pPomocna.Rows(pRedak).Item("BrojDokumenta"))
                            pCmdI.Parameters.AddWithValue("@Zaduzenje", pPomocna.Rows(pRedak).Item("Zaduzenje"))
                            pCmdI.Parameters.AddWithValue("@Razduzenje", pPomocna.Rows(pRedak).Item("Razduzenje"))
                            pCmdI.Parameters.AddWithValue("@Saldo", pPomocna.Rows(pRedak).Item("Saldo"))
                            pCmdI.Parameters.AddWithValue("@VrstaDok", pPomocna.Rows(pRedak).Item("VrstaDok"))
                            pCmdI.Parameters.AddWithValue("@IDDok", pPomocna.Rows(pRedak).Item("IDDok"))
                            pCmdI.ExecuteNonQuery()
                        Next
                        ' This leaves the shared command without parameters before the next
                        ' location's plain-text deletes run.
                        pCmdI.Parameters.Clear()
                        ' The bar is hidden at the end of each location, and the next pass shows
                        ' it again.
                        pbKnjigaPopisa.Visible = False
                        lblStatus.Text = "REGENERIRANJE KNJIGE POPISA ZAVRŠENO !"
                    End If
                Next
                ' The buttons come back only after the last combo entry has been processed. The
                ' combo is left on that last entry, so any later code that reads the selection
                ' sees that entry rather than -1.
                btnOdustani.Enabled = True
                btnKnjigaPopisa.Enabled = True
            Else
                ' This is the single-location path. It runs the same stages as the loop above, but
                ' without the article filter, and an empty result ends the method instead of
                ' moving on.
                lblStatus.Visible = True
                ' In this path the bar is shown once and serves every stage of the single
                ' location.
                pbKnjigaPopisa.Visible = True
                pbKnjigaPopisa.Value = 0
                ' The balance starts at zero and is carried only through this location's read-back
                ' loop further down.
                Dim pUkSaldo As Decimal = 0
                ' Both delete conditions are needed here for the same reason as in the loop: the
                ' year's rows are caught whether they are filed by Godina or by Datum.
                pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Godina =" & nudGodina.Value
                ' These deletes run unconditionally, because this path builds no article filter at
                ' all.
                pCmdI.ExecuteNonQuery()
                pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Datum between '" & _
                                    Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                    Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "'"
                pCmdI.ExecuteNonQuery()
                'PRIMKE ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "PRIMKE"
                Application.DoEvents()
                ' This receipt query is the same as in the loop, but without pS_Artikal, so every
                ' item of each document counts. BETWEEN never matches NULL, so every returned row
                ' has a DatumZaklj and the CDate calls below never see DBNull.
                pPodaci = SelectResult("Select PrimkeG.ID, DatumZaklj, Godina,BrojPrimke, Storno, sum(Kolicina*MPC) as Uk from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY PrimkeG.ID,Godina,DatumZaklj,BrojPrimke,Storno ORDER BY PrimkeG.ID,Godina,BrojPrimke", Nothing, True)
                ' Any returned row in any stage sets pKreirano, so one document from a single
                ' stage is enough to reach the read-back.
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    ' The posting is the same as in the loop: VrstaDok 2 with the positive total,
                    ' and the year taken from DatumZaklj.
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 2, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 12, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'PRIMKE KONSIGNACIJA ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "PRIMKE KONSIGNACIJA"
                Application.DoEvents()
                ' 'K' receipts are booked under 29, with 30 for a reversal, as in the loop.
                pPodaci = SelectResult("Select PrimkeG.ID, DatumZaklj, Godina,BrojPrimke, Storno, sum(Kolicina*MPC) as Uk from PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY PrimkeG.ID,Godina,DatumZaklj,BrojPrimke,Storno ORDER BY PrimkeG.ID,Godina,BrojPrimke", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 29, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPrimke"), 30, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'MEĐUSKLADIŠNI ULAZI ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "MEĐUSKLADIŠNI ULAZI"
                Application.DoEvents()
                ' Transfers into this location are found only through Dopremno. A transfer sent
                ' from this location is picked up by the outgoing stages instead.
                pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Ulaz=1 and Zakljuceno=1 and Dopremno=" & 0 + cboMT.SelectedValue & _
                                        " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 5, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 15, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'MEĐUSKLADIŠNI ULAZI KONSIGNACIJA
                lblStatus.Text = "MEĐUSKLADIŠNI ULAZI KONSIGNACIJA"
                Application.DoEvents()
                ' 'K' transfers into this location are booked under 31, with 32 for a reversal.
                pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Ulaz=1 and Zakljuceno=1 and Dopremno=" & 0 + cboMT.SelectedValue & _
                                        " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 31, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 32, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'MEĐUSKLADIŠNI IZLAZI
                lblStatus.Text = "MEĐUSKLADIŠNI IZLAZI"
                Application.DoEvents()
                ' This path handles the 'T' outflows before the 'K' ones, the reverse of the
                ' loop's order. The read-back sorts by date and type, so this order changes
                ' neither RB nor Saldo.
                pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Ulaz=0 and Zakljuceno=1 and Otpremno=" & 0 + cboMT.SelectedValue & _
                                        " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 6, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 16, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'MEĐUSKLADIŠNI IZLAZI KONSIGNACIJA
                lblStatus.Text = "MEĐUSKLADIŠNI IZLAZI KONSIGNACIJA"
                Application.DoEvents()
                ' Outgoing 'K' transfers are matched on Otpremno and booked negated under 33, with
                ' a positive 34 row for a reversal.
                pPodaci = SelectResult("Select MedjusklG.ID, DatumZaklj, Godina,RBMedjuskl,Storno, sum(Kolicina*MPC) as Uk from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Ulaz=0 and Zakljuceno=1 and Otpremno=" & 0 + cboMT.SelectedValue & _
                                        " Group BY MedjusklG.ID,Godina,DatumZaklj,RBMedjuskl,Storno ORDER BY MedjusklG.ID,Godina,RBMedjuskl", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 33, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("RBMedjuskl"), 34, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'OTPISI ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "OTPISI"
                Application.DoEvents()
                ' Write-offs are booked negated under 3, with a positive 13 row for a reversal.
                pPodaci = SelectResult("Select OtpisG.ID, DatumZaklj, Godina,BrojOtpisa,Storno, sum(Kolicina*MPC) as Uk from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY OtpisG.ID,Godina,DatumZaklj,BrojOtpisa,Storno ORDER BY OtpisG.ID,Godina,BrojOtpisa", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojOtpisa"), 3, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojOtpisa"), 13, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'POVRATI ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "POVRATI"
                Application.DoEvents()
                ' Returns on store 'T' are booked negated under 4, with a positive 14 row for a
                ' reversal.
                pPodaci = SelectResult("Select PovratG.ID, DatumZaklj, Godina,BrojPovrata,Storno, sum(Kolicina*MPC) as Uk from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY PovratG.ID,Godina,DatumZaklj,BrojPovrata,Storno ORDER BY PovratG.ID,Godina,BrojPovrata", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 4, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 14, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'ODJAVA KONSIGNACIJA ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "ODJAVA KONSIGNACIJA"
                Application.DoEvents()
                ' These are the 'K' rows of the same PovratG tables, booked negated under 35, with
                ' a positive 36 row for a reversal.
                pPodaci = SelectResult("Select PovratG.ID, DatumZaklj, Godina,BrojPovrata,Storno, sum(Kolicina*MPC) as Uk from PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='K' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY PovratG.ID,Godina,DatumZaklj,BrojPovrata,Storno ORDER BY PovratG.ID,Godina,BrojPovrata", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 35, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojPovrata"), 36, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'SASTAVNICA ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "SASTAVNICA"
                Application.DoEvents()
                ' The production output query has no article filter in either path, so both paths
                ' book it the same way, under 21 and 22.
                pPodaci = SelectResult("Select ProizvodnjaG.ID, ProizvodnjaG.DatumZaklj, ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno, sum(ProizvodnjaS.kolicina*ProizvodnjaS.mpc) as Uk " & _
                                       "from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave where ProizvodnjaS.IDArtikla in (Select ID from Artikli where (vrsta=9 or vrsta=96)) and ProizvodnjaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                       Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                       " and ProizvodnjaG.VrstaSkladista='T' and ProizvodnjaG.Zakljuceno=1" & _
                                       " and ProizvodnjaG.MT=" & 0 + cboMT.SelectedValue & _
                                       " Group BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.DatumZaklj,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno" & _
                                       " ORDER BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 21, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 22, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'NORMATIV ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "SASTAVNICA"
                Application.DoEvents()
                ' Ingredients are selected through IDSastojka and joined on ProizvodnjaN.ID. They
                ' are booked negated under 25, with a positive 26 row for a reversal.
                pPodaci = SelectResult("Select ProizvodnjaG.ID, ProizvodnjaG.DatumZaklj, ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno, sum(ProizvodnjaN.kolicina * ProizvodnjaN.NormativNetto * ProizvodnjaN.mpc) as Uk " & _
                                       "from ProizvodnjaG inner join ProizvodnjaN on ProizvodnjaG.ID=ProizvodnjaN.ID where ProizvodnjaN.IDSastojka in (Select ID from Artikli where (vrsta=9 or vrsta=96)) and ProizvodnjaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                       Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                       " and ProizvodnjaG.VrstaSkladista='T' and ProizvodnjaG.Zakljuceno=1" & _
                                       " and ProizvodnjaG.MT=" & 0 + cboMT.SelectedValue & _
                                       " Group BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.DatumZaklj,ProizvodnjaG.BrojProizvodnje,ProizvodnjaG.Storno" & _
                                       " ORDER BY ProizvodnjaG.ID,ProizvodnjaG.Godina,ProizvodnjaG.BrojProizvodnje", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 25, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojProizvodnje"), 26, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'NIVELACIJE ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "NIVELACIJE"
                Application.DoEvents()
                ' Price changes are booked under 9. A negative Uk from a price cut is passed on
                ' unchanged, and a reversal passes its negation under 19.
                pPodaci = SelectResult("Select ZapisnikG.ID, DatumZaklj, Godina,BrojZapisnika,Storno, sum(Zaliha*(NovaMPC-StaraMPC)) as Uk from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                                        "where DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY ZapisnikG.ID,Godina,DatumZaklj,BrojZapisnika,Storno ORDER BY ZapisnikG.ID,Godina,BrojZapisnika", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojZapisnika"), 9, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrojZapisnika"), 19, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'BLAGAJNA ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "PROMETI BLAGAJNI"
                Application.DoEvents()
                ' When mDrzava = 1, every cash line kind except 1 and 11 counts. Any other value
                ' falls through to the query limited to Vrsta 9 or 96.
                If mDrzava = 1 Then
                    pPodaci = SelectResult("Select ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) as Datum,Godina,sum(Kolicina*MPC) as Uk, sum(kolicina*MPC*MPRStavke.Popust/100)as Popust, sum(((Kolicina*MPC)-(Kolicina*MPC*MPRStavke.Popust/100))*MPRGlava.Popust)/100 as PopustG from MprGlava INNER JOIN MprStavke " & _
                                "ON MprGlava.ID=MPrStavke.ID where Datum between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and mt=" & 0 + cboMT.SelectedValue & _
                               " AND Vrsta NOT IN (1,11) group by Godina,ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) order by Godina,ZBO,Z", Nothing, True)
                Else
                    pPodaci = SelectResult("Select ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) as Datum,Godina,sum(Kolicina*MPC) as Uk, sum(kolicina*MPC*MPRStavke.Popust/100)as Popust, sum(((Kolicina*MPC)-(Kolicina*MPC*MPRStavke.Popust/100))*MPRGlava.Popust)/100 as PopustG from MprGlava INNER JOIN MprStavke " & _
                                           "ON MprGlava.ID=MPrStavke.ID where Datum between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and (MprStavke.Vrsta=9 or MprStavke.Vrsta=96) and mt=" & 0 + cboMT.SelectedValue & _
                                           " group by Godina,ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) order by Godina,ZBO,Z", Nothing, True)
                End If
                ' There is one row per day, register and Z, as in the loop. Its Datum text is
                ' converted back with CDate, so each posting carries a date with no time of day.
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    ' Net takings after both discounts go in the eighth argument, with 0 in the
                    ' seventh. IDDok packs Z and Kasa as Z × 1000000 + Kasa.
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("Datum"))), CDate(pPodaci.Rows(pRedak).Item("Datum")), pPodaci.Rows(pRedak).Item("Kasa"), 7, pPodaci.Rows(pRedak).Item("Z") * 1000000 + pPodaci.Rows(pRedak).Item("Kasa"), 0, pPodaci.Rows(pRedak).Item("Uk") - pPodaci.Rows(pRedak).Item("Popust") - pPodaci.Rows(pRedak).Item("PopustG"))
                    ' The discount row is written only when at least one of the two discount sums
                    ' is non-zero.
                    If pPodaci.Rows(pRedak).Item("Popust") <> 0 Or pPodaci.Rows(pRedak).Item("PopustG") <> 0 Then
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("Datum"))), CDate(pPodaci.Rows(pRedak).Item("Datum")), pPodaci.Rows(pRedak).Item("Kasa"), 8, pPodaci.Rows(pRedak).Item("Z") * 1000000 + pPodaci.Rows(pRedak).Item("Kasa"), -(pPodaci.Rows(pRedak).Item("Popust") + pPodaci.Rows(pRedak).Item("PopustG")), 0)
                    End If
                Next
                'PRIJENOS VELEPRODAJA ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "PRIJENOS VELEPRODAJA"
                Application.DoEvents()
                ' Dispatches from store 'T' are booked negated under 23, with a positive 24 row
                ' for a reversal.
                pPodaci = SelectResult("Select OtpremnicaG.ID, OtpremnicaG.DatumZaklj, OtpremnicaG.Godina,OtpremnicaG.Broj,OtpremnicaG.Storno, sum(OtpremnicaS.kolicina*OtpremnicaS.mpc) as Uk " & _
                                       "from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID where OtpremnicaS.IDArtikla in (Select ID from Artikli where (vrsta=9 or vrsta=96)) and OtpremnicaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                       Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                       " and OtpremnicaG.VrstaSkladista='T' and OtpremnicaG.Zakljuceno=1" & _
                                       " and OtpremnicaG.MT=" & 0 + cboMT.SelectedValue & _
                                       " Group BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.DatumZaklj,OtpremnicaG.Broj,OtpremnicaG.Storno" & _
                                       " ORDER BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.Broj", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 23, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 24, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'PRIJENOS VELEPRODAJA KOMISIJA--------------------------------------------------------------------------------------------------------------------------------------------- 
                lblStatus.Text = "PRIJENOS VELEPRODAJA KOMISIJA"
                Application.DoEvents()
                ' This is the 'K' dispatch query, booked under 27 and 28. The status text here
                ' reads KOMISIJA where the loop shows KONSIGNACIJA, so the two paths label this
                ' stage differently.
                pPodaci = SelectResult("Select OtpremnicaG.ID, OtpremnicaG.DatumZaklj, OtpremnicaG.Godina,OtpremnicaG.Broj,OtpremnicaG.Storno, sum(OtpremnicaS.kolicina*OtpremnicaS.mpc) as Uk " & _
                                       "from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID where OtpremnicaS.IDArtikla in (Select ID from Artikli where (vrsta=9 or vrsta=96)) and OtpremnicaG.DatumZaklj between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                       Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' " & _
                                       " and OtpremnicaG.VrstaSkladista='K' and OtpremnicaG.Zakljuceno=1" & _
                                       " and OtpremnicaG.MT=" & 0 + cboMT.SelectedValue & _
                                       " Group BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.DatumZaklj,OtpremnicaG.Broj,OtpremnicaG.Storno" & _
                                       " ORDER BY OtpremnicaG.ID,OtpremnicaG.Godina,OtpremnicaG.Broj", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 27, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("UK"), 0)
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("Broj"), 28, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("UK"), 0)
                Next
                'INVENTURE ---------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "INVENTURE"
                Application.DoEvents()
                ' Resetting stocktakes are booked under 1, and a reversal passes both amounts
                ' negated under 11.
                pPodaci = SelectResult("Select InventuraG.ID, DatumZaklj, Godina,BrInventure,Storno, sum(KolicinaPrije*MPC) as Prije" & _
                                       ", Sum(KolicinaPoslije*MPC) as Poslije from InventuraG inner join InventuraS on inventuraG.ID=InventuraS.ID where DatumZaklj between'" & _
                                        Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and  VrstaSkladista='T' and VrstaInventure =1 and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY InventuraG.ID,Godina,DatumZaklj,BrInventure,Storno ORDER BY InventuraG.ID,Godina,BrInventure", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    ' This stage is the same as in the all-locations loop, but here each row pumps
                    ' messages instead of sleeping.
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 1, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("Poslije"), pPodaci.Rows(pRedak).Item("Prije"))
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 11, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("Poslije"), -pPodaci.Rows(pRedak).Item("Prije"))
                Next
                lblStatus.Text = "INVENTURE USKLAĐENJE"
                Application.DoEvents()
                ' Adjusting stocktakes are booked under 10, and a reversal passes both amounts
                ' negated under 20.
                pPodaci = SelectResult("Select InventuraG.ID, DatumZaklj, Godina,BrInventure,Storno, sum(KolicinaPrije*MPC) as Prije" & _
                                       ", Sum(KolicinaPoslije*MPC) as Poslije from InventuraG inner join InventuraS on inventuraG.ID=InventuraS.ID where DatumZaklj between'" & _
                                        Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                        Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and VrstaSkladista='T' and VrstaInventure =0 and Zakljuceno=1 and MT=" & 0 + cboMT.SelectedValue & _
                                        " Group BY InventuraG.ID,Godina,DatumZaklj,BrInventure,Storno ORDER BY InventuraG.ID,Godina,BrInventure", Nothing, True)
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pKreirano = True
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 10, pPodaci.Rows(pRedak).Item("ID"), pPodaci.Rows(pRedak).Item("Poslije"), pPodaci.Rows(pRedak).Item("Prije"))
                    If pPodaci.Rows(pRedak).Item("Storno") = True Then SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("DatumZaklj"))), CDate(pPodaci.Rows(pRedak).Item("DatumZaklj")), pPodaci.Rows(pRedak).Item("BrInventure"), 20, pPodaci.Rows(pRedak).Item("ID"), -pPodaci.Rows(pRedak).Item("Poslije"), -pPodaci.Rows(pRedak).Item("Prije"))
                Next
                'GP ZADUZENJE BIH---------------------------------------------------------------------------------------------------------------------------------------------
                If mDrzava = 1 Then
                    lblStatus.Text = "ZADUŽENJE GOTOVIH PROIZVODA - BIH"
                    Application.DoEvents()
                    pPodaci = SelectResult("Select ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) as Datum,Godina,sum(Kolicina*MPC) as Uk, sum(kolicina*MPC*MPRStavke.Popust/100)as Popust, sum(((Kolicina*MPC)-(Kolicina*MPC*MPRStavke.Popust/100)) * MPRGlava.Popust) / 100 as PopustG from MprGlava INNER JOIN MprStavke " & _
                                            "ON MprGlava.ID=MPrStavke.ID where Datum between'" & Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' and MprStavke.Vrsta IN (0) and mt=" & 0 + cboMT.SelectedValue & _
                                            " group by Godina,ZBO,kasa,z,CONVERT(varchar(10), MPRGlava.Datum, 104) order by Godina,ZBO,Z", Nothing, True)
                    For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                        pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                        pKreirano = True
                        pbKnjigaPopisa.Value = pRedak
                        Application.DoEvents()
                        SrediKP(0 + cboMT.SelectedValue, Year(CDate(pPodaci.Rows(pRedak).Item("Datum"))), CDate(pPodaci.Rows(pRedak).Item("Datum")), pPodaci.Rows(pRedak).Item("Kasa"), 37, pPodaci.Rows(pRedak).Item("Z") * 1000000 + pPodaci.Rows(pRedak).Item("Kasa"), pPodaci.Rows(pRedak).Item("Uk") - pPodaci.Rows(pRedak).Item("Popust") - pPodaci.Rows(pRedak).Item("PopustG"), 0)
                    Next
                End If
                ' When nothing was posted, the loop only updates the status, while this path also
                ' restores both buttons and leaves the method right here.
                If pKreirano = False Then
                    lblStatus.Text = "REGENERIRANJE KNJIGE POPISA ZAVRŠENO !"
                    Application.DoEvents()
                    pbKnjigaPopisa.Visible = False
                    pbKnjigaPopisa.Value = 0
                    btnOdustani.Enabled = True
                    btnKnjigaPopisa.Enabled = True
                    ' Exit Sub here skips the read-back and rewrite, because nothing was posted
                    ' and the deletes have already emptied the year.
                    Exit Sub
                End If
                lblStatus.Text = "SORTIRANJE PO DATUMU"
                Application.DoEvents()
                ' This is a fresh table for the one location, with the same eleven columns as the
                ' insert below.
                Dim pPomocna As New DataTable("DTKnjigaPopisa")
                Dim pKolMT, pKolRB, pKolVrstaDok, pKolIDDok As DataColumn
                Dim pKolGodina, pKolBrojDokumenta As DataColumn
                Dim pKolNazivDok As DataColumn
                Dim pKolDatum As DataColumn
                Dim pKolZaduzenje, pKolRazduzenje, pKolSaldo As DataColumn
                pKolMT = New DataColumn("MT", GetType(Int32))
                pKolGodina = New DataColumn("Godina", GetType(Int32))
                pKolRB = New DataColumn("RB", GetType(Int64))
                pKolDatum = New DataColumn("Datum", GetType(DateTime))
                pKolNazivDok = New DataColumn("NazivDokumenta", GetType(String))
                pKolBrojDokumenta = New DataColumn("BrojDokumenta", GetType(Int64))
                pKolZaduzenje = New DataColumn("Zaduzenje", GetType(Decimal))
                pKolRazduzenje = New DataColumn("Razduzenje", GetType(Decimal))
                pKolSaldo = New DataColumn("Saldo", GetType(Decimal))
                pKolVrstaDok = New DataColumn("VrstaDok", GetType(Int32))
                pKolIDDok = New DataColumn("IDDok", GetType(Int64))
                ' The read-back filters on Datum only and sorts on Datum first. Among rows with the
                ' same Datum, type 1 and 11 rows come last, and VrstaDok and IDDok fix the rest of
                ' the order, so Saldo is the same on every run.
                pPodaci = SelectResult("Select * from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Datum between '" & _
                                    Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                    Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "' Order by Datum, case when VrstaDok in (1,11) then 1 else 0 end, VrstaDok, IDDok", Nothing, True)

                ' The columns are attached only after the read-back query. pPomocna is first used
                ' in the loop below, so attaching them here rather than earlier makes no
                ' difference.
                pPomocna.Columns.Add(pKolMT)
                pPomocna.Columns.Add(pKolGodina)
                pPomocna.Columns.Add(pKolRB)
                pPomocna.Columns.Add(pKolDatum)
                pPomocna.Columns.Add(pKolNazivDok)
                pPomocna.Columns.Add(pKolBrojDokumenta)
                pPomocna.Columns.Add(pKolZaduzenje)
                pPomocna.Columns.Add(pKolRazduzenje)
                pPomocna.Columns.Add(pKolSaldo)
                pPomocna.Columns.Add(pKolVrstaDok)
                pPomocna.Columns.Add(pKolIDDok)
                'PROVIJERI DOKUMENTE-------------------------------------------------------------------------------------------------------------------------------------------
                lblStatus.Text = "KREIRANJE PODATAKA"
                Application.DoEvents()
                ' The loop walks the sorted read-back once. The running balance in pUkSaldo
                ' carries from each row to the next, so a single row out of order shifts every
                ' later Saldo.
                For pRedak As Integer = 0 To pPodaci.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPodaci.Rows.Count
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    ' Same balance rules as in the all-locations loop: type 1 sets the balance to
                    ' Zaduzenje, type 11 sets it to minus Razduzenje, and any other type adds
                    ' Zaduzenje minus Razduzenje. Zaduzenje and Razduzenje must not be DBNull
                    ' here, because late-bound arithmetic with DBNull throws and the Catch block
                    ' ends the whole run.
                    If pPodaci.Rows(pRedak).Item("VrstaDok") = 1 Then
                        pUkSaldo = pPodaci.Rows(pRedak).Item("Zaduzenje")
                    ElseIf pPodaci.Rows(pRedak).Item("VrstaDok") = 11 Then
                        pUkSaldo = -pPodaci.Rows(pRedak).Item("Razduzenje")
                    Else
                        pUkSaldo = pUkSaldo + pPodaci.Rows(pRedak).Item("Zaduzenje") - pPodaci.Rows(pRedak).Item("Razduzenje")
                    End If
                    Dim pNoviRed As DataRow = pPomocna.NewRow
                    pNoviRed.Item("MT") = pPodaci.Rows(pRedak).Item("MT")
                    ' Godina is kept as stored in the book, not taken from nudGodina.
                    pNoviRed.Item("Godina") = pPodaci.Rows(pRedak).Item("Godina")
                    ' RB restarts at 1 and follows the Datum order of the read-back.
                    pNoviRed.Item("RB") = pRedak + 1
                    pNoviRed.Item("Datum") = pPodaci.Rows(pRedak).Item("Datum")
                    ' A DBNull name passes through the String column unchanged and becomes an
                    ' empty string only at insert time.
                    pNoviRed.Item("NazivDokumenta") = pPodaci.Rows(pRedak).Item("NazivDokumenta")
                    pNoviRed.Item("BrojDokumenta") = pPodaci.Rows(pRedak).Item("BrojDokumenta")
                    pNoviRed.Item("Zaduzenje") = pPodaci.Rows(pRedak).Item("Zaduzenje")
                    pNoviRed.Item("Razduzenje") = pPodaci.Rows(pRedak).Item("Razduzenje")
                    ' Example: with Zaduzenje 300 on the first row and Razduzenje 120 on the
                    ' second, the rows get Saldo 300 and 180. A type 11 row with Razduzenje 50
                    ' that follows sets Saldo to −50.
                    pNoviRed.Item("Saldo") = pUkSaldo
                    pNoviRed.Item("VrstaDok") = pPodaci.Rows(pRedak).Item("VrstaDok")
                    pNoviRed.Item("IDDok") = pPodaci.Rows(pRedak).Item("IDDok")
                    pPomocna.Rows.Add(pNoviRed)
                Next
                ' Same delete-and-rewrite as in the loop above, again without a transaction. The
                ' in-memory table is the only copy of the rebuilt rows until the inserts finish.
                pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Godina =" & nudGodina.Value
                ' The Godina delete also removes rows filed under the year but dated outside it.
                ' The read-back did not include them, so they are gone once the rewrite finishes.
                pCmdI.ExecuteNonQuery()
                pCmdI.CommandText = "Delete from KnjigaPopisa where MT=" & cboMT.SelectedValue & " and Datum between '" & _
                                    Format(DateSerial(nudGodina.Value, 1, 1), "yyyy-MM-dd") & "' and '" & _
                                    Format(DateSerial(nudGodina.Value, 12, 31), "yyyy-MM-dd 23:59:59") & "'"
                pCmdI.ExecuteNonQuery()
                lblStatus.Text = "PUNJENJE KNJIGE POPISA"
                Application.DoEvents()
                ' There is one INSERT per computed row, in RB order, each on the shared command.
                For pRedak As Integer = 0 To pPomocna.Rows.Count - 1
                    pbKnjigaPopisa.Maximum = pPomocna.Rows.Count
                    pbKnjigaPopisa.Value = pRedak
                    Application.DoEvents()
                    pSQL = "INSERT INTO KnjigaPopisa (MT,Godina,RB,Datum,NazivDokumenta,BrojDokumenta,Zaduzenje,Razduzenje,Saldo,VrstaDok,IDDok) VALUES (" & _
                           "@MT,@Godina,@RB,@Datum,@NazivDokumenta,@BrojDokumenta,@Zaduzenje,@Razduzenje,@Saldo,@VrstaDok,@IDDok)"
                    ' The deletes replaced the command text, so the insert text is set again
                    ' before each execution.
                    pCmdI.CommandText = pSQL
                    pCmdI.Parameters.Clear()
                    pCmdI.Parameters.AddWithValue("@MT", pPomocna.Rows(pRedak).Item("MT"))
                    pCmdI.Parameters.AddWithValue("@Godina", pPomocna.Rows(pRedak).Item("Godina"))
                    pCmdI.Parameters.AddWithValue("@RB", pPomocna.Rows(pRedak).Item("RB"))
                    pCmdI.Parameters.AddWithValue("@Datum", pPomocna.Rows(pRedak).Item("Datum"))
                    pCmdI.Parameters.AddWithValue("@NazivDokumenta", pPomocna.Rows(pRedak).Item("NazivDokumenta") & "")
                    pCmdI.Parameters.AddWithValue("@BrojDokumenta", pPomocna.Rows(pRedak).Item("BrojDokumenta"))
                    pCmdI.Parameters.AddWithValue("@Zaduzenje", pPomocna.Rows(pRedak).Item("Zaduzenje"))
                    pCmdI.Parameters.AddWithValue("@Razduzenje", pPomocna.Rows(pRedak).Item("Razduzenje"))
                    pCmdI.Parameters.AddWithValue("@Saldo", pPomocna.Rows(pRedak).Item("Saldo"))
                    pCmdI.Parameters.AddWithValue("@VrstaDok", pPomocna.Rows(pRedak).Item("VrstaDok"))
                    pCmdI.Parameters.AddWithValue("@IDDok", pPomocna.Rows(pRedak).Item("IDDok"))
                    pCmdI.ExecuteNonQuery()
                Next
                ' This clears the parameters left on the shared command by the last insert.
                pCmdI.Parameters.Clear()
                ' The status label stays visible with the final message, and only the bar is
                ' hidden.
                pbKnjigaPopisa.Visible = False
                lblStatus.Text = "REGENERIRANJE KNJIGE POPISA ZAVRŠENO !"
                btnOdustani.Enabled = True
                btnKnjigaPopisa.Enabled = True
            End If
        Catch zEx As Exception

            ' Any error stops the whole run, including the locations not yet processed. Deletes
            ' already executed and rows already inserted stay in place. In the all-locations case
            ' the combo is left on the location that failed.
            lblStatus.Text = ""
            ' The label is hidden as well as cleared, so the form shows no stage name after a
            ' failure.
            lblStatus.Visible = False
            pbKnjigaPopisa.Visible = False
            pbKnjigaPopisa.Value = 0
            ' Both buttons are restored so the user can start again. A new run deletes and reposts
            ' the chosen year from the documents, so it does not build on the rows a failed run
            ' left behind.
            btnOdustani.Enabled = True
            btnKnjigaPopisa.Enabled = True
            ' Only the exception message is shown. The user gets no indication of which location
            ' or stage failed, apart from the combo selection.
            DevExpress.XtraEditors.XtraMessageBox.Show(zEx.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

End Class
