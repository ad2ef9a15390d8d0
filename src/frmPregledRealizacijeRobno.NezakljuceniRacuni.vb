' Builds the goods sales report for the filters chosen on the form and fills four grids: receipts,
' VPR documents, delivery notes and write-offs. NezakljuceniRacuni reads the filter labels as
' comma lists through BrojeviIzPopisa. Each list becomes an SQL condition plus a readable name for
' its label, and the active filters add up to a bit mask that picks one of the prebuilt receipt
' queries. The method then runs the three secondary queries, totals each grid into its numeric
' field and calls PrikaziUkupno for the tab on top. It shares mMjestaTroska and mIDArtikla with
' the rest of the form, and it expects every filter label to hold "0" or a list of integers before
' it is called.
Imports DevExpress.XtraEditors

Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes everything from controls and labels at call time and has no parameters or result.
    ''' Goods mode (rbTrgoArtikli) reports articles from receipt lines. Either ingredient mode
    ''' (rbSastojci or rbSasProizvodni) reports ingredient consumption from normative lines. All
    ''' filter strings are built first and the report queries run only afterwards, so the SQL pieces
    ''' never depend on query results.
    ''' </summary>
    Private Sub NezakljuceniRacuni()
        ' Collects the article type condition. It starts empty, and in goods mode every piece
        ' added to it begins with " or", which the wrapping step further down relies on.
        Dim strWhereVrsta As String = ""
        ' Bit mask of the active filters, built up by the five flags that follow. It stays 0 when
        ' every label holds "0" and no single till is chosen in the combo.
        Dim i As Integer = 0
        ' Holds one query at a time: first the receipt query chosen by i, then the VPR, delivery
        ' note and write-off text in that order. Each query runs before the next one overwrites
        ' it.
        Dim strSql As String = ""
        ' Scratch table for the name lookups inside the filter loops. Each lookup replaces it, and
        ' only its first row is read.
        Dim dtNezaklj As DataTable
        ' Each of the three secondary results is bound to its grid as soon as its query returns.
        Dim dtVPR As DataTable = Nothing
        Dim dtOtpremnica As DataTable = Nothing
        Dim dtOtpis As DataTable = Nothing
        ' All four grids are unbound first. A run that fails part-way then shows nothing, rather
        ' than rows from the previous run, in the grids it did not reach.
        dgvPregledRobno.DataSource = Nothing
        dgvVPR.DataSource = Nothing
        dgvOtpremnica.DataSource = Nothing
        dgvOtpisi.DataSource = Nothing

        Try
            ' Errors from this first poruka_radim call are ignored so they cannot stop the report.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try

            ' i is a bit mask of the active filters: cost centre 1, till 2, operator 4, department
            ' 8, identifier 16, so it runs from 0 to 31 and selects the Select Case branch below.
            ' For example, a cost centre list plus a department list give 1 + 8 = 9. A label
            ' holding "0" means no filter for that dimension.
            Dim mj As Boolean = Not (lblMT.Text = "0")
            ' cboMT_SelectedIndexChanged writes "0" into lblMT for all cost centres, and also when
            ' the group search returns nothing, so both choices leave bit 1 clear.
            If mj Then i += 1
            ' The till bit is set when cboKasa has a positive value or lblKasa holds a list. The
            ' till SQL fragment further down is built from lblKasa, or from the combo when
            ' lblKasa is "0".
            Dim kas As Boolean = ((cboKasa.SelectedValue > 0) And cboKasa.SelectedValue <> Nothing) Or Not (lblKasa.Text = "0")
            ' Example: lblKasa "0" with cboKasa on till 3 makes kas True, so i gains 2. The
            ' combo's -1 and 0 rows are not above zero, so on their own they leave the bit clear.
            If kas Then i += 2
            ' The operator bit depends on lblOper alone. The selection in cboOperater is not read
            ' anywhere in this method.
            Dim ope As Boolean = Not (lblOper.Text = "0")
            If ope Then i += 4
            ' The department bit reads only lblOdjel. The selection in cboOdjeli plays no part
            ' here.
            Dim ode As Boolean = Not (lblOdjel.Text = "0")
            If ode Then i += 8
            Dim ide As Boolean = Not (lblIdent.Text = "0")
            ' With bit 16 set, i is at least 16, so the Select Case lands in the upper half of its
            ' branches.
            If ide Then i += 16

            ' strMTs gathers the readable names of the listed cost centres for lblMTNaziv.
            Dim strMTs As String = ""
            ' Four copies of the same cost centre condition are needed, one per header table,
            ' because each report query names a different header: RacuniG, VPRGlava, OtpremnicaG
            ' and OtpisG.
            Dim strMjestaTroska As String = ""
            Dim strMjestaTroska2 As String = ""
            Dim strMjestaTroska3 As String = ""
            Dim strMjestaTroska4 As String = ""
            Dim str() As String = New String(0) {}
            ' This runs before the Try that wraps the queries. A label that is not a comma list of
            ' integers, or a lookup that finds no row, throws out of this method instead of
            ' reaching the error message box at the end.
            str = BrojeviIzPopisa(lblMT.Text)
            ' A label of "0" still parses to one element, so the explicit "0" test is what turns
            ' the filter off.
            Dim odrediste As Boolean = str.Count > 0 And Not lblMT.Text = "0"
            ' When true, every fragment opens with " and (", so it can follow any earlier
            ' condition in a WHERE clause.
            If odrediste Then
                strMjestaTroska = " and ("
                strMjestaTroska2 = " and ("
                strMjestaTroska3 = " and ("
                strMjestaTroska4 = " and ("
                ' Example: "3,7" builds " and ( RacuniG.MT = 3 or RacuniG.MT = 7 ) ", plus the
                ' same condition with VPRGlava, OtpremnicaG and OtpisG for the other three
                ' queries.
                For j As Integer = 0 To str.Count - 1
                    ' Each str(j) is already a normalized integer string from BrojeviIzPopisa, so
                    ' the term reads like " RacuniG.MT = 12". Its leading space keeps it apart
                    ' from the " and (" or " or" before it.
                    strMjestaTroska = strMjestaTroska + " RacuniG.MT = " + str(j)
                    strMjestaTroska2 = strMjestaTroska2 + " VPRGlava.MT = " + str(j)
                    strMjestaTroska3 = strMjestaTroska3 + " OtpremnicaG.MT = " + str(j)
                    strMjestaTroska4 = strMjestaTroska4 + " OtpisG.MT = " + str(j)
                    ' Each listed cost centre must have an MT row with Aktivan=1; with no row,
                    ' Rows(0) throws. The sales queries that use strMjestaTroska carry no
                    ' MT.Aktivan test, so this lookup is the only active check for a chosen cost
                    ' centre. The VPR, delivery note and write-off queries have no MT.Aktivan test
                    ' at all.
                    dtNezaklj = SelectResult("Select NazivMT from MT where Aktivan=1 and MT=" + str(j), Nothing, True)

                    ' The last element closes the parenthesis, and every earlier one is followed
                    ' by " or". Names go to the label comma-separated without spaces, repeated if
                    ' the number is repeated.
                    If j = str.Count - 1 Then
                        ' The last element closes every fragment with " ) ". The trailing space
                        ' separates it from whatever the query appends next.
                        strMjestaTroska = strMjestaTroska + " ) "
                        strMjestaTroska2 = strMjestaTroska2 + " ) "
                        strMjestaTroska3 = strMjestaTroska3 + " ) "
                        strMjestaTroska4 = strMjestaTroska4 + " ) "
                        ' The last name gets no comma, so a list of two cost centres gives two
                        ' names joined by a single comma.
                        strMTs = strMTs & dtNezaklj.Rows(0).Item("NazivMT")
                    Else
                        ' " or" has no trailing space. The next term begins with a space, so the
                        ' words stay apart.
                        strMjestaTroska = strMjestaTroska + " or"
                        strMjestaTroska2 = strMjestaTroska2 + " or"
                        strMjestaTroska3 = strMjestaTroska3 + " or"
                        strMjestaTroska4 = strMjestaTroska4 + " or"
                        strMTs = strMTs & dtNezaklj.Rows(0).Item("NazivMT") & ","
                    End If

                Next
            Else
                ' With no cost centre list, all four fragments are empty and add nothing. The
                ' receipt cases with bit 1 clear then apply their own MT.Aktivan condition
                ' instead.
                strMjestaTroska = ""
                strMjestaTroska2 = ""
                strMjestaTroska3 = ""
                strMjestaTroska4 = ""
                ' The label then shows the translated 'all cost centres' text instead of a list of
                ' names.
                strMTs = MLString.ml_string(2458, "SVA MJESTA TROŠKA")
            End If

            ' Replaces whatever cboMT_SelectedIndexChanged wrote into lblMTNaziv with the names
            ' looked up from the label's list.
            lblMTNaziv.Text = strMTs
            ' mMjestaTroska keeps the RacuniG form of the cost centre filter in a form field. The
            ' local copies feed the queries below.
            mMjestaTroska = strMjestaTroska
            ' strOperatori holds the SQL condition, and strOperatori2 holds the names shown in
            ' lblOperNaziv.
            Dim strOperatori2 As String = ""
            Dim strOperatori As String = ""
            Dim str5() As String = New String(0) {}
            ' A malformed operator label throws here, before any report query runs, just like the
            ' cost centre label.
            str5 = BrojeviIzPopisa(lblOper.Text)
            Dim operateri As Boolean = str5.Count > 0 And Not lblOper.Text = "0"
            If operateri Then
                ' Only a RacuniG condition is built, so the VPR, delivery note and write-off
                ' queries never receive the operator filter.
                strOperatori = " and ("
                For j As Integer = 0 To str5.Count - 1
                    ' The condition names RacuniG.Operater, the operator stored on the receipt
                    ' header, so every line of a matching receipt counts.
                    strOperatori = strOperatori + " RacuniG.Operater = " + str5(j)
                    ' Every listed operator ID must exist in Operateri; an ID with no row makes
                    ' Rows(0) throw.
                    dtNezaklj = SelectResult("Select ImeOperatera from Operateri where ID=" + str5(j), Nothing, True)

                    ' Same closing scheme as the cost centre loop: " ) " after the last ID, " or"
                    ' between IDs, and names joined with commas.
                    If j = str5.Count - 1 Then
                        strOperatori = strOperatori + " ) "
                        strOperatori2 = strOperatori2 & dtNezaklj.Rows(0).Item("ImeOperatera")
                    Else
                        strOperatori = strOperatori + " or"
                        strOperatori2 = strOperatori2 & dtNezaklj.Rows(0).Item("ImeOperatera") & ","
                    End If
                Next
            Else
                ' No operator list gives no condition, and the label gets the translated 'all
                ' operators' text.
                strOperatori = ""
                strOperatori2 = MLString.ml_string(5172, "SVI DJELATNICI - OPERATORI")
            End If

            ' lblOperNaziv shows either the looked-up operator names or that text.
            lblOperNaziv.Text = strOperatori2
            ' The naming is reversed from the operator pair. Here strOdjeli holds the names for
            ' lblOdjelNaziv, and strOdjeli2 holds the SQL condition.
            Dim strOdjeli As String = ""
            Dim strOdjeli2 As String = ""
            Dim str4() As String = New String(0) {}
            ' Example: "2,5" parses to {"2","5"} and builds " and ( Artikli.Odjel = 2 or
            ' Artikli.Odjel = 5 ) ".
            str4 = BrojeviIzPopisa(lblOdjel.Text)
            Dim odjeli As Boolean = str4.Count > 0 And Not lblOdjel.Text = "0"
            If odjeli Then
                strOdjeli2 = " and ("
                For j As Integer = 0 To str4.Count - 1
                    ' The department condition is on Artikli, which every query joins, so one
                    ' string serves sales, VPR, delivery notes and write-offs.
                    strOdjeli2 = strOdjeli2 + " Artikli.Odjel = " + str4(j)
                    ' Every listed department ID needs an Odjeli row, or Rows(0) throws.
                    dtNezaklj = SelectResult("Select Naziv from Odjeli where ID=" + str4(j), Nothing, True)

                    ' Same closing scheme: " ) " after the last department, " or" between them,
                    ' and names joined with commas.
                    If j = str4.Count - 1 Then
                        strOdjeli2 = strOdjeli2 + " ) "
                        strOdjeli = strOdjeli & dtNezaklj.Rows(0).Item("Naziv")
                    Else
                        strOdjeli2 = strOdjeli2 + " or"
                        strOdjeli = strOdjeli & dtNezaklj.Rows(0).Item("Naziv") & ","
                    End If
                Next
            Else
                ' No department list gives no condition, and the label gets the translated 'all
                ' departments' text.
                strOdjeli2 = ""
                strOdjeli = MLString.ml_string(3616, "SVI ODJELI - GRUPE PROIZVODA")
            End If

            ' lblOdjelNaziv shows either the looked-up department names or that text.
            lblOdjelNaziv.Text = strOdjeli

            ' As with operators, strNaziviKasa is the SQL condition and strNaziviKasa2 the names
            ' for lblBrivovikNaziv.
            Dim strNaziviKasa2 As String = ""
            Dim strNaziviKasa As String = ""
            Dim str3() As String = New String(0) {}
            ' lblKasa takes priority over the combo. A list here is used even when cboKasa also
            ' points at a single till.
            str3 = BrojeviIzPopisa(lblKasa.Text)
            Dim naplte As Boolean = str3.Count > 0 And Not lblKasa.Text = "0"
            If naplte Then
                strNaziviKasa = " and ("
                For j As Integer = 0 To str3.Count - 1
                    ' Till filtering exists only for receipts; the other three queries do not use
                    ' strNaziviKasa.
                    strNaziviKasa = strNaziviKasa + " RacuniG.Kasa = " + str3(j)
                    ' Every listed till number needs a Brivovik row with that BrBrivovik, or Rows(0)
                    ' throws.
                    dtNezaklj = SelectResult("Select NazivBrivovik from Brivovik where BrBrivovik=" + str3(j), Nothing, True)

                    ' Same closing scheme as the other lists: " ) " after the last till and " or"
                    ' between tills.
                    If j = str3.Count - 1 Then
                        strNaziviKasa = strNaziviKasa + " ) "
                        strNaziviKasa2 = strNaziviKasa2 & dtNezaklj.Rows(0).Item("NazivBrivovik")
                    Else
                        strNaziviKasa = strNaziviKasa + " or"
                        strNaziviKasa2 = strNaziviKasa2 & dtNezaklj.Rows(0).Item("NazivBrivovik") & ","
                    End If
                Next
            ElseIf kas Then
                ' Only one till comes from the combo, and CLng makes it a whole number before it
                ' enters the SQL text. Example: till 3 gives " and ( RacuniG.Kasa = 3 ) ", and the
                ' label shows the combo's display text.
                strNaziviKasa = " and ( RacuniG.Kasa = " & CLng(cboKasa.SelectedValue) & " ) "
                strNaziviKasa2 = cboKasa.Text
            Else
                ' Neither source gives a till, so there is no condition and the label shows the
                ' translated 'all tills' text.
                strNaziviKasa = ""
                strNaziviKasa2 = MLString.ml_string(5173, "SVA NAPLATNA MJESTA - BRIVOVIK")
            End If

            ' lblBrivovikNaziv shows the list names, the single combo entry or the 'all' text,
            ' depending on which branch ran.
            lblBrivovikNaziv.Text = strNaziviKasa2

            ' strIden2 collects only identifier group names for lblIdentNaziv.
            Dim strIden2 As String = ""
            Dim str6() As String = New String(0) {}
            str6 = BrojeviIzPopisa(lblIdent.Text)
            Dim identi As Boolean = str6.Count > 0 And Not lblIdent.Text = "0"
            ' Only the names come from lblIdent; no SQL fragment is built from this list. The
            ' identifier cases match the single value of cboIdentifikatori against Iden1 to Iden5.
            If identi Then
                ' Each group in the list is looked up by IDGrupe only to get its name.
                For j As Integer = 0 To str6.Count - 1
                    ' Every listed group needs an IdentifikatoriGrupe row, or Rows(0) throws.
                    dtNezaklj = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=" + str6(j), Nothing, True)

                    If j = str6.Count - 1 Then
                        strIden2 = strIden2 & dtNezaklj.Rows(0).Item("NazivGrupe")
                    Else
                        strIden2 = strIden2 & dtNezaklj.Rows(0).Item("NazivGrupe") & ","
                    End If
                Next
            Else
                ' No identifier list, so the label gets the translated 'all identifiers' text.
                strIden2 = MLString.ml_string(5174, "SVI IDENTIFIKATORI")
            End If

            ' lblIdentNaziv shows the group names or that text.
            lblIdentNaziv.Text = strIden2

            'vrijedi za sve
            Dim strIDir As String = ""
            ' Article filters for the three secondary queries: strIDir for VPR lines, strIDirI for
            ' delivery note lines and strIDirO for write-off lines. mIDArtikla does the same job
            ' for receipts.
            Dim strIDirI As String = ""
            Dim strIDirO As String = ""
            ' mIDArtikla is a form field and is reset here. If no mode button is checked, it stays
            ' empty instead of carrying the last run's article filter.
            mIDArtikla = ""
            Dim str2() As String = New String(0) {}
            ' In goods mode the lblPLU list is matched against article IDs in every line table.
            If rbTrgoArtikli.Checked = True Then
                str2 = BrojeviIzPopisa(lblPLU.Text)
                ' As with the other labels, "0" in lblPLU means no article filter.
                Dim artikl As Boolean = str2.Count > 0 And Not lblPLU.Text = "0"
                If artikl Then
                    ' Each of the four queries reads a different line table, so the same ID list
                    ' is written once per table name.
                    mIDArtikla = " and ("
                    strIDir = " and ("
                    strIDirI = " and ("
                    strIDirO = " and ("
                    ' Example: lblPLU "10,11" gives mIDArtikla " and ( RacuniS.IDArtikla = 10 or
                    ' RacuniS.IDArtikla = 11 ) ", with the same pattern on VPRStavke, OtpremnicaS
                    ' and OtpisS.
                    For j As Integer = 0 To str2.Count - 1
                        mIDArtikla = mIDArtikla + " RacuniS.IDArtikla = " + str2(j)
                        strIDir = strIDir + " VPRStavke.IDArtikla = " + str2(j)
                        strIDirI = strIDirI + " OtpremnicaS.IDArtikla = " + str2(j)
                        strIDirO = strIDirO + " OtpisS.IDArtikla = " + str2(j)

                        If j = str2.Count - 1 Then
                            mIDArtikla = mIDArtikla + " ) "
                            strIDir = strIDir + " ) "
                            strIDirI = strIDirI + " ) "
                            strIDirO = strIDirO + " ) "
                        Else
                            mIDArtikla = mIDArtikla + " or"
                            strIDir = strIDir + " or"
                            strIDirI = strIDirI + " or"
                            strIDirO = strIDirO + " or"
                        End If
                    Next
                Else
                    ' No article list, so all four article filters are empty.
                    mIDArtikla = ""
                    strIDir = ""
                    strIDirI = ""
                    strIDirO = ""
                End If
            Else
                ' With none of the three mode buttons checked, all four ID filters stay empty.
                If rbSastojci.Checked = True Or rbSasProizvodni.Checked = True Then
                    ' Both ingredient modes read the same lblPLU list, here taken as ingredient
                    ' IDs.
                    str2 = BrojeviIzPopisa(lblPLU.Text)
                    Dim sastojak As Boolean = str2.Count > 0 And Not lblPLU.Text = "0"
                    If sastojak Then
                        mIDArtikla = " and ("
                        strIDir = " and ("
                        strIDirI = " and ("
                        strIDirO = " and ("
                        For j As Integer = 0 To str2.Count - 1
                            ' In ingredient mode the sales, VPR and delivery note filters target
                            ' the normative tables by IDSastojka.
                            mIDArtikla = mIDArtikla + " RacuniN.IDSastojka = " + str2(j)
                            strIDir = strIDir + " VPRNorm.IDSastojka = " + str2(j)
                            strIDirI = strIDirI + " OtpremnicaN.IDSastojka = " + str2(j)
                            ' The write-off query reads OtpisS in both modes, so its filter names
                            ' OtpisS.IDArtikla here too, while the other three switch to their
                            ' normative tables.
                            strIDirO = strIDirO + " OtpisS.IDArtikla = " + str2(j)

                            ' Same closing scheme: " ) " after the last ID and " or" between IDs.
                            If j = str2.Count - 1 Then
                                mIDArtikla = mIDArtikla + " ) "
                                strIDir = strIDir + " ) "
                                strIDirI = strIDirI + " ) "
                                strIDirO = strIDirO + " ) "
                            Else
                                mIDArtikla = mIDArtikla + " or"
                                strIDir = strIDir + " or"
                                strIDirI = strIDirI + " or"
                                strIDirO = strIDirO + " or"
                            End If
                        Next
                    Else
                        ' No ingredient list, so all four filters are empty.
                        mIDArtikla = ""
                        strIDir = ""
                        strIDirI = ""
                        strIDirO = ""
                    End If
                End If
            End If

            ' Type conditions for the article master. strWhereVrstaArt goes to the VPR and
            ' delivery note queries, and strWhereVisakN goes to the write-off query. In goods mode
            ' both stay empty when no type box is checked.
            Dim strWhereVrstaArt As String = ""
            Dim strWhereVisakN As String = ""
            ' With no type box checked, strWhereVrsta stays empty. This means no type restriction
            ' at all, not an empty result.
            If rbTrgoArtikli.Checked = True Then
                ' Each checked box appends its own OR term, and the order of the boxes only
                ' changes the order of the text. Example: Menu and Usluga give " or RacuniS.Vrsta
                ' = 4  or RacuniS.Vrsta = 1 ".
                If chkProdajni.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 0 "
                End If
                If chkMenu.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 4 "
                End If
                If chkTrgovacki.Checked = True Then
                    ' chkTrgovacki covers two codes, 9 and 96.
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 9 or RacuniS.Vrsta = 96 "
                End If
                If chkUsluga.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 1 "
                End If
                If chkTrosak.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 5 "
                End If
                If chkProizvodni.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 3 "
                End If
                If chkAmbALFE.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 99 "
                End If

                If chkAmbPET.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 97 "
                End If

                If chkAmbSTAKLO.Checked = True Then
                    strWhereVrsta = strWhereVrsta + " or RacuniS.Vrsta = 98 "
                End If

                ' Wrapping happens only when at least one box added a term.
                If Not strWhereVrsta = "" Then
                    strWhereVrsta = "(" + strWhereVrsta + ")"
                    ' Every appended piece starts with " or", so after wrapping the string always
                    ' begins "( or". Example: Prodajni and Usluga give "( or RacuniS.Vrsta = 0  or
                    ' RacuniS.Vrsta = 1 )", which becomes "and ( RacuniS.Vrsta = 0  or
                    ' RacuniS.Vrsta = 1 )". Replace changes every "( or", and the inner pieces
                    ' contain no "(", so only the opening one matches. The result starts with
                    ' "and" without a leading space, so the queries must place a space before it.
                    If Mid(strWhereVrsta, 1, 4) = "( or" Then
                        strWhereVrsta = Replace(strWhereVrsta, "( or", "and (")
                    End If

                    ' VPR, delivery note and write-off queries have no RacuniS, so the same type
                    ' list is applied to the article master instead. There the type comes from
                    ' Artikli.Vrsta, while on receipts it is the type stored on the receipt line.
                    strWhereVrstaArt = Replace(strWhereVrsta, "RacuniS", "Artikli")
                    ' In goods mode strWhereVisakN gets the same text as strWhereVrstaArt, since
                    ' both come from the same Replace on the same input.
                    strWhereVisakN = Replace(strWhereVrsta, "RacuniS", "Artikli")
                End If
            Else
                ' Ingredient modes ignore the type boxes. The restriction depends only on which
                ' mode button is on.
                If rbSastojci.Checked Then
                    ' rbSastojci keeps Artikli.Vrsta 2 and rbSasProizvodni keeps 3. The same
                    ' condition, with its own leading space, goes to all four queries.
                    strWhereVrsta = strWhereVrsta + " and ( Artikli.Vrsta = 2 )"
                    strWhereVrstaArt = strWhereVrsta
                    strWhereVisakN = strWhereVrsta
                ElseIf rbSasProizvodni.Checked Then
                    strWhereVrsta = strWhereVrsta + " and ( Artikli.Vrsta = 3 )"
                    strWhereVrstaArt = strWhereVrsta
                    strWhereVisakN = strWhereVrsta
                End If
            End If


            ' strJoinRep stays empty unless rbBezRep is on, so with rbSaRep the receipts are not
            ' limited by payment type.
            Dim strJoinRep As String = ""
            Dim strVPnaGotovom As String = ""
            If rbBezRep.Checked = True Then
                ' Added only for rbBezRep. Each receipt is kept once if it has at least one
                ' RacuniP row whose VrstePlacanja.Vrsta is not 2. A receipt with no such row
                ' drops out of the inner join. Only the goods-mode sales queries use these two
                ' strings.
                strJoinRep = "INNER JOIN (SELECT RacuniP.ID FROM RacuniP INNER JOIN VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID WHERE VrstePlacanja.Vrsta <> 2 GROUP BY RacuniP.ID) RacuniPRep on RacuniG.ID=RacuniPRep.ID "
                strVPnaGotovom = ""
            End If

            ' Three sort clauses: strOrderBy for the receipt query, strOrderBy2 for VPR and
            ' delivery notes, and strOrderByIzlazni for write-offs. Each begins with a space so it
            ' can follow the GROUP BY list directly.
            Dim strOrderBy As String = ""
            Dim strOrderBy2 As String = ""
            Dim strOrderByIzlazni As String = ""
            If rbTrgoArtikli.Checked = True Then
                If rbSortNaziv.Checked = True Then
                    ' In goods mode the sales grid sorts by the name stored on the receipt line,
                    ' and the other three by the article master name.
                    strOrderBy = " ORDER BY RacuniS.NazivArtikla"
                    strOrderBy2 = " ORDER BY Artikli.Naziv"
                    strOrderByIzlazni = " ORDER BY Artikli.Naziv"
                Else
                    ' The department sort orders by the department number stored on the article,
                    ' not by the department name.
                    strOrderBy = " ORDER BY Artikli.Odjel"
                    strOrderBy2 = " ORDER BY Artikli.Odjel"
                    strOrderByIzlazni = " ORDER BY Artikli.Odjel"
                End If
            Else
                If rbSastojci.Checked = True Or rbSasProizvodni.Checked Then
                    If rbSortNaziv.Checked = True Then
                        strOrderBy = " ORDER BY Artikli.Naziv"
                        strOrderBy2 = " ORDER BY Artikli.Naziv"
                        strOrderByIzlazni = " ORDER BY Artikli.Naziv"
                    Else
                        strOrderBy = " ORDER BY Artikli.Odjel"
                        ' In ingredient mode the department sort applies only to the sales grid;
                        ' VPR, delivery notes and write-offs stay sorted by name.
                        strOrderBy2 = " ORDER BY Artikli.Naziv"
                        strOrderByIzlazni = " ORDER BY Artikli.Naziv"
                    End If
                End If
            End If

            ' Food and drink filter, built from the two boxes and applied through Artikli.Hrana in
            ' every query.
            Dim strHranaPIce As String = ""
            ' Both boxes checked, or neither, mean no food or drink filter. With neither checked,
            ' every branch is skipped and the empty string stays.
            If chkHrana.Checked = True And chkPice.Checked = True Then
                strHranaPIce = ""
            ElseIf chkHrana.Checked = True And chkPice.Checked = False Then
                ' With only the food box checked the filter is Artikli.Hrana = 1. With only the
                ' drink box checked the next branch gives 0.
                strHranaPIce = " and Artikli.Hrana = 1 "
            ElseIf chkHrana.Checked = False And chkPice.Checked = True Then
                strHranaPIce = " and Artikli.Hrana = 0 "
            End If

            Dim strWhere0 As String = ""
            ' The condition names RacuniG, so only the receipt queries use strWhere0.
            If chkPDV2.Checked = True Then
                strWhere0 = " and RacuniG.PDV2Dostava = 1 "
            End If

            ' Tax joins, one per query, spliced straight into each FROM clause.
            Dim strPoreziJoinProdaja As String = ""
            Dim strPoreziJoinVPR As String = ""
            Dim strPoreziJoinOtp As String = ""
            Dim strPoreziJoinOtpis As String = ""
            ' The load handler shows the tax combo only when mSUSPDV is nonzero, so the tax filter
            ' and its combo appear together.
            If mSUSPDV <> 0 Then
                ' When mSUSPDV is nonzero, sales lines are limited by tax rate through
                ' RacuniPorezi. The subquery is grouped by id and BrStavke so each receipt line
                ' matches at most one Porezi row. Joining RacuniPorezi directly would repeat a
                ' line once per matching tax row and multiply every sum. A selected value of -1
                ' makes "-1=-1" true, so every VrstaPoreza=0 row qualifies, and only lines with no
                ' such row drop out of the inner join.
                strPoreziJoinProdaja = " INNER JOIN (Select id,BrStavke from RacuniPorezi where VrstaPoreza=0 and (PorezID=" & cboPDV.SelectedValue & " or -1=" & cboPDV.SelectedValue & ") GROUP BY id,BrStavke) Porezi on RacuniS.ID=Porezi.ID and RacuniS.BrStavke=Porezi.BrStavke "
                ' The filtered lines are aliased back to VPRStavke, so the select list, the
                ' article join and strIDir keep naming VPRStavke whichever branch built the join.
                strPoreziJoinVPR = " INNER JOIN (select * from VPRStavke where (PDVID=" & cboPDV.SelectedValue & " or -1=" & cboPDV.SelectedValue & ")) VPRStavke ON VPRGlava.ID = VPRStavke.ID "
                ' Same aliasing as for VPR: the filtered delivery note lines keep the name
                ' OtpremnicaS, so the rest of that query is unchanged.
                strPoreziJoinOtp = " INNER JOIN (Select * from OtpremnicaS where (PDVID=" & cboPDV.SelectedValue & " or -1=" & cboPDV.SelectedValue & ")) OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID "
                ' Write-off lines join their header on IDGlave, not ID as the other line tables
                ' do.
                strPoreziJoinOtpis = " INNER JOIN ( select * from OtpisS where (PDVID=" & cboPDV.SelectedValue & " or -1=" & cboPDV.SelectedValue & ")) OtpisS ON OtpisG.ID = OtpisS.IDGlave "
            Else
                ' Without the tax option the receipt query joins no tax rows, so every receipt
                ' line in range qualifies.
                strPoreziJoinProdaja = ""
                ' Without the tax option the sales query gets no tax join, but the other three
                ' still need a plain line join because their FROM clause names only the header
                ' table.
                strPoreziJoinVPR = " INNER JOIN VPRStavke ON VPRGlava.ID = VPRStavke.ID "
                ' Plain joins on ID. They use the same header-to-line keys as the tax variants
                ' above.
                strPoreziJoinOtp = " INNER JOIN OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID "
                strPoreziJoinOtpis = " INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave "
            End If


            ' From here on, an exception in any query or total goes to the message box at the end.
            Try

                ' Dates go into the SQL as text from Format with "yyyy-MM-dd HH:mm:ss". In that
                ' .NET pattern ":" is the current culture's time separator, and fractions of a
                ' second are dropped. BETWEEN includes both ends, and a start later than the end
                ' returns no rows.
                If rbTrgoArtikli.Checked = True Then
                    ' Each case appends exactly the fragments whose bits are set in i. The
                    ' fragments are ANDed, so their order inside WHERE does not matter. Cases with
                    ' bit 1 clear join MT and require MT.Aktivan = 1, so receipts from inactive
                    ' cost centres drop out. Cases with bit 1 set filter on the listed cost
                    ' centres instead.
                    Select Case i
                        ' Case 0 has no list filter. Only the date range, article list, type, food
                        ' and PDV2 conditions apply, plus the MT.Aktivan check.
                        Case 0

                            ' Sales value per row: gross is sum(Kolicina*MPC), the line discount
                            ' is sum(Kolicina*MPC*RacuniS.Popust/100), and the receipt discount
                            ' RacuniG.Popust is then taken off what remains. Example: 2 pieces at
                            ' 10.00 with a 10% line discount on a receipt with 5% off give gross
                            ' 20.00, line discount 2.00, 18.00 left, receipt discount 0.90, MPC
                            ' 17.10 and PopustUk 20.00 - 17.10 = 2.90. RacuniG.Popust sits in the
                            ' GROUP BY because it is applied after summing. As a result, one
                            ' article shows as one row per distinct receipt discount percentage.
                            ' ProsNabava is a weighted average: 3 at NC 4.00 and 1 at 6.00 give
                            ' 18.00 / 4 = 4.50. nullif turns a zero quantity total, such as a sale
                            ' cancelled by an equal return, into NULL instead of a division error.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                                    "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                                    "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                                    "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                                    "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                                    "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on RacuniG.MT=MT.MT " + strPoreziJoinProdaja +
                                    "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strHranaPIce + " and MT.Aktivan = 1 " + strWhere0 +
                                    "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' Fragments appear in a different order in different cases. They are all
                        ' ANDed, so only the set of fragments added matters.
                        Case 1

                            ' Bit 1: cost centre list only. No MT join.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                         "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                         "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                         "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                         "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                         "FROM RacuniG  INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                         "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strMjestaTroska + " " + strWhereVrsta + " " + strHranaPIce + strWhere0 +
                         "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla,Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        Case 2


                        ' strNaziviKasa tests RacuniG.Kasa, the till stored on the receipt header.
                        Case 3

                            ' 3 = 1 + 2: cost centres and tills.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strMjestaTroska + " " + strNaziviKasa + " " + strWhereVrsta + " " + strHranaPIce + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' strOperatori is ANDed with MT.Aktivan here, so receipts an operator
                        ' issued in an inactive cost centre drop out.
                        Case 4

                            ' Bit 4: operators only, limited to active cost centres through the MT
                            ' join.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG  INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on RacuniG.MT=MT.MT " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strOperatori + " " + strWhereVrsta + " " + strHranaPIce + " and MT.Aktivan = 1 " + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla,Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' With strMjestaTroska present no MT join is made, and the chosen list
                        ' alone decides the cost centres.
                        Case 5

                            ' 5 = 1 + 4: cost centres and operators.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strMjestaTroska + " " + strOperatori + " " + strWhereVrsta + " " + strHranaPIce + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        Case 6


                        ' Each fragment carries its own leading space or is empty, so the
                        ' fragments can be concatenated in any order without running words
                        ' together.
                        Case 7

                            ' 7 = 1 + 2 + 4: cost centres, tills and operators.
                            strSql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strMjestaTroska + " " + strNaziviKasa + " " + strOperatori + " " + strWhereVrsta + " " + strHranaPIce + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' strOdjeli2 tests Artikli.Odjel from the article master, so the
                        ' department is the article's current one and not a value kept on the
                        ' receipt line.
                        Case 8

                            ' Bit 8: departments only, active cost centres.
                            strSql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on RacuniG.MT=MT.MT " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strOdjeli2 + " " + strHranaPIce + " and MT.Aktivan=1 " + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' Cost centre and department fragments are both ANDed, so a line must
                        ' match one listed cost centre and one listed department.
                        Case 9

                            ' 9 = 1 + 8: cost centres and departments.
                            strSql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strMjestaTroska + " " + strOdjeli2 + " " + strHranaPIce + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        Case 10

                        Case 11

                            ' 11 = 1 + 2 + 8: cost centres, tills and departments.
                            strSql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                       "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                       "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                       "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                       "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                       "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                       "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strMjestaTroska + " " + strNaziviKasa + " " + strOdjeli2 + " " + strHranaPIce + strWhere0 +
                       " Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' The MT join stays because bit 1 is clear, and it carries the active cost
                        ' centre condition.
                        Case 12

                            ' 12 = 4 + 8: operators and departments, active cost centres.
                            strSql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID INNER JOIN MT on RacuniG.MT=MT.MT " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strOdjeli2 + " " + strOperatori + " " + strHranaPIce + " and MT.Aktivan = 1 " + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        ' Same three fragments as 1 + 4 + 8, with no MT join because the cost
                        ' centre list is present.
                        Case 13

                            ' 13 = 1 + 4 + 8: departments, operators and cost centres.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strOdjeli2 + " " + strOperatori + " " + strMjestaTroska + " " + strHranaPIce + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy

                        Case 14


                        ' strNaziviKasa comes after strHranaPIce here. Its position makes no
                        ' difference to the result.
                        Case 15

                            ' 15 = 1 + 2 + 4 + 8: every list filter except identifiers.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strOdjeli2 + " " + strOperatori + " " + strMjestaTroska + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhere0 +
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" + strOrderBy


                        ' strWhereVrsta follows mIDArtikla with no space added. The date part ends
                        ' in a space, and mIDArtikla is empty or ends in a space, so the type
                        ' condition that starts with "and (" stays separated.
                        Case 16

                            ' Bit 16: an article passes if any of its five identifier slots equals
                            ' the chosen group. For example, an article with Iden3 = 5 appears
                            ' when 5 is selected. Active cost centres only.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + "INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID " + "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + "INNER JOIN MT on RacuniG.MT=MT.MT " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + strVPnaGotovom + strWhereVrsta + " " + strHranaPIce + " and MT.Aktivan = 1 " + strWhere0 +
                        "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" & strOrderBy

                        ' cboIdentifikatori.SelectedValue goes into the text as it stands, once
                        ' for each of the five slots.
                        Case 17

                            ' 17 = 16 + 1: identifier and cost centres.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                       "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                       "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                       "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                       "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                       "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " " + "INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID " + "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                       "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strMjestaTroska + " " + strHranaPIce + strWhere0 +
                       "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                       "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla,Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" & strOrderBy

                        Case 18


                        ' Identifier, cost centre and till conditions are all ANDed, with no MT
                        ' join since the cost centre list is present.
                        Case 19

                            ' 19 = 16 + 1 + 2: identifier, cost centres and tills.
                            strSql = "SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " " + "INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID " + "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strHranaPIce + strMjestaTroska + " " + strNaziviKasa + " " + strWhere0 +
                        "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" & strOrderBy

                        ' Bit 1 is clear, so the MT join and the MT.Aktivan condition return
                        ' alongside the identifier and operator conditions.
                        Case 20

                            ' 20 = 16 + 4: identifier and operators, active cost centres.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                       "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                       "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                       "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                       "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                       "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " " + "INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID " + "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + "INNER JOIN MT on RacuniG.MT=MT.MT " + strPoreziJoinProdaja +
                       "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strHranaPIce + strOperatori + " " + " and MT.Aktivan = 1 " + strWhere0 +
                       "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                       "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" & strOrderBy

                        ' The cost centre list replaces the MT join, as in the other cases with
                        ' bit 1 set.
                        Case 21

                            ' 21 = 16 + 1 + 4: identifier, cost centres and operators.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " " + "INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID " + "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strHranaPIce + strMjestaTroska + " " + strOperatori + " " + strWhere0 +
                        "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" & strOrderBy

                        Case 22

                        ' The identifier condition closes the WHERE clause and is followed
                        ' directly by the GROUP BY.
                        Case 23

                            ' 23 = 16 + 1 + 2 + 4: identifier, cost centres, tills and operators.
                            strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniS.IDArtikla, RacuniS.NazivArtikla + '  ' + Artikli.Sifra as NazivArtikla, sum(RacuniS.Kolicina) as Kolicina, sum(RacuniS.Kolicina*RacuniS.NC) as NC, " +
                        "((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as MPC, " +
                        "(((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100))/nullif(sum(RacuniS.Kolicina),0)) as ProsProdaja, " +
                        "(sum(RacuniS.Kolicina*RacuniS.NC)/nullif(sum(RacuniS.Kolicina),0)) as ProsNabava , " +
                        "sum(RacuniS.Kolicina*RacuniS.MPC)-((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))- ((sum(RacuniS.Kolicina*RacuniS.MPC)-SUM(RacuniS.Kolicina * RacuniS.MPC * RacuniS.Popust/100))* RacuniG.Popust/100)) as PopustUk " +
                        "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " + strJoinRep + " " + "INNER JOIN Artikli ON RacuniS.IDArtikla=Artikli.ID " + "INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " + strPoreziJoinProdaja +
                        "where RacuniG.Datum between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strVPnaGotovom + " " + strWhereVrsta + " " + strHranaPIce + strMjestaTroska + " " + strNaziviKasa + " " + strOperatori + " " + strWhere0 +
                        "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                        "Group by RacuniS.IDArtikla, RacuniS.NazivArtikla, Artikli.Sifra, Artikli.Odjel,RacuniG.Popust,Odjeli.Naziv" & strOrderBy

                        Case 24


                        Case 25


                        Case 26


                        Case 27

                        Case 28


                        Case 29


                        Case 30

                        Case 31


                    End Select

                ElseIf rbSastojci.Checked = True Or rbSasProizvodni.Checked = True Then
                    Select Case i
                        ' Ingredient rows are grouped by IDSastojka, name, department and
                        ' department name only. Unlike goods rows, they are not split by the
                        ' receipt discount, so each ingredient gets one row per department.
                        Case 0

                            ' Ingredient quantity is each sold quantity times the ingredient
                            ' amount per unit from the normative line. Example: 5 portions with
                            ' Normativ 0.2 give 1.0; at NC 3.00 that is 3.00 of cost. MPC,
                            ' ProsProdaja and PopustUk are constant 0 so the result keeps the
                            ' column names of the goods query. These queries take neither
                            ' strJoinRep nor strPoreziJoinProdaja, so the payment and tax options
                            ' do not affect them.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " INNER JOIN MT on RacuniG.MT=MT.MT " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strHranaPIce + strWhereVrsta + "  and MT.Aktivan = 1 " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv, Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        ' strMjestaTroska names RacuniG.MT, which fits here because the ingredient
                        ' queries also start from RacuniG.
                        Case 1

                            ' Ingredient mode, bit 1: cost centres only, no MT join.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG  INNER JOIN" +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id  INNER JOIN" +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID  INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strHranaPIce + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        Case 2

                        ' The till condition also works on the receipt header, so ingredient use
                        ' can be limited to receipts from the chosen tills.
                        Case 3

                            ' 3 = 1 + 2: cost centres and tills on normative lines.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                    " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) as NC, 0 AS MPC, " +
                                    " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                    " FROM RacuniG INNER JOIN " +
                                    " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                    " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                    " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                    " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhereVrsta + " " + strWhere0 +
                                    " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        ' The operator condition again tests RacuniG.Operater, the operator stored
                        ' on the receipt header.
                        Case 4

                            ' Bit 4: operators, active cost centres.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " INNER JOIN MT on RacuniG.MT=MT.MT " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strOperatori + " " + strHranaPIce + strWhereVrsta + "  and MT.Aktivan = 1 " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        Case 5

                            ' 5 = 1 + 4: cost centres and operators.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOperatori + " " + strHranaPIce + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        Case 6

                        Case 7

                            ' 7 = 1 + 2 + 4: cost centres, tills and operators.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOperatori + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        ' Here Artikli is joined on IDSastojka, so strOdjeli2 and strHranaPIce
                        ' test the department and food flag of the ingredient, not of the sold
                        ' article.
                        Case 8

                            ' Bit 8: departments, active cost centres.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " INNER JOIN MT on RacuniG.MT=MT.MT " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strOdjeli2 + " " + strHranaPIce + strWhereVrsta + "  and MT.Aktivan = 1 " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        ' The cost centre list replaces the MT join, and departments are those of
                        ' the ingredient articles.
                        Case 9

                            ' 9 = 1 + 8: cost centres and departments.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOdjeli2 + " " + strHranaPIce + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        Case 10

                        Case 11

                            ' 11 = 1 + 2 + 8: cost centres, tills and departments.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOdjeli2 + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        ' Bit 1 is clear, so the MT join and the MT.Aktivan condition apply here.
                        Case 12

                            ' 12 = 4 + 8: departments and operators, active cost centres.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " INNER JOIN MT on RacuniG.MT=MT.MT " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strOdjeli2 + " " + strOperatori + " " + strHranaPIce + strWhereVrsta + "  and MT.Aktivan = 1 " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        ' No MT join, because the cost centre list is present.
                        Case 13

                            ' 13 = 1 + 4 + 8: departments, operators and cost centres.
                            strSql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strOdjeli2 + " " + strOperatori + " " + strMjestaTroska + " " + strHranaPIce + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        Case 14

                        ' Every list fragment except identifiers is ANDed, with no MT join.
                        Case 15

                            ' 15 = 1 + 2 + 4 + 8: all list filters except identifiers.
                            strSql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOdjeli2 + " " + strOperatori + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhereVrsta + " " + strWhere0 +
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" + strOrderBy

                        Case 16

                            ' Bit 16: the ingredient article must carry the chosen group in one of
                            ' Iden1 to Iden5. Active cost centres only.
                            strSql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " INNER JOIN MT on RacuniG.MT=MT.MT " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strHranaPIce + strWhereVrsta + " " + " and MT.Aktivan = 1 " + strWhere0 +
                                     " and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & strOrderBy

                        ' The identifier slots tested are those of the ingredient article, since
                        ' Artikli is joined on IDSastojka.
                        Case 17

                            ' 17 = 16 + 1: identifier and cost centres.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                    " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                    " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                    " FROM RacuniG INNER JOIN " +
                                    " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                    " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                    " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                    " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strHranaPIce + strWhereVrsta + " " + strWhere0 +
                                    "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                                    " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & strOrderBy

                        Case 18

                        Case 19

                            ' 19 = 16 + 1 + 2: identifier, cost centres and tills.
                            strSql = " SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhereVrsta + " " + strWhere0 +
                                    "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                                    " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & strOrderBy

                        ' The MT join returns because bit 1 is clear.
                        Case 20

                            ' 20 = 16 + 4: identifier and operators, active cost centres.
                            strSql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " INNER JOIN MT on RacuniG.MT=MT.MT " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strOperatori + " " + strHranaPIce + strWhereVrsta + " " + " and MT.Aktivan = 1 " + strWhere0 +
                                    " and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                                    " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & strOrderBy

                        Case 21

                            ' 21 = 16 + 1 + 4: identifier, cost centres and operators.
                            strSql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOperatori + " " + strHranaPIce + strWhereVrsta + " " + strWhere0 +
                                     "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & strOrderBy

                        Case 22

                        Case 23

                            ' 23 = 16 + 1 + 2 + 4: identifier, cost centres, tills and operators.
                            strSql = " SELECT Odjeli.Naziv AS NazivOdjela,Artikli.Odjel,  RacuniN.IDSastojka, SUM(RacuniN.Kolicina * RacuniN.Normativ) AS Kolicina, " +
                                     " sum(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC) AS NC, 0 AS MPC, " +
                                     " Artikli.Naziv as NazivArtikla, 0 as ProsProdaja, (SUM(RacuniN.Kolicina * RacuniN.Normativ * RacuniN.NC)/nullif(SUM(RacuniN.Kolicina * RacuniN.Normativ),0)) as ProsNabava , 0 as PopustUk " +
                                     " FROM RacuniG INNER JOIN " +
                                     " RacuniN ON RacuniG.ID = RacuniN.Id INNER JOIN " +
                                     " Artikli ON RacuniN.IDSastojka = Artikli.ID " +
                                     " INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                     " WHERE RacuniG.Datum BETWEEN '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' " + mIDArtikla + " " + strMjestaTroska + " " + strOperatori + " " + strHranaPIce + " " + strNaziviKasa + " " + strWhereVrsta + " " + strWhere0 +
                                     "and (Artikli.Iden1=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden2=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden3=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden4=" & cboIdentifikatori.SelectedValue & " or Artikli.Iden5=" & cboIdentifikatori.SelectedValue & ") " &
                                     " GROUP BY RacuniN.IDSastojka, Artikli.Naziv , Artikli.Odjel,Odjeli.Naziv" & strOrderBy

                        Case 24

                        Case 25

                        Case 26

                        Case 27

                        Case 28

                        Case 29

                        Case 30

                        Case 31

                    End Select

                End If

                ' The receipt grid is bound before the secondary queries run, so it shows its rows
                ' even if a later query fails.
                dgvPregledRobno.DataSource = SelectResult(strSql, Nothing, True)
                Dim dec1 As Decimal
                ' Running total for the receipt grid, summed cell by cell from the bound rows.
                dec1 = 0
                ' With no rows, nudUkupno is set to 0.
                If dgvPregledRobno.RowCount > 0 Then
                    For j As Integer = 0 To dgvPregledRobno.RowCount - 1
                        If rbTrgoArtikli.Checked = True Then
                            ' Goods mode totals the retail value after both discounts. Ingredient
                            ' rows carry MPC 0, so their total is the cost column NC.
                            dec1 = dec1 + dgvPregledRobno.Rows(j).Cells("MPC").Value
                        Else
                            dec1 = dec1 + dgvPregledRobno.Rows(j).Cells("NC").Value
                        End If
                    Next
                End If
                ' The total is assigned even when no rows came back, which resets the field to 0.
                nudUkupno.Value = dec1


                ' With chkPDV2 set, the VPR, delivery note and write-off grids stay unbound from
                ' the top of the method, and their totals are not reassigned.
                If Not chkPDV2.Checked = True Then
                    ' The VPR value per unit is VPC less RabatIznos plus PDVIznos, times Kolicina.
                    ' Example: VPC 10.00, rabat 1.00, PDV 2.25 and 4 pieces give MPC 4 x 11.25 =
                    ' 45.00 and PopustUk 4 x 1.00 = 4.00. Only documents with Zakljuceno=1 and
                    ' Storno=0 count, dated by DatumZaklj. strPoreziJoinVPR starts with a space
                    ' because it is appended straight after "FROM VPRGlava".
                    If rbTrgoArtikli.Checked = True Then
                        'VPR
                        strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, VPRStavke.IDArtikla, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(VPRStavke.Kolicina) as Kolicina, sum(VPRStavke.Kolicina*VPRStavke.NC) as NC, " +
                              "SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos)) as MPC, SUM(VPRStavke.Kolicina*(VPRStavke.VPC-VPRStavke.RabatIznos+VPRStavke.PDVIznos))/nullif(sum(VPRStavke.Kolicina),0) as ProsProdaja, " +
                              "(sum(VPRStavke.Kolicina*VPRStavke.NC)/nullif(sum(VPRStavke.Kolicina),0)) as ProsNabava, sum(VPRStavke.Kolicina*VPRStavke.RabatIznos)  as PopustUk " +
                              "FROM VPRGlava" + strPoreziJoinVPR +
                              " INNER JOIN Artikli ON VPRStavke.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                              "where VPRGlava.DatumZaklj between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " + strIDir + " " + strWhereVrstaArt + " " + strOdjeli2 + " " + strHranaPIce + " " + strMjestaTroska2 + "  Group by VPRStavke.IDArtikla, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" + strOrderBy2
                        ' VPR rows in goods mode, bound to dgvVPR before the delivery note query
                        ' runs.
                        dtVPR = SelectResult(strSql, Nothing, True)
                        dgvVPR.DataSource = dtVPR
                        ' Delivery notes use the same value formula and the same closed,
                        ' not-cancelled condition as VPR, dated by DatumZaklj.
                        strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, OtpremnicaS.IDArtikla, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(OtpremnicaS.Kolicina) as Kolicina, sum(OtpremnicaS.Kolicina*OtpremnicaS.NC) as NC, " +
                              "SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) as MPC, SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos))/nullif(sum(OtpremnicaS.Kolicina),0) as ProsProdaja, " +
                              "(sum(OtpremnicaS.Kolicina*OtpremnicaS.NC)/nullif(sum(OtpremnicaS.Kolicina),0)) as ProsNabava, sum(OtpremnicaS.Kolicina*OtpremnicaS.RabatIznos)  as PopustUk " +
                              "FROM OtpremnicaG" + strPoreziJoinOtp +
                              " INNER JOIN Artikli ON OtpremnicaS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                              "where OtpremnicaG.DatumZaklj between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " + strIDirI + " " + strWhereVrstaArt + " " + strOdjeli2 + " " + strHranaPIce + " " + strMjestaTroska3 + "  Group by OtpremnicaS.IDArtikla, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" + strOrderBy2
                        ' Delivery note rows in goods mode.
                        dtOtpremnica = SelectResult(strSql, Nothing, True)
                        dgvOtpremnica.DataSource = dtOtpremnica
                    Else
                        'VPR
                        strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, VPRNorm.IDSastojka, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(VPRNorm.Kolicina * VPRNorm.NormativNetto) as Kolicina, sum(VPRNorm.Kolicina * VPRNorm.NormativNetto * VPRNorm.NC) as NC, 0 as MPC, 0 as ProsProdaja, " +
                                "(SUM(VPRNorm.Kolicina * VPRNorm.NormativNetto * VPRNorm.NC)/nullif(SUM(VPRNorm.Kolicina * VPRNorm.NormativNetto),0)) as ProsNabava, 0 as PopustUk " +
                                "FROM VPRGlava INNER JOIN VPRNorm ON VPRGlava.ID = VPRNorm.ID INNER JOIN Artikli ON VPRNorm.IDSastojka=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                "where VPRGlava.DatumZaklj between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' and VPRGlava.Zakljuceno=1 and VPRGlava.Storno=0 " + strIDir + " " + strWhereVrstaArt + " " + strOdjeli2 + " " + strHranaPIce + " " + strMjestaTroska2 + "  Group by VPRNorm.IDSastojka, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" + strOrderBy2
                        ' In ingredient mode VPR consumption comes from VPRNorm: Kolicina times
                        ' NormativNetto, valued at NC. The join is written directly, so the tax
                        ' option does not filter norm lines.
                        dtVPR = SelectResult(strSql, Nothing, True)
                        ' Ingredient-mode VPR rows, grouped by IDSastojka.
                        dgvVPR.DataSource = dtVPR
                        strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, OtpremnicaN.IDSastojka, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto) as Kolicina, sum(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto * OtpremnicaN.NC) as NC, 0 as MPC, 0 as ProsProdaja, " +
                                "(SUM(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto * OtpremnicaN.NC)/nullif(SUM(OtpremnicaN.Kolicina * OtpremnicaN.NormativNetto),0)) as ProsNabava, 0 as PopustUk " +
                                "FROM OtpremnicaG INNER JOIN OtpremnicaN ON OtpremnicaG.ID = OtpremnicaN.ID INNER JOIN Artikli ON OtpremnicaN.IDSastojka=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                                "where OtpremnicaG.DatumZaklj between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " + strIDirI + " " + strWhereVrstaArt + " " + strOdjeli2 + " " + strHranaPIce + " " + strMjestaTroska3 + "  Group by OtpremnicaN.IDSastojka, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" + strOrderBy2
                        ' Delivery note consumption in ingredient mode works like VPRNorm:
                        ' Kolicina times NormativNetto from OtpremnicaN, with no tax filter.
                        dtOtpremnica = SelectResult(strSql, Nothing, True)
                        ' Ingredient-mode delivery note rows, grouped by IDSastojka.
                        dgvOtpremnica.DataSource = dtOtpremnica
                    End If

                    'Vode se otpisi
                    strSql = "SELECT  Odjeli.Naziv AS NazivOdjela,Artikli.Odjel, OtpisS.IDArtikla, Artikli.Naziv + '  ' + Artikli.Sifra as NazivArtikla, sum(OtpisS.Kolicina) as Kolicina, sum(OtpisS.Kolicina*OtpisS.NC) as NC, " +
                             "SUM(OtpisS.Kolicina*OtpisS.MPC) as MPC, SUM(OtpisS.Kolicina*OtpisS.MPC)/nullif(sum(OtpisS.Kolicina),0) as ProsProdaja, (sum(OtpisS.Kolicina*OtpisS.NC)/nullif(sum(OtpisS.Kolicina),0)) as ProsNabava, 0 as PopustUk " +
                             "FROM OtpisG" + strPoreziJoinOtpis +
                             " INNER JOIN Artikli ON OtpisS.IDArtikla=Artikli.ID INNER JOIN Odjeli on Artikli.Odjel=Odjeli.ID " +
                             "where OtpisG.DatumZaklj between '" + Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") + "' and '" + Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") + "' and OtpisG.Zakljuceno=1 " + strIDirO + " " + strWhereVisakN + " " + strOdjeli2 + " " + strHranaPIce + " " + strMjestaTroska4 + "  Group by OtpisS.IDArtikla, Artikli.Naziv, Artikli.Sifra, Artikli.Odjel,Odjeli.Naziv" + strOrderByIzlazni
                    ' Write-offs count when Zakljuceno=1, with no Storno condition. Value is
                    ' Kolicina times the line MPC, and PopustUk is always 0. In ingredient mode
                    ' the rows are still OtpisS article lines, limited by strWhereVisakN to the
                    ' chosen ingredient type.
                    dtOtpis = SelectResult(strSql, Nothing, True)
                    ' The write-off grid is bound in both modes, after the mode-specific VPR and
                    ' delivery note grids.
                    dgvOtpisi.DataSource = dtOtpis

                    ' dec2, dec3 and dec4 hold the VPR, delivery note and write-off totals.
                    Dim dec2, dec3, dec4 As Decimal
                    dec2 = 0
                    ' Cells are read by grid column name (MPC1/NC1, MPC3/NC3, MPC2/NC2), not by
                    ' SQL alias, so these names must match the columns defined on each grid. With
                    ' no rows, the total is set to 0.
                    If dgvVPR.RowCount > 0 Then
                        For j As Integer = 0 To dgvVPR.RowCount - 1
                            If rbTrgoArtikli.Checked = True Then
                                ' Goods mode sums MPC1, the value with VAT after rebate.
                                ' Ingredient mode sums NC1, the cost, because MPC is 0 in those
                                ' rows.
                                dec2 = dec2 + dgvVPR.Rows(j).Cells("MPC1").Value
                            Else
                                dec2 = dec2 + dgvVPR.Rows(j).Cells("NC1").Value
                            End If
                        Next
                    End If
                    ' The total is assigned even when the grid is empty, resetting it to 0.
                    nudUkupnoVPR.Value = dec2

                    dec3 = 0
                    If dgvOtpremnica.RowCount > 0 Then
                        For j As Integer = 0 To dgvOtpremnica.RowCount - 1
                            If rbTrgoArtikli.Checked = True Then
                                ' Same rule as for VPR: value in goods mode, cost in ingredient
                                ' mode.
                                dec3 = dec3 + dgvOtpremnica.Rows(j).Cells("MPC3").Value
                            Else
                                dec3 = dec3 + dgvOtpremnica.Rows(j).Cells("NC3").Value
                            End If
                        Next
                    End If
                    nudUkupnoOtp.Value = dec3


                    dec4 = 0
                    If dgvOtpisi.RowCount > 0 Then
                        For j As Integer = 0 To dgvOtpisi.RowCount - 1
                            If rbTrgoArtikli.Checked = True Then
                                ' In ingredient mode the write-off rows still carry a computed
                                ' MPC, but the total uses NC2 just like the other grids.
                                dec4 = dec4 + dgvOtpisi.Rows(j).Cells("MPC2").Value
                            Else
                                dec4 = dec4 + dgvOtpisi.Rows(j).Cells("NC2").Value
                            End If
                        Next
                    End If
                    ' Assigned on every run that reaches this branch, so an empty result shows 0.
                    nudUkupnoOtpis.Value = dec4
                End If

                ' This runs after all four totals are set, so PrikaziUkupno sees this run's
                ' values. The argument is the position of the selected tab, and any other tab gets
                ' no call.
                If Tab1.SelectedTab Is TabPage1 Then
                    ' The argument is the tab's position from 1 to 4, matching the order the load
                    ' handler gave the pages.
                    PrikaziUkupno(1)
                ElseIf Tab1.SelectedTab Is TabPage2 Then
                    PrikaziUkupno(2)
                ElseIf Tab1.SelectedTab Is TabPage3 Then
                    PrikaziUkupno(3)
                ElseIf Tab1.SelectedTab Is TabPage4 Then
                    PrikaziUkupno(4)
                End If

                ' poruka_radim is called with False before the work and with True at the end, on
                ' both the success and the error path.
                poruka_radim(True, "", "")



            Catch ex As Exception
                ' The closing poruka_radim call runs before the message box, so the message
                ' appears after the wait indicator is ended.
                poruka_radim(True, "", "")
                ' Grids bound before the failing query keep their new rows; later grids stay
                ' unbound from the top of the method.
                XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub

        ''' <summary>
        ''' Turns a comma list from a filter label into an array of integer strings, one per piece,
        ''' in input order. Duplicates are kept, so "4,4" yields two elements and the queries get "=
        ''' 4 or ... = 4". Empty text still splits into one empty piece, which fails to parse, as
        ''' does a trailing comma.
        ''' </summary>
        Private Shared Function BrojeviIzPopisa(ByVal popis As String) As String()
            ' Split keeps empty pieces and their order, so "3,,4" gives a middle empty piece that
            ' fails to parse.
            Dim dijelovi() As String = Split(popis, ",")
            ' Each piece is replaced in place, so the returned array is the same one Split
            ' produced.
            For k As Integer = 0 To dijelovi.Length - 1
                ' Each piece is trimmed, parsed as a Long and written back in invariant culture,
                ' so only a plain integer literal is appended to the SQL text. Example: " 12,
                ' 005,+3" becomes {"12", "5", "3"}. A non-integer piece such as "1.5" throws
                ' FormatException, and a value outside the Int64 range throws OverflowException.
                dijelovi(k) = Long.Parse(dijelovi(k).Trim(), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            Next
            ' Example: "3,7" returns two elements. "0" returns the single element "0", which the
            ' callers test for separately.
            Return dijelovi
        End Function


    End Class
