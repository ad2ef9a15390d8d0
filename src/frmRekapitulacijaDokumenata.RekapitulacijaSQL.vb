' Builds the recapitulation query from the form's filters and feeds it both to the grid and to the
' detailed Crystal print. RekapitulacijaSQL reads the checked warehouse mode (trade 'T',
' consignment 'K' or catering 'U'), the document-kind radio buttons, cboMT, cboDobavljac and the
' two date pickers, and returns one SQL string or an empty one. With Svi dokumenti it calls itself
' once per kind and joins the parts with UNION ALL. btnPrikazi_Click binds the result to
' dgvRekapitulacija, which btnIspis then prints. btnIspisDetaljni_Click runs the query again and
' chooses among a catering layout, a generic detail layout, an invoice-shaped VPC layout and a
' price-change layout; the last three have a separate _SLO class used when mDrzava is 2. Every
' layout gets the company header from shared globals and its captions from ml_string, and is shown
' in the maximised frmCR viewer.
Partial Public Class frmRekapitulacijaDokumenata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The query of the chosen recapitulation, one row per document (MT, NazivMT, IDDok, Datum, Broj,
    ''' NC, Marza, PDV, Uk, NazivTvrtke), read by the detailed print and by btnPrikazi. A failure
    ''' while building it gives an empty string. vrsta is the kind's radio button (the checked one
    ''' when not given); with "Svi dokumenti" the kinds' queries are taken together.
    ''' </summary>
    Private Function RekapitulacijaSQL(Optional vrsta As RadioButton = Nothing) As String
        ' stMT holds the cost-centre fragment that every inner WHERE appends. strSQL first holds
        ' each kind's query inside the Svi dokumenti loop, and later holds the single query
        ' returned from the Try below.
        Dim stMT, strSQL As String
        ' These are the ten kinds that have a query. When no vrsta is passed, the first checked
        ' button in this order is taken. The order also sets the order of the parts in the Svi
        ' dokumenti union before the final sort. rbnt_donacije, rbPonude and rbIzdatnice are not
        ' listed, and no branch below builds a query for them.
        Dim vrste() As RadioButton = {rbPrimke, rbPovrati, rbOtpisi, rbMedjusklU, rbMedjusklI, rbSastavnice, rbVPRacuni, rbOtpremnice, rbInventure, rbZapisnik}

        ' The vrsta Is Nothing test stops the recursive calls below from entering this block
        ' again, because they always pass a button, so the recursion goes only one level deep. A
        ' caller that passes a button explicitly gets that kind's query even while Svi dokumenti
        ' is checked.
        If vrsta Is Nothing AndAlso rbSviDokumenti.Checked Then
            ' The documents of every kind in the columns above (the price-change records have
            ' others); each kind's query ends with its own order, which a derived table may not have.
            Dim upiti As New List(Of String)
            ' Each remaining kind is built under the same warehouse mode, cost-centre value,
            ' partner value and dates as a single-kind query would use. The one cboDobavljac value
            ' goes into each kind's own test: as PartnerID for receipts, returns, invoices and
            ' delivery notes, and as a place code for transfers.
            For Each v As RadioButton In vrste.Where(Function(r) r IsNot rbZapisnik)
                ' Because v is passed, vrsta is set inside the call, so stMT there follows that
                ' kind's own column: Dopremno for incoming transfers, Otpremno for outgoing ones
                ' and MT for every other kind. A kind with no query in the current warehouse mode
                ' comes back as an empty string, and so does a kind whose query building threw.
                strSQL = RekapitulacijaSQL(v)
                ' Each part keeps only the ten named columns. This drops the extra VPC, MPC and
                ' IznosSAmb columns of invoices and delivery notes, so every part has the same ten
                ' columns in the same order. The cut at the last ' order by ' removes the part's
                ' trailing sort. Example: a receipts query ending in 'where MT.Aktivan=1 order by
                ' MT, Broj' is cut to end at 'where MT.Aktivan=1' and is then wrapped as 'select
                ' MT, ... from ( ... ) d'.
                If strSQL <> "" Then upiti.Add("select MT, NazivMT, IDDok, Datum, Broj, NC, Marza, PDV, Uk, NazivTvrtke from (" & strSQL.Substring(0, strSQL.LastIndexOf(" order by ")) & ") d")
            Next
            ' This happens when no kind has a query in the chosen warehouse mode, or when every
            ' part failed. btnPrikazi_Click treats the empty string as nothing to show.
            If upiti.Count = 0 Then Return ""
            ' UNION ALL keeps rows that happen to be equal across parts, where UNION would merge
            ' them. The single order by at the end sorts the whole union by cost centre, then
            ' date, then number, so documents of different kinds are mixed by date within each
            ' cost centre. Example: parts p1, p2 and p3 for receipts, returns and write-offs give
            ' 'p1 UNION ALL p2 UNION ALL p3 order by MT, Datum, Broj'.
            Return String.Join(" UNION ALL ", upiti) & " order by MT, Datum, Broj"
        End If
        ' When no vrsta is given and Svi dokumenti is unchecked, the first checked button of vrste
        ' is used. Example: with rbOtpisi checked, vrsta becomes rbOtpisi and stMT below filters
        ' on MT. If none of the ten is checked, vrsta stays Nothing, no kind branch matches and
        ' the method returns an empty string.
        If vrsta Is Nothing Then vrsta = vrste.FirstOrDefault(Function(v) v.Checked)

        ' Transfer documents carry two cost centres, so the filter column follows the chosen
        ' direction. Incoming transfers are filtered on the receiving place Dopremno, outgoing
        ' ones on the sending place Otpremno, and every other document on MT. Each query below
        ' appends stMT to its inner WHERE clauses, so the column chosen here has to exist in every
        ' header table read under that radio button.
        If vrsta Is rbMedjusklU Then
            ' A SelectedValue of 0 means no cost-centre restriction, so the fragment is left empty
            ' and the queries read every place.
            If cboMT.SelectedValue = 0 Then
                ' An empty fragment places 'Storno=0 ' directly before ' and ...'. The double
                ' space this leaves does not change the SQL.
                stMT = ""
            Else
                ' The fragment starts and ends with a space. In the price-change records query,
                ' the cancelled half appends it right after 'Storno=1' with no space of its own,
                ' so without the leading space the two tokens would run together. The selected
                ' value goes into the SQL text as it is, so it must be a numeric cost-centre code.
                stMT = " and Dopremno=" & cboMT.SelectedValue & " "
            End If
        ElseIf vrsta Is rbMedjusklI Then
            ' Same rule for outgoing transfers: 0 means every sending place.
            If cboMT.SelectedValue = 0 Then
                ' cboMT.SelectedValue is compared with 0 here, outside the Try below. An exception
                ' from this comparison is therefore not turned into an empty query; it goes to the
                ' caller instead.
                stMT = ""
            Else
                ' Outgoing transfers are filtered on the sending place.
                stMT = " and Otpremno=" & cboMT.SelectedValue & " "
            End If
        Else
            ' Non-transfer documents: 0 means every cost centre.
            If cboMT.SelectedValue = 0 Then
                ' During the Svi dokumenti calls, every non-transfer kind takes this branch. The
                ' same cost-centre value then filters receipts, returns, write-offs, production,
                ' invoices, delivery notes and stocktakes on their own MT column.
                stMT = ""
            Else
                ' Every other document type is filtered on its own MT column.
                stMT = " and MT=" & cboMT.SelectedValue & " "
            End If
        End If

        ' An exception while building the query goes to the handler at the end, which returns an
        ' empty query.
        Try
            ' Starts empty so that a warehouse and document combination with no branch below
            ' leaves an empty string rather than Nothing.
            strSQL = ""
            ' Trade warehouse ('T') with no partner chosen. Every query in this block has the same
            ' shape. An inner SELECT with Storno=0 gives one row per document with summed amounts.
            ' A UNION ALL SELECT with Storno=1 gives the same document columns with every amount 0
            ' and ' - STORNO' appended to the name, so cancelled documents are listed but add
            ' nothing to the totals. The two halves must list the same number of columns in the
            ' same order, because UNION ALL matches them by position. The outer SELECT adds
            ' NazivMT. Its WHERE on MT.Aktivan keeps only rows whose cost centre has an active MT
            ' row. Rows are sorted by cost centre and then document number, so cancelled documents
            ' sit among the others by number.
            If rbTrgovina.Checked = True And cboDobavljac.SelectedValue = 0 Then
                ' Kinds are matched by object identity with Is, not by their Checked state. This
                ' is what lets the recursive Svi dokumenti calls build a query for a button that
                ' is not checked. Within each warehouse block, a kind without a branch leaves
                ' strSQL empty.
                If vrsta Is rbPrimke Then
                    ' Receipts. Each amount is quantity times a unit value, summed per document.
                    ' NC is purchase cost, uk is retail value, PDV is the tax inside uk, and Marza
                    ' is what remains. Example: 10 × mpc 12.50 with PDVIznos 2.50 and NC 8.00
                    ' gives uk 125, PDV 25, NC 80 and Marza 125 − 25 − 80 = 20. The end date is
                    ' formatted with 23:59:59 so documents timed during the last selected day are
                    ' included; the start date is taken at midnight. The right join to Adresar
                    ' keeps receipts whose PartnerID has no Adresar row. The inner join to PrimkeS
                    ' drops headers that have no lines, whether cancelled or not.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 " & stMT & " and PrimkeG.VrstaSkladista='T' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=1 " & stMT & " and PrimkeG.VrstaSkladista='T' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbPovrati Then
                    ' Supplier returns, with the same columns, joins and Marza formula as
                    ' receipts, read from PovratG and PovratS.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=0 " & stMT & " and PovratG.VrstaSkladista = 'T' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=1 " & stMT & " and PovratG.VrstaSkladista = 'T' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbOtpisi Then
                    ' Write-offs have no partner join. The header's Napomena fills the NazivTvrtke
                    ' column so the result keeps the same column list as receipts. Headers with no
                    ' OtpisS lines are not listed.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select OtpisG.MT, OtpisG.ID as IDDok, OtpisG.datum, OtpisG.brojOtpisa as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "OtpisG.Napomena as NazivTvrtke from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
                        "where OtpisG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpisG.Zakljuceno=1 and OtpisG.Storno=0 " & stMT & " and OtpisG.VrstaSkladista='T' " & _
                        "Group by OtpisG.ID,OtpisG.MT, OtpisG.BrojOtpisa, Datum, OtpisG.Napomena  " & _
                        "UNION ALL " & _
                        "select OtpisG.MT, OtpisG.ID as IDDok, OtpisG.datum, OtpisG.brojOtpisa as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "OtpisG.Napomena + ' - STORNO' as NazivTvrtke from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
                        "where OtpisG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpisG.Zakljuceno=1 and OtpisG.Storno=1 " & stMT & " and OtpisG.VrstaSkladista='T' " & _
                        "Group by OtpisG.ID,OtpisG.MT,OtpisG.BrojOtpisa, Datum, OtpisG.Napomena  )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklU Then
                    ' Incoming transfers (Ulaz=1). The row is filed under the receiving place
                    ' Dopremno. The name column shows the sending place's NazivMT with the
                    ' header's Napomena in brackets, as 'NazivMT ( Napomena )'. The inner join on
                    ' Otpremno drops transfers whose sending place has no MT row. MT.NazivMT is in
                    ' the GROUP BY because it is selected without an aggregate.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklI Then
                    ' Outgoing transfers (Ulaz=0), the mirror of the incoming query. The row is
                    ' filed under the sending place Otpremno. The name column shows the receiving
                    ' place found through Dopremno, followed by Napomena in brackets. Transfers
                    ' whose receiving place has no MT row are dropped by the inner join.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbSastavnice Then
                    ' Production documents, valued like receipts with uk − PDV − NC as Marza.
                    ' Napomena fills the name column.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "ProizvodnjaG.Napomena as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0 " & stMT & " And ProizvodnjaG.VrstaSkladista='T' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena  " & _
                        "UNION ALL " & _
                        "select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "ProizvodnjaG.Napomena + ' - STORNO' as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=1 " & stMT & " And ProizvodnjaG.VrstaSkladista='T' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbVPRacuni Then
                    ' Wholesale invoices put VPC, MPC and IznosSAmb after the usual columns, and
                    ' only the VPC layouts below receive these. uk is quantity times invoice price
                    ' plus tax, and IznosSAmb adds the packaging amount. Example: 4 ×
                    ' fakturnacijena 10.00, pdviznos 2.50, Ambalaza 0.50 gives uk 50.00, IznosSAmb
                    ' 52.00. Marza is the stored per-unit MarzaIznos times quantity, not a derived
                    ' value. Lines join on VPRStavke.ID.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke, X.VPC, X.MPC, x.IznosSAmb from " & _
                        "(select VPRGlava.MT,VPRGlava.ID as IDDok,VPRGlava.datum, VPRGlava.broj as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos)) as [uk], " & _
                        "sum(kolicina*(vpc+pdviznos)) as [vpc], " & _
                        "sum(kolicina*mpc) as [mpc], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos))+sum(kolicina*VPRStavke.Ambalaza) as IznosSAmb, " & _
                        "Adresar.NazivTvrtke from Adresar right join (VPRGlava inner join VPRStavke on VPRGlava.ID=VPRStavke.ID ) on Adresar.id=VPRGlava.PartnerID inner join Artikli on Artikli.ID = VPRStavke.IDArtikla " & _
                        "where VPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " & stMT & " and VPRGlava.VrstaSkladista='T' and Artikli.Vrsta <> 1 " & _
                        "Group by VPRGlava.ID,VPRGlava.MT,VPRGlava.Broj, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select VPRGlava.MT,VPRGlava.ID as IDDok,VPRGlava.datum, VPRGlava.broj as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "0 as vpc, " & _
                        "0 as mpc, " & _
                        "0 as IznosSAmb, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (VPRGlava inner join VPRStavke on VPRGlava.ID=VPRStavke.ID ) on Adresar.id=VPRGlava.PartnerID " & _
                        "where VPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=1 " & stMT & " and VPRGlava.VrstaSkladista='T' " & _
                        "Group by VPRGlava.ID,VPRGlava.MT,VPRGlava.Broj, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbOtpremnice Then
                    ' Delivery notes reuse the invoice column list but put a constant 0 in MPC.
                    ' That keeps both types to the same column count, so either result fits the
                    ' same VPC layout. Lines join on OtpremnicaS.ID. Lines for articles with
                    ' Artikli.Vrsta = 1 are left out of the sums in the first half. The cancelled
                    ' half has no Artikli join.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke, X.VPC, X.MPC, x.IznosSAmb from " & _
                        "(select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos)) as [uk], " & _
                        "sum(kolicina*(vpc+pdviznos)) as [vpc], " & _
                        "0 as MPC, " & _
                        "sum(kolicina*(fakturnacijena+pdviznos))+sum(kolicina*OtpremnicaS.ambalaza) as IznosSAmb, " & _
                        "Adresar.NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla " & _
                        "where OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & stMT & " and OtpremnicaG.VrstaSkladista='T' and Artikli.Vrsta <> 1 " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "0 as vpc, " & _
                        "0 as mpc, " & _
                        "0 as IznosSAmb, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID " & _
                        "where OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=1 " & stMT & " and OtpremnicaG.VrstaSkladista='T' " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbInventure Then
                    ' Stocktakes are valued on kolicinaprije, the quantity column before the
                    ' count, rather than kolicina. NC, Marza, PDV and uk are each kolicinaprije
                    ' times the stored per-unit value. Example: kolicinaprije 5 with mpc 4.00
                    ' gives uk 20.00. Napomena fills the name column. Lines join on InventuraS.ID.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, X.Datum, X.Broj, " & _
                        "X.NC, " & _
                        "X.Marza, " & _
                        "X.PDV , " & _
                        "X.Uk, " & _
                        "X.NazivTvrtke " & _
                        "from " & _
                        "(select InventuraG.MT,InventuraG.ID as IDDok,InventuraG.datum, InventuraG.brinventure as Broj, " & _
                        "sum(kolicinaprije*NC) as [NC], " & _
                        "sum(kolicinaprije*MarzaIznos) as [Marza], " & _
                        "sum(kolicinaprije*PDVIznos) as [PDV], " & _
                        "sum(kolicinaprije*mpc) as [uk], " & _
                        "Napomena as NazivTvrtke from (InventuraG inner join InventuraS on InventuraG.ID=InventuraS.ID ) " & _
                        "where InventuraG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and InventuraG.Zakljuceno=1 and InventuraG.Storno=0 " & stMT & " and InventuraG.VrstaSkladista='T' " & _
                        "Group by InventuraG.ID,InventuraG.MT,InventuraG.BrInventure, Datum, Napomena  " & _
                        "UNION ALL " & _
                        "select InventuraG.MT,InventuraG.ID as IDDok,InventuraG.datum, InventuraG.brinventure as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "Napomena + ' - STORNO' as NazivTvrtke from (InventuraG inner join InventuraS on InventuraG.ID=InventuraS.ID ) " & _
                        "where InventuraG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and InventuraG.Zakljuceno=1 and InventuraG.Storno=1 " & stMT & " and InventuraG.VrstaSkladista='T' " & _
                        "Group by InventuraG.ID,InventuraG.MT,InventuraG.Brinventure, Datum, Napomena )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbZapisnik Then
                    ' Price-change records are listed line by line, not summed. The GROUP BY
                    ' covers every selected header and line column, so identical lines within one
                    ' document collapse into a single row, much like DISTINCT. The outer select
                    ' renames NC to NovaNC. The result has StaraNC, NovaNC, StaraMPC, NovaMPC and
                    ' Zaliha and no NazivTvrtke, which is why this type goes to its own Zapisnik
                    ' layout below.
                    strSQL = "select X.MT, MT.NazivMT, X.IDDok, X.Datum, X.Broj," & _
                        "X.StaraNC, " & _
                        "X.NC as NovaNC , " & _
                        "X.StaraMPC, " & _
                        "X.NovaMPC, " & _
                        "X.Zaliha " & _
                        "from " & _
                        "(select ZapisnikG.MT, ZapisnikG.ID as IDDok, ZapisnikG.datum, ZapisnikG.BrojZapisnika as Broj, " & _
                        "ZapisnikS.NC, " & _
                        "ZapisnikS.StaraNC, " & _
                        "ZapisnikS.StaraMPC, " & _
                        "ZapisnikS.NovaMPC, " & _
                        "ZapisnikS.Zaliha " & _
                        "from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                        "where ZapisnikG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ZapisnikG.Zakljuceno=1 and ZapisnikG.Storno=0 " & stMT & " and ZapisnikG.VrstaSkladista='T' " & _
                        "Group by ZapisnikG.ID,ZapisnikG.MT,ZapisnikG.BrojZapisnika, ZapisnikG.Datum, ZapisnikS.Zaliha,ZapisnikS.NC,ZapisnikS.StaraNC,ZapisnikS.StaraMPC,ZapisnikS.NovaMPC " & _
                        "UNION ALL " & _
                        "select ZapisnikG.MT,ZapisnikG.ID as IDDok,ZapisnikG.datum, ZapisnikG.BrojZapisnika as Broj, " & _
                        "0 as NC, " & _
                        "0 as StaraNC, " & _
                        "0 as StaraMPC, " & _
                        "0 as NovaMPC, " & _
                        "0 as Zaliha from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                        "where ZapisnikG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ZapisnikG.Zakljuceno=1 and ZapisnikG.Storno=1" & stMT & " and ZapisnikG.VrstaSkladista='T'  " & _
                        "Group by ZapisnikG.ID,ZapisnikG.MT,ZapisnikG.BrojZapisnika, ZapisnikG.Datum, ZapisnikS.Zaliha )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan = 1 order by MT, Broj"
                End If
                ' ###############################################################################################
            ElseIf rbTrgovina.Checked = True And cboDobavljac.SelectedValue <> 0 Then
                ' Trade warehouse with a partner chosen. Receipts, returns, invoices and delivery
                ' notes add PartnerID = the selected value to both halves. For transfers the same
                ' value is compared with the other cost-centre column: Otpremno for incoming and
                ' Dopremno for outgoing. There, the combo value is matched against a place code.
                ' Write-offs, production, stocktakes and price-change records get no partner test,
                ' so they return the same rows as without a partner.
                If vrsta Is rbPrimke Then
                    ' Same as the receipts query without a partner, with the PartnerID test at the
                    ' start of both WHERE clauses.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.PartnerID=" & cboDobavljac.SelectedValue & " and PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 " & stMT & " and PrimkeG.VrstaSkladista='T' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.PartnerID=" & cboDobavljac.SelectedValue & " and PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=1 " & stMT & " and PrimkeG.VrstaSkladista='T' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbPovrati Then
                    ' Same as the returns query without a partner, restricted to the chosen
                    ' PartnerID in both halves.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.PartnerID=" & cboDobavljac.SelectedValue & " and PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=0 " & stMT & " and PovratG.VrstaSkladista = 'T' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.PartnerID=" & cboDobavljac.SelectedValue & " and PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=1 " & stMT & " and PovratG.VrstaSkladista = 'T' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbOtpisi Then
                    ' No partner test: write-offs carry no PartnerID in this query, so the rows
                    ' match the no-partner version.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select OtpisG.MT, OtpisG.ID as IDDok, OtpisG.datum, OtpisG.brojOtpisa as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "OtpisG.Napomena as NazivTvrtke from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
                        "where OtpisG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpisG.Zakljuceno=1 and OtpisG.Storno=0 " & stMT & " and OtpisG.VrstaSkladista='T' " & _
                        "Group by OtpisG.ID,OtpisG.MT, OtpisG.BrojOtpisa, Datum, OtpisG.Napomena  " & _
                        "UNION ALL " & _
                        "select OtpisG.MT, OtpisG.ID as IDDok, OtpisG.datum, OtpisG.brojOtpisa as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "OtpisG.Napomena + ' - STORNO' as NazivTvrtke from OtpisG inner join OtpisS on OtpisG.ID=OtpisS.IDGlave " & _
                        "where OtpisG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpisG.Zakljuceno=1 and OtpisG.Storno=1 " & stMT & " and OtpisG.VrstaSkladista='T' " & _
                        "Group by OtpisG.ID,OtpisG.MT,OtpisG.BrojOtpisa, Datum, OtpisG.Napomena  )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklU Then
                    ' Incoming transfers from the place whose code equals the selected value,
                    ' compared with Otpremno in both halves.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Otpremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Otpremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklI Then
                    ' Outgoing transfers to the place whose code equals the selected value,
                    ' compared with Dopremno in both halves.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Dopremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Dopremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='T' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbSastavnice Then
                    ' No partner test here, so the production rows are the same as without a
                    ' partner.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "ProizvodnjaG.Napomena as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0 " & stMT & " And ProizvodnjaG.VrstaSkladista='T' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena  " & _
                        "UNION ALL " & _
                        "select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "ProizvodnjaG.Napomena + ' - STORNO' as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=1 " & stMT & " And ProizvodnjaG.VrstaSkladista='T' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbVPRacuni Then
                    ' The cancelled half names its packaging column IznosAmb, not IznosSAmb. With
                    ' UNION ALL the result column names come from the first half only, so the
                    ' outer x.IznosSAmb still finds the column. The position of the column is what
                    ' has to match, not its name.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke, X.VPC, X.MPC, x.IznosSAmb from " & _
                        "(select VPRGlava.MT,VPRGlava.ID as IDDok,VPRGlava.datum, VPRGlava.broj as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos)) as [uk], " & _
                        "sum(kolicina*(vpc+pdviznos)) as [vpc], " & _
                        "sum(kolicina*mpc) as [mpc], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos))+sum(kolicina*VPRStavke.ambalaza) as IznosSAmb, " & _
                        "Adresar.NazivTvrtke from Adresar right join (VPRGlava inner join VPRStavke on VPRGlava.ID=VPRStavke.ID ) on Adresar.id=VPRGlava.PartnerID inner join Artikli on Artikli.ID = VPRStavke.IDArtikla " & _
                        "where VPRGlava.PartnerID=" & cboDobavljac.SelectedValue & " and VPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " & stMT & " and VPRGlava.VrstaSkladista='T' and Artikli.Vrsta <> 1 " & _
                        "Group by VPRGlava.ID,VPRGlava.MT,VPRGlava.Broj, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select VPRGlava.MT,VPRGlava.ID as IDDok,VPRGlava.datum, VPRGlava.broj as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "0 as vpc, " & _
                        "0 as mpc, " & _
                        "0 as IznosAmb, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (VPRGlava inner join VPRStavke on VPRGlava.ID=VPRStavke.ID ) on Adresar.id=VPRGlava.PartnerID " & _
                        "where VPRGlava.PartnerID=" & cboDobavljac.SelectedValue & " and VPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=1 " & stMT & " and VPRGlava.VrstaSkladista='T' " & _
                        "Group by VPRGlava.ID,VPRGlava.MT,VPRGlava.Broj, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbOtpremnice Then
                    ' Delivery notes for the chosen PartnerID, with MPC fixed at 0 as in the
                    ' no-partner version.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke, X.VPC, X.MPC, x.IznosSAmb from " & _
                        "(select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos)) as [uk], " & _
                        "sum(kolicina*(vpc+pdviznos)) as [vpc], " & _
                        "0 as mpc, " & _
                        "sum(kolicina*(fakturnacijena+pdviznos))+sum(kolicina*OtpremnicaS.ambalaza) as IznosSAmb, " & _
                        "Adresar.NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla " & _
                        "where OtpremnicaG.PartnerID=" & cboDobavljac.SelectedValue & " and OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & stMT & " and OtpremnicaG.VrstaSkladista='T' and Artikli.Vrsta <> 1 " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "0 as vpc, " & _
                        "0 as mpc, " & _
                        "0 as IznosSAmb, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID " & _
                        "where OtpremnicaG.PartnerID=" & cboDobavljac.SelectedValue & " and OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=1 " & stMT & " and OtpremnicaG.VrstaSkladista='T' " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbInventure Then
                    ' Stocktakes have no partner test and are valued on kolicinaprije as above.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, X.Datum, X.Broj, " & _
                        "X.NC, " & _
                        "X.Marza, " & _
                        "X.PDV , " & _
                        "X.Uk, " & _
                        "X.NazivTvrtke " & _
                        "from " & _
                        "(select InventuraG.MT,InventuraG.ID as IDDok,InventuraG.datum, InventuraG.brinventure as Broj, " & _
                        "sum(kolicinaprije*NC) as [NC], " & _
                        "sum(kolicinaprije*MarzaIznos) as [Marza], " & _
                        "sum(kolicinaprije*PDVIznos) as [PDV], " & _
                        "sum(kolicinaprije*mpc) as [uk], " & _
                        "Napomena as NazivTvrtke from (InventuraG inner join InventuraS on InventuraG.ID=InventuraS.ID ) " & _
                        "where InventuraG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and InventuraG.Zakljuceno=1 and InventuraG.Storno=0 " & stMT & " and InventuraG.VrstaSkladista='T' " & _
                        "Group by InventuraG.ID,InventuraG.MT,InventuraG.BrInventure, Datum, Napomena  " & _
                        "UNION ALL " & _
                        "select InventuraG.MT,InventuraG.ID as IDDok,InventuraG.datum, InventuraG.brinventure as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "Napomena + ' - STORNO' as NazivTvrtke from (InventuraG inner join InventuraS on InventuraG.ID=InventuraS.ID ) " & _
                        "where InventuraG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and InventuraG.Zakljuceno=1 and InventuraG.Storno=1 " & stMT & " and InventuraG.VrstaSkladista='T' " & _
                        "Group by InventuraG.ID,InventuraG.MT,InventuraG.Brinventure, Datum, Napomena )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbZapisnik Then
                    ' Price-change records have no partner test; the GROUP BY collapses identical
                    ' lines as above.
                    strSQL = "select X.MT, MT.NazivMT, X.IDDok, X.Datum, X.Broj," & _
                        "X.StaraNC, " & _
                        "X.NC as NovaNC , " & _
                        "X.StaraMPC, " & _
                        "X.NovaMPC, " & _
                        "X.Zaliha " & _
                        "from " & _
                        "(select ZapisnikG.MT, ZapisnikG.ID as IDDok, ZapisnikG.datum, ZapisnikG.BrojZapisnika as Broj, " & _
                        "ZapisnikS.NC, " & _
                        "ZapisnikS.StaraNC, " & _
                        "ZapisnikS.StaraMPC, " & _
                        "ZapisnikS.NovaMPC, " & _
                        "ZapisnikS.Zaliha " & _
                        "from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                        "where ZapisnikG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ZapisnikG.Zakljuceno=1 and ZapisnikG.Storno=0 " & stMT & " and ZapisnikG.VrstaSkladista='T' " & _
                        "Group by ZapisnikG.ID,ZapisnikG.MT,ZapisnikG.BrojZapisnika, ZapisnikG.Datum, ZapisnikS.Zaliha,ZapisnikS.NC,ZapisnikS.StaraNC,ZapisnikS.StaraMPC,ZapisnikS.NovaMPC " & _
                        "UNION ALL " & _
                        "select ZapisnikG.MT,ZapisnikG.ID as IDDok,ZapisnikG.datum, ZapisnikG.BrojZapisnika as Broj, " & _
                        "0 as NC, " & _
                        "0 as StaraNC, " & _
                        "0 as StaraMPC, " & _
                        "0 as NovaMPC, " & _
                        "0 as Zaliha from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika " & _
                        "where ZapisnikG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ZapisnikG.Zakljuceno=1 and ZapisnikG.Storno=1" & stMT & " and ZapisnikG.VrstaSkladista='T'  " & _
                        "Group by ZapisnikG.ID,ZapisnikG.MT,ZapisnikG.BrojZapisnika, ZapisnikG.Datum, ZapisnikS.Zaliha )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan = 1 order by MT, Broj"
                End If
                '################################################################################################
            ElseIf rbKonsignacija.Checked = True And cboDobavljac.SelectedValue = 0 Then
                ' Consignment warehouse ('K') with no partner. Only receipts, returns, both
                ' transfer directions and delivery notes have a query here; other choices leave
                ' strSQL empty.
                If vrsta Is rbPrimke Then
                    ' Consignment receipts: the trade receipts query with VrstaSkladista 'K' in
                    ' both halves.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 " & stMT & " and PrimkeG.VrstaSkladista='K' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=1 " & stMT & " and PrimkeG.VrstaSkladista='K' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbPovrati Then
                    ' Consignment returns: the trade returns query with VrstaSkladista 'K'.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=0 " & stMT & " and PovratG.VrstaSkladista = 'K' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=1 " & stMT & " and PovratG.VrstaSkladista = 'K' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklU Then
                    ' Consignment incoming transfers, filed under Dopremno and named after the
                    ' sending place.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklI Then
                    ' Consignment outgoing transfers, filed under Otpremno and named after the
                    ' receiving place.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbOtpremnice Then
                    ' Consignment delivery notes, keeping the invoice-shaped column list with MPC
                    ' fixed at 0.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke, X.VPC, X.MPC, x.IznosSAmb from " & _
                        "(select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos)) as [uk], " & _
                        "sum(kolicina*(vpc+pdviznos)) as [vpc], " & _
                        "0 as MPC, " & _
                        "sum(kolicina*(fakturnacijena+pdviznos))+sum(kolicina*OtpremnicaS.ambalaza) as IznosSAmb, " & _
                        "Adresar.NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla " & _
                        "where OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & stMT & " and OtpremnicaG.VrstaSkladista='K' and Artikli.Vrsta <> 1 " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as uk, " & _
                        "0 as vpc, " & _
                        "0 as mpc, " & _
                        "0 as IznosSAmb, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID " & _
                        "where OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=1 " & stMT & " and OtpremnicaG.VrstaSkladista='K' " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                End If
                ' ################################################################################################
            ElseIf rbKonsignacija.Checked = True And cboDobavljac.SelectedValue <> 0 Then
                ' Consignment with a partner chosen. Receipts, returns and delivery notes filter
                ' on PartnerID. Transfers compare the selected value with the other place column,
                ' as in the trade block.
                If vrsta Is rbPrimke Then
                    ' Consignment receipts for the chosen PartnerID.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.PartnerID=" & cboDobavljac.SelectedValue & " and PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 " & stMT & " and PrimkeG.VrstaSkladista='K' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PrimkeG.MT,PrimkeG.ID as IDDok,PrimkeG.datum, PrimkeG.brojPrimke as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PrimkeG inner join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave ) on Adresar.id=PrimkeG.PartnerID " & _
                        "where PrimkeG.PartnerID=" & cboDobavljac.SelectedValue & " and PrimkeG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=1 " & stMT & " and PrimkeG.VrstaSkladista='K' " & _
                        "Group by PrimkeG.ID,PrimkeG.MT,PrimkeG.BrojPrimke, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbPovrati Then
                    ' Consignment returns for the chosen PartnerID.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "Adresar.NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.PartnerID=" & cboDobavljac.SelectedValue & " and PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=0 " & stMT & " and PovratG.VrstaSkladista = 'K' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select PovratG.MT, PovratG.ID as IDDok, PovratG.datum, PovratG.brojPovrata as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (PovratG inner join PovratS on PovratG.ID=PovratS.IDGlave ) on Adresar.id=PovratG.PartnerID " & _
                        "where PovratG.PartnerID=" & cboDobavljac.SelectedValue & " and PovratG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PovratG.Zakljuceno=1 and PovratG.Storno=1 " & stMT & " and PovratG.VrstaSkladista = 'K' " & _
                        "Group by PovratG.ID,PovratG.MT, PovratG.BrojPovrata, Datum, NazivTvrtke  )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklU Then
                    ' Consignment incoming transfers whose sending place Otpremno equals the
                    ' selected value.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Otpremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Otpremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklI Then
                    ' Consignment outgoing transfers whose receiving place Dopremno equals the
                    ' selected value.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*mpc)-sum(kolicina*PDVIznos)-sum(kolicina*NC) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*mpc) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Dopremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Dopremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='K' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbOtpremnice Then
                    ' Consignment delivery notes for the chosen PartnerID.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke, X.VPC, X.MPC, x.IznosSAmb from " & _
                        "(select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*(fakturnacijena+pdviznos)) as [uk], " & _
                        "sum(kolicina*(vpc+pdviznos)) as [vpc], " & _
                        "0 as mpc, " & _
                        "sum(kolicina*(fakturnacijena+pdviznos))+sum(kolicina*OtpremnicaS.ambalaza) as IznosSAmb, " & _
                        "Adresar.NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla " & _
                        "where OtpremnicaG.PartnerID=" & cboDobavljac.SelectedValue & " and OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & stMT & " and OtpremnicaG.VrstaSkladista='K' and Artikli.Vrsta <> 1 " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke  " & _
                        "UNION ALL " & _
                        "select OtpremnicaG.MT,OtpremnicaG.ID as IDDok,OtpremnicaG.datum, OtpremnicaG.broj as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "0 as vpc, " & _
                        "0 as mpc, " & _
                        "0 as IznosSAmb, " & _
                        "Adresar.NazivTvrtke + ' - STORNO' as NazivTvrtke from Adresar right join (OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID=OtpremnicaS.ID ) on Adresar.id=OtpremnicaG.PartnerID " & _
                        "where OtpremnicaG.PartnerID=" & cboDobavljac.SelectedValue & " and OtpremnicaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=1 " & stMT & " and OtpremnicaG.VrstaSkladista='K' " & _
                        "Group by OtpremnicaG.ID,OtpremnicaG.MT,OtpremnicaG.Broj, Datum, NazivTvrtke )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                End If
                ' ##############################################################
            ElseIf rbUgostiteljstvo.Checked = True And cboDobavljac.SelectedValue = 0 Then
                ' Catering warehouse ('U') with no partner. Only outgoing transfers, incoming
                ' transfers and production have a query here; other choices leave strSQL empty.
                ' Values use the internal wholesale price. uk is quantity × VPCInterna and Marza
                ' is uk − NC, while PDV is still summed from PDVIznos. Example: 3 × VPCInterna
                ' 20.00 with NC 12.00 gives uk 60, NC 36 and Marza 24.
                If vrsta Is rbMedjusklI Then
                    ' Outgoing catering transfers, filed under Otpremno and named after the
                    ' receiving place in Dopremno.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "(sum(kolicina*VPCInterna)-sum(kolicina*NC)) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*VPCInterna) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklU Then
                    ' Incoming catering transfers (Ulaz=1). The MT column is read from the
                    ' receiving place Dopremno and the name from the sending place in Otpremno,
                    ' the same pairing the trade and consignment versions use.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "(sum(kolicina*VPCInterna)-sum(kolicina*NC)) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*VPCInterna) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbSastavnice Then
                    ' Catering production, valued at VPCInterna with Marza = uk − NC.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "(sum(kolicina*VPCInterna)-sum(kolicina*NC)) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*VPCInterna) as [uk], " & _
                        "ProizvodnjaG.Napomena as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0 " & stMT & " And ProizvodnjaG.VrstaSkladista='U' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena  " & _
                        "UNION ALL " & _
                        "select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "ProizvodnjaG.Napomena + ' - STORNO' as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=1 " & stMT & " And ProizvodnjaG.VrstaSkladista='U' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                End If
                '################################################################
            ElseIf rbUgostiteljstvo.Checked = True And cboDobavljac.SelectedValue <> 0 Then
                ' Catering with a partner chosen. Transfers compare the selected value with a
                ' place column. Production has no partner test and returns the same rows as
                ' without a partner.
                If vrsta Is rbMedjusklI Then
                    ' Outgoing catering transfers for the chosen partner. Marza here is the stored
                    ' per-unit MarzaIznos times quantity, while uk is still quantity × VPCInterna.
                    ' The selected value is compared with Dopremno, the receiving place.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "sum(kolicina*MarzaIznos) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*VPCInterna) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Dopremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Otpremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Dopremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Dopremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=0 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Otpremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbMedjusklU Then
                    ' Incoming catering transfers where Otpremno equals the selected value, filed
                    ' under the receiving place Dopremno and named after Otpremno, as in the trade
                    ' and consignment versions. Marza is VPCInterna − NC here.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "(sum(kolicina*VPCInterna)-sum(kolicina*NC)) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*VPCInterna) as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' )' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 " & stMT & " and MedjusklG.Otpremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena " & _
                        "UNION ALL " & _
                        "select MedjusklG.Dopremno as MT, MedjusklG.ID as IDDok, MedjusklG.datum, MedjusklG.RBMedjuskl as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "MT.NazivMT + ' ( ' + MedjusklG.Napomena + ' ) - STORNO' as NazivTvrtke from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave inner join MT on MedjusklG.Otpremno=MT.MT " & _
                        "where MedjusklG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=1 " & stMT & " and MedjusklG.Otpremno=" & cboDobavljac.SelectedValue & " and MedjusklG.Ulaz=1 and MedjusklG.VrstaSkladista='U' " & _
                        "Group by MedjusklG.ID,MedjusklG.Dopremno,MedjusklG.RBMedjuskl, MT.NazivMT, Datum, MedjusklG.Napomena) x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                ElseIf vrsta Is rbSastavnice Then
                    ' Catering production with no partner test, the same query as without a
                    ' partner.
                    strSQL = "select X.MT,MT.NazivMT, X.IDDok, " & _
                        "X.Datum, X.Broj, X.NC, X.Marza, X.PDV , X.Uk, X.NazivTvrtke " & _
                        "from " & _
                        "(select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "sum(kolicina*NC) as [NC], " & _
                        "(sum(kolicina*VPCInterna)-sum(kolicina*NC)) as [Marza], " & _
                        "sum(kolicina*PDVIznos) as [PDV], " & _
                        "sum(kolicina*VPCInterna) as [uk], " & _
                        "ProizvodnjaG.Napomena as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=0 " & stMT & " And ProizvodnjaG.VrstaSkladista='U' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena  " & _
                        "UNION ALL " & _
                        "select ProizvodnjaG.MT, ProizvodnjaG.ID as IDDok, ProizvodnjaG.datum, ProizvodnjaG.brojProizvodnje as Broj, " & _
                        "0 as NC, " & _
                        "0 as Marza, " & _
                        "0 as PDV, " & _
                        "0 as [uk], " & _
                        "ProizvodnjaG.Napomena + ' - STORNO' as NazivTvrtke from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID=ProizvodnjaS.IDGlave " & _
                        "where ProizvodnjaG.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and ProizvodnjaG.Zakljuceno=1 and ProizvodnjaG.Storno=1 " & stMT & " And ProizvodnjaG.VrstaSkladista='U' " & _
                        "Group by ProizvodnjaG.ID,ProizvodnjaG.MT,ProizvodnjaG.BrojProizvodnje, Datum, ProizvodnjaG.Napomena )x " & _
                        "left join MT on X.MT=MT.MT where MT.Aktivan=1 order by MT, Broj"
                End If
                '#################################################################################################
            End If
            ' This is reached for every combination of warehouse mode and partner. If none of
            ' rbTrgovina, rbKonsignacija or rbUgostiteljstvo is checked, no block runs, and the
            ' empty string set at the start of the Try is returned.
            Return strSQL
        Catch ex As Exception
            ' Any exception inside the Try ends here, including a comparison of
            ' cboDobavljac.SelectedValue with 0 that cannot be evaluated. The exception itself is
            ' dropped, and the empty string is the only sign of the failure that reaches the
            ' caller.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Shows the recapitulation of the chosen document kind, MT, partner and period in the grid, which
    ''' btnIspis then prints.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' No argument is passed, so the query follows the checked kind. When Svi dokumenti is
        ' checked, it is the combined union of every kind that has a query.
        Dim strSQL As String = RekapitulacijaSQL()
        ' The grid is cleared before the test below. A filter choice with no query then leaves an
        ' empty grid rather than the previous result, and btnIspis sees zero rows and opens no
        ' report.
        dgvRekapitulacija.DataSource = Nothing
        ' An empty string means either that no query exists for the current choices or that
        ' building it failed. In both cases SelectResult is not called.
        If strSQL = "" Then Exit Sub
        ' With AutoGenerateColumns off, only the grid's own designed columns are displayed. Extra
        ' result columns such as VPC, MPC and IznosSAmb stay in the bound table, and btnIspis
        ' hands them to the report together with the rest of the DataSource.
        dgvRekapitulacija.AutoGenerateColumns = False
        ' The rows arrive already sorted by the query: by MT and Broj for a single kind, or by MT,
        ' Datum and Broj for the combined query.
        dgvRekapitulacija.DataSource = SelectResult(strSQL, Nothing, True)
    End Sub

    ''' <summary>
    ''' Detailed print. It does not read the grid. It builds and runs the query again from the
    ''' current filters, so it prints even if btnPrikazi was never clicked, and it reflects any
    ''' filter changed since then. The checked radio buttons decide the label and the layout.
    ''' mDrzava decides between the default and _SLO classes and which account captions are used.
    ''' </summary>
    Private Sub btnIspisDetaljni_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnIspisDetaljni.Click
        ' Holds the query result. This one table is attached to whichever layout is chosen, so its
        ' columns must match that layout's fields.
        Dim dtStr As DataTable
        ' csNazivDok is compared with ml_string texts to choose between the generic layout and the
        ' VPC layout. strTrazi is the text printed as VrstaDokumenta.
        Dim strSQL, csNazivDok, strTrazi As String
        ' Typed as the catering layout class. The other three report variables are ReportClass so
        ' they can hold either the default or the _SLO layout.
        Dim rptVPC As rptRekapitulacijaDetaljnoUgo
        Dim rptDetaljno As CrystalDecisions.CrystalReports.Engine.ReportClass
        Dim rptDetaljnoVPC As CrystalDecisions.CrystalReports.Engine.ReportClass
        Dim rptZapisnik As CrystalDecisions.CrystalReports.Engine.ReportClass

        ' The Try covers the whole print, including the cost-centre test that RekapitulacijaSQL
        ' runs before its own Try. Any exception from that test is reported by the Catch at the
        ' end.
        Try
            ' With no argument, the query follows the checked kind, or is the combined union when
            ' Svi dokumenti is checked. An empty string returned here is passed to SelectResult as
            ' it is.
            strSQL = RekapitulacijaSQL()
            ' Runs the statement built above.
            dtStr = SelectResult(strSQL, Nothing, True)
            ' With zero rows the method returns at once. No report object is created, frmCR is not
            ' shown and poruka_radim is not called on this path.
            If dtStr.Rows.Count = 0 Then
                ' Nothing is shown in this case, and the grid filled by btnPrikazi is left
                ' unchanged.
                Exit Sub
            End If
            ' ####### display naziv izvještaja #######
            Try
                ' A failure in this call is swallowed so that the report is still built and shown.
                poruka_radim(False, "", "")
            Catch ex As Exception

            End Try
            ' csNazivDok decides the layout further down, and strTrazi is the text printed as
            ' VrstaDokumenta. Both start empty so that a choice with no label below still holds a
            ' defined string.
            csNazivDok = ""
            ' If none of the kind buttons tested below is checked, for example with Svi dokumenti,
            ' csNazivDok stays empty. An empty string differs from both the VP RAČUNI and
            ' OTPREMNICE texts, so the generic detail layout is chosen, or the catering layout in
            ' catering mode, and the type line prints blank.
            strTrazi = ""
            ' For most document types both mDrzava branches load the same ml_string id. Only
            ' transfers and price-change records switch to different ids when mDrzava is 2.
            If rbPrimke.Checked = True Then
                ' As long as ml_string(5621) differs from the texts of ids 5517 and 5632, receipts
                ' go to the generic detail layout, or to the catering layout when rbUgostiteljstvo
                ' is checked.
                csNazivDok = MLString.ml_string(5621, "PRIMKE")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5621, "PRIMKE")
                Else
                    strTrazi = MLString.ml_string(5621, "PRIMKE")
                End If
            ElseIf rbPovrati.Checked = True Then
                ' Unlike btnIspis, this method has no consignment variant of any label.
                ' Consignment returns, receipts, transfers and delivery notes all print under the
                ' same text as their trade counterparts.
                csNazivDok = MLString.ml_string(5623, "POVRATI DOBAVLJAČU")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5623, "POVRATI DOBAVLJAČU")
                Else
                    strTrazi = MLString.ml_string(5623, "POVRATI DOBAVLJAČU")
                End If
            ElseIf rbMedjusklU.Checked = True Then
                ' Incoming transfers use label id 5636 when mDrzava is 2 and 5625 otherwise, while
                ' csNazivDok always gets 5625.
                csNazivDok = MLString.ml_string(5625, "MEĐUSKLADIŠNI ULAZI")
                ' Only strTrazi reaches the report. csNazivDok serves only in the test that
                ' chooses the layout, so a difference between the two texts does not affect what
                ' is printed as the type.
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5636, "MEDSKLADIŠČNI PRENOSI-VHOD")
                Else
                    strTrazi = MLString.ml_string(5625, "MEĐUSKLADIŠNI ULAZI")
                End If
            ElseIf rbMedjusklI.Checked = True Then
                ' Outgoing transfers use 5637 when mDrzava is 2 and 5638 otherwise; csNazivDok
                ' always gets 5627.
                csNazivDok = MLString.ml_string(5627, "MEĐUSKLADIŠNI IZLAZI")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5637, "MEDSKLADIŠČNI PRENOSI-IZHOD")
                Else
                    strTrazi = MLString.ml_string(5638, "MEĐUSKLADIŠNI IZAZI")
                End If
            ElseIf rbOtpisi.Checked = True Then
                ' Only rbOtpisi is tested in this chain. rbnt_donacije has no branch, so with
                ' donations checked both strings stay empty.
                csNazivDok = MLString.ml_string(5628, "OTPISI")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5628, "OTPISI")
                Else
                    strTrazi = MLString.ml_string(5628, "OTPISI")
                End If
            ElseIf rbSastavnice.Checked = True Then
                ' In catering mode, production is one of only three kinds that have a query, so
                ' this text is then printed on the catering layout.
                csNazivDok = MLString.ml_string(5630, "SASTAVNICE")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5630, "SASTAVNICE")
                Else
                    strTrazi = MLString.ml_string(5630, "SASTAVNICE")
                End If
            ElseIf rbVPRacuni.Checked = True Then
                ' The text stored in csNazivDok here is compared with ml_string(5517) again when
                ' the layout is chosen. Both places must use the same id, or invoices fall through
                ' to the plain summary layout.
                csNazivDok = MLString.ml_string(5517, "VP RAČUNI")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5517, "VP RAČUNI")
                Else
                    strTrazi = MLString.ml_string(5517, "VP RAČUNI")
                End If
            ElseIf rbOtpremnice.Checked = True Then
                ' As with invoices, this text is compared with ml_string(5632) when the layout is
                ' chosen. Changing either id alone sends delivery notes to the wrong layout.
                csNazivDok = MLString.ml_string(5632, "OTPREMNICE")
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5632, "OTPREMNICE")
                Else
                    strTrazi = MLString.ml_string(5632, "OTPREMNICE")
                End If
            ElseIf rbZapisnik.Checked = True Then
                ' The Zapisnik layout below is not given VrstaDokumenta. It receives cboMT.Text as
                ' MT and its own title instead, so strTrazi only matters for the other layouts.
                csNazivDok = MLString.ml_string(5635, "ZAPISNICI O PROMJENI CIJENA")
                ' RekapitulacijaSQL builds a price-change query only in trade mode, because the
                ' consignment and catering blocks have no Zapisnik branch.
                If mDrzava = 2 Then
                    strTrazi = MLString.ml_string(5639, "ZAPISNICI O SPREMEMBI CEN")
                Else
                    strTrazi = MLString.ml_string(5632, "OTPREMNICE")
                End If
            ElseIf rbIzdatnice.Checked = True Then
                ' This text is fixed and not looked up through ml_string. RekapitulacijaSQL has no
                ' branch for rbIzdatnice, and vrste does not list it.
                strTrazi = "IZDATNICE"
            End If
            ' ###########################################
            If Not rbZapisnik.Checked Then
                ' Catering is tested before the document name. Catering queries return only the
                ' basic columns, and this layout captions the value column as VPC Interna.
                If rbUgostiteljstvo.Checked = True Then
                    ' One layout class serves catering for every mDrzava value. Only the
                    ' account-number captions change with mDrzava.
                    rptVPC = New rptRekapitulacijaDetaljnoUgo
                    ' The data table is attached first and the viewer is pointed at the report.
                    ' The parameters are then set on the same report object.
                    rptVPC.SetDataSource(dtStr)
                    frmCR.CrystalReportViewer1.ReportSource = rptVPC
                    ' Every parameter name set here must exist in rptRekapitulacijaDetaljnoUgo. If
                    ' a name is missing from the layout, the call throws and the Catch at the end
                    ' shows the message without opening the viewer.
                    rptVPC.SetParameterValue("NaslovDokumenta", MLString.ml_string(6783, "DETALJNA REKAPITULACIJA DOKUMENATA"))
                    rptVPC.SetParameterValue("mDokumenti", MLString.ml_string(6781, "Dokumenti:"))
                    rptVPC.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                    ' The number caption is mBroj, id 443, in every detailed layout that receives
                    ' captions. btnIspis names the same caption mBrDok and uses id 6782.
                    rptVPC.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
                    rptVPC.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
                    ' The company-name caption uses id 2192 here, while the generic and VPC
                    ' layouts use id 6785.
                    rptVPC.SetParameterValue("mNazivTvrtke", MLString.ml_string(2192, "Naziv tvrtke"))
                    rptVPC.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    ' This caption heads Marza. In the catering queries Marza is VPCInterna minus
                    ' NC, except for outgoing transfers with a partner chosen, where it is the
                    ' stored MarzaIznos times quantity.
                    rptVPC.SetParameterValue("mMarzaIznos", MLString.ml_string(6784, "Marža Iznos"))
                    ' This caption heads the uk column, which every catering query sums as
                    ' quantity times VPCInterna. Example: 2 units at VPCInterna 15.50 show 31.00
                    ' under it.
                    rptVPC.SetParameterValue("mVPCInterna", MLString.ml_string(1035, "VPC Interna"))
                    ' The header values are globals that btnIspis also uses, so both prints show
                    ' the same company block.
                    rptVPC.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptVPC.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptVPC.SetParameterValue("Tel", mTelefon)
                    rptVPC.SetParameterValue("Fax", mFax)
                    rptVPC.SetParameterValue("Ziro", mZiro)
                    ' MB and OIB are separate parameters here, filled from mMB and mOIB. btnIspis
                    ' has only MB, and fills it from mOIB.
                    rptVPC.SetParameterValue("MB", mMB)
                    rptVPC.SetParameterValue("OIB", mOIB)
                    rptVPC.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptVPC.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    ' Only the captions for bank account, registration number and tax number
                    ' follow mDrzava. The values mZiro, mMB and mOIB are the same globals in both
                    ' cases.
                    If mDrzava = 2 Then
                        rptVPC.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                        rptVPC.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                        rptVPC.SetParameterValue("mOIB", MLString.ml_string(4343, "DŠ:"))
                    Else
                        rptVPC.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                        rptVPC.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                        rptVPC.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    End If
                    ' strTrazi is empty for Svi dokumenti and for any kind without a label above,
                    ' so the type line then prints blank.
                    rptVPC.SetParameterValue("VrstaDokumenta", strTrazi)
                    ' The query widens DatumDo to 23:59:59 of that day, but the printed period
                    ' shows the picker's own value.
                    rptVPC.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
                    rptVPC.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
                    ' The footer line holds the application version as major.minor.build (revision
                    ' left out), the computer name, the Windows user name and the current time as
                    ' dd.MM.yyyy HH:mm:ss.
                    rptVPC.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                ElseIf csNazivDok <> MLString.ml_string(5517, "VP RAČUNI") And csNazivDok <> MLString.ml_string(5632, "OTPREMNICE") Then
                    ' Reached for every non-catering type except invoices and delivery notes. The
                    ' test compares csNazivDok with texts fetched again from ml_string. It relies
                    ' on ml_string returning the same text for ids 5517 and 5632 on both calls,
                    ' and on csNazivDok having been filled from exactly those ids above.
                    rptDetaljno = Nothing
                    ' The variable is typed ReportClass so it can hold either the _SLO layout or
                    ' the default one.
                    If mDrzava = 2 Then
                        ' The _SLO class is chosen only when mDrzava is exactly 2. Every other
                        ' value gets the default layout.
                        rptDetaljno = New rptRekapitulacijaDetaljno_SLO
                    Else
                        rptDetaljno = New rptRekapitulacijaDetaljno
                    End If
                    ' Every kind with a query that reaches this branch returns the same ten
                    ' summary columns, and so does the combined Svi dokumenti query, so this one
                    ' layout serves them all.
                    rptDetaljno.SetDataSource(dtStr)
                    frmCR.CrystalReportViewer1.ReportSource = rptDetaljno
                    ' Title id 6783 is shared by the three summary layouts. The price-change
                    ' layout uses id 5635 for its title instead.
                    rptDetaljno.SetParameterValue("NaslovDokumenta", MLString.ml_string(6783, "DETALJNA REKAPITULACIJA DOKUMENATA"))
                    rptDetaljno.SetParameterValue("mDokumenti", MLString.ml_string(6781, "Dokumenti:"))
                    rptDetaljno.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                    rptDetaljno.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
                    rptDetaljno.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
                    ' The column under this caption holds the partner name for receipts and
                    ' returns, Napomena for write-offs, production and stocktakes, and the other
                    ' place's name with Napomena in brackets for transfers.
                    rptDetaljno.SetParameterValue("mNazivTvrtke", MLString.ml_string(6785, "NazivTvrtke"))
                    rptDetaljno.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    ' This layout names the margin caption mMarza, where the catering layout uses
                    ' mMarzaIznos, so each call must use its own layout's name.
                    rptDetaljno.SetParameterValue("mMarza", MLString.ml_string(1034, "Marža"))
                    ' mPDV and mUkupno are set on this layout and the VPC layout. The catering
                    ' layout is given no PDV caption and no total caption.
                    rptDetaljno.SetParameterValue("mPDV", MLString.ml_string(875, "PDV"))
                    rptDetaljno.SetParameterValue("mUkupno", MLString.ml_string(2063, "Ukupno"))
                    rptDetaljno.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDetaljno.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDetaljno.SetParameterValue("Tel", mTelefon)
                    rptDetaljno.SetParameterValue("Fax", mFax)
                    rptDetaljno.SetParameterValue("Ziro", mZiro)
                    rptDetaljno.SetParameterValue("MB", mMB)
                    rptDetaljno.SetParameterValue("OIB", mOIB)
                    rptDetaljno.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDetaljno.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    ' Same caption switch as in the catering layout; the values stay the same.
                    If mDrzava = 2 Then
                        rptDetaljno.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                        rptDetaljno.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                        rptDetaljno.SetParameterValue("mOIB", MLString.ml_string(4343, "DŠ:"))
                    Else
                        rptDetaljno.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                        rptDetaljno.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                        rptDetaljno.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    End If
                    ' strTrazi is printed here, not csNazivDok. The two can differ for transfers,
                    ' where strTrazi is loaded from other ids.
                    rptDetaljno.SetParameterValue("VrstaDokumenta", strTrazi)
                    rptDetaljno.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
                    rptDetaljno.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
                    ' Same footer line as in the catering layout.
                    rptDetaljno.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                ElseIf csNazivDok = MLString.ml_string(5517, "VP RAČUNI") Or csNazivDok = MLString.ml_string(5632, "OTPREMNICE") Then
                    ' Invoices and delivery notes. Only these two queries return VPC, MPC and
                    ' IznosSAmb, which this layout receives.
                    rptDetaljnoVPC = Nothing
                    ' When mDrzava is 2 the _SLO layout only gets the header, caption,
                    ' document-type, period and footer parameters set after this If. The column
                    ' captions and the title are set only on the default layout.
                    If mDrzava = 2 Then
                        ' The _SLO VPC layout gets its data and its viewer binding here, but none
                        ' of the captions set in the Else branch.
                        rptDetaljnoVPC = New rptRekapitulacijaDetaljnoVPC_SLO
                        rptDetaljnoVPC.SetDataSource(dtStr)
                        frmCR.CrystalReportViewer1.ReportSource = rptDetaljnoVPC
                    Else
                        ' The default VPC layout receives thirteen captions before the shared
                        ' header. Four of them exist only for the invoice-shaped amounts.
                        rptDetaljnoVPC = New rptRekapitulacijaDetaljnoVPC
                        rptDetaljnoVPC.SetDataSource(dtStr)
                        frmCR.CrystalReportViewer1.ReportSource = rptDetaljnoVPC
                        rptDetaljnoVPC.SetParameterValue("NaslovDokumenta", MLString.ml_string(6783, "DETALJNA REKAPITULACIJA DOKUMENATA"))
                        rptDetaljnoVPC.SetParameterValue("mDokumenti", MLString.ml_string(6781, "Dokumenti:"))
                        rptDetaljnoVPC.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                        rptDetaljnoVPC.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
                        rptDetaljnoVPC.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
                        rptDetaljnoVPC.SetParameterValue("mNazivTvrtke", MLString.ml_string(6785, "NazivTvrtke"))
                        rptDetaljnoVPC.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                        rptDetaljnoVPC.SetParameterValue("mMarza", MLString.ml_string(1034, "Marža"))
                        rptDetaljnoVPC.SetParameterValue("mPDV", MLString.ml_string(875, "PDV"))
                        ' These four captions belong only to the VPC layout, the only layout that
                        ' receives the VPC, MPC and IznosSAmb columns. For delivery notes every
                        ' query puts a constant 0 in MPC, so anything the layout shows from MPC is
                        ' 0.
                        rptDetaljnoVPC.SetParameterValue("mBruttoVrRobe", MLString.ml_string(6786, "Brutto vrijednost robe"))
                        ' The invoice-only data includes IznosSAmb, which is uk plus quantity
                        ' times packaging. Example: 6 × (fakturnacijena 8.00 + pdviznos 2.00) with
                        ' Ambalaza 0.25 gives uk 60.00 and IznosSAmb 61.50.
                        rptDetaljnoVPC.SetParameterValue("mUkupnoBruttoSambalazom", MLString.ml_string(6787, "Ukupno brutto s ambalažom"))
                        rptDetaljnoVPC.SetParameterValue("mBruttoBezPop", MLString.ml_string(6788, "Brutto bez popusta"))
                        rptDetaljnoVPC.SetParameterValue("mMPRazduzenje", MLString.ml_string(6789, "MP Razduženje"))
                    End If
                    ' Set after the If so that both layout variants receive the same company
                    ' header.
                    rptDetaljnoVPC.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDetaljnoVPC.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDetaljnoVPC.SetParameterValue("Tel", mTelefon)
                    rptDetaljnoVPC.SetParameterValue("Fax", mFax)
                    rptDetaljnoVPC.SetParameterValue("Ziro", mZiro)
                    rptDetaljnoVPC.SetParameterValue("MB", mMB)
                    rptDetaljnoVPC.SetParameterValue("OIB", mOIB)
                    rptDetaljnoVPC.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDetaljnoVPC.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    ' Same caption switch as above.
                    If mDrzava = 2 Then
                        rptDetaljnoVPC.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                        rptDetaljnoVPC.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                        rptDetaljnoVPC.SetParameterValue("mOIB", MLString.ml_string(4343, "DŠ:"))
                    Else
                        rptDetaljnoVPC.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                        rptDetaljnoVPC.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                        rptDetaljnoVPC.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    End If
                    ' Invoices and delivery notes print the 5517 and 5632 texts here. No
                    ' consignment suffix is added, even when consignment mode is checked.
                    rptDetaljnoVPC.SetParameterValue("VrstaDokumenta", strTrazi)
                    rptDetaljnoVPC.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
                    rptDetaljnoVPC.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
                    ' Same footer line as above.
                    rptDetaljnoVPC.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                End If
            Else

                ' Price-change records layout. The variable is ReportClass so it can hold either
                ' variant.
                rptZapisnik = Nothing
                ' The _SLO variant gets no title or column captions here, only the shared
                ' parameters set after this If.
                If mDrzava = 2 Then
                    ' The _SLO price-change layout gets only its data here. The company header,
                    ' the account captions, MT, the period and the footer are set after the If.
                    rptZapisnik = New rptZapisnik2_SLO
                    rptZapisnik.SetDataSource(dtStr)
                Else
                    ' dtStr holds one row per distinct line of each record, with StaraNC, NovaNC,
                    ' StaraMPC, NovaMPC and Zaliha, plus rows of zeros for cancelled records.
                    rptZapisnik = New rptZapisnik2
                    rptZapisnik.SetDataSource(dtStr)
                    ' This is the only detailed layout that is given a cost-centre caption and the
                    ' MT text. The catering, generic and VPC layouts show no cost centre.
                    rptZapisnik.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptZapisnik.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                    rptZapisnik.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
                    rptZapisnik.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
                    rptZapisnik.SetParameterValue("mZaliha", MLString.ml_string(379, "Zaliha"))
                    rptZapisnik.SetParameterValue("mStaraNC", MLString.ml_string(6790, "Stara NC"))
                    rptZapisnik.SetParameterValue("mNovaNC", MLString.ml_string(6791, "Nova NC"))
                    rptZapisnik.SetParameterValue("mStaraMPC", MLString.ml_string(2948, "Stara MPC"))
                    rptZapisnik.SetParameterValue("mNovaMPC", MLString.ml_string(2949, "Nova MPC"))
                    ' The query returns no difference column, so any NC or MPC difference shown
                    ' under these captions has to be worked out in the layout from the old and new
                    ' columns. Example: StaraNC 10.00 and NovaNC 11.50 would give a difference of
                    ' 1.50.
                    rptZapisnik.SetParameterValue("mRazlikaNC", MLString.ml_string(6792, "Razlika NC"))
                    rptZapisnik.SetParameterValue("mRazlikaMPC", MLString.ml_string(6793, "Razlika MPC"))
                    rptZapisnik.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))

                    ' The title reuses id 5635, the same text given to csNazivDok for this type.
                    rptZapisnik.SetParameterValue("NaslovDokumenta", MLString.ml_string(5635, "ZAPISNICI O PROMJENI CIJENA"))
                End If

                ' The viewer is pointed at the report before the shared parameters are set. They
                ' are applied to the same object, so the order does not change what is shown.
                frmCR.CrystalReportViewer1.ReportSource = rptZapisnik
                ' These calls are shared by both price-change classes, so the _SLO layout still
                ' gets the company header even though it received no captions above.
                rptZapisnik.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rptZapisnik.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rptZapisnik.SetParameterValue("Tel", mTelefon)
                rptZapisnik.SetParameterValue("Fax", mFax)
                rptZapisnik.SetParameterValue("Ziro", mZiro)
                rptZapisnik.SetParameterValue("MB", mMB)
                rptZapisnik.SetParameterValue("OIB", mOIB)
                rptZapisnik.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rptZapisnik.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                ' Same caption switch as in the summary layouts.
                If mDrzava = 2 Then
                    rptZapisnik.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                    rptZapisnik.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                    rptZapisnik.SetParameterValue("mOIB", MLString.ml_string(4343, "DŠ:"))
                Else
                    rptZapisnik.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptZapisnik.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    rptZapisnik.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                End If

                ' The cost-centre caption is cboMT's display text, not the numeric value used in
                ' the SQL filter.
                rptZapisnik.SetParameterValue("MT", cboMT.Text)
                rptZapisnik.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
                rptZapisnik.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
                ' Same footer line as the summary layouts.
                rptZapisnik.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            End If

            ' frmCR is shown maximised and non-modal, with its viewer already holding the report
            ' set above. Show returns at once, so this handler ends while the viewer stays open.
            frmCR.WindowState = FormWindowState.Maximized
            ' btnIspis shows the same frmCR with its own report, so the viewer holds whichever
            ' print ran last.
            frmCR.Show()

        Catch ex As Exception
            ' Any failure while building the SQL, running it or filling the report ends here.
            ' poruka_radim is called with True, the error is shown, and the rest of the block,
            ' including showing the viewer, is skipped.
            poruka_radim(True, "", "")
            ' Only ex.Message is shown, with the form's title as the caption. No report window
            ' opens after a failure.
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
